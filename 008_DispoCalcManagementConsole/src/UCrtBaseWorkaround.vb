''' <summary>
''' This module provides a workaround for a bug associated with ucrtbase.dll and Windows Communication Foundation Named Pipes.
''' </summary>
''' <remarks></remarks>
Public Module UCrtBaseWorkaround

    ''' <summary>
    ''' Cdecl matches the calling convention ucrtbase uses for signal handlers.
    ''' </summary>
    <Runtime.InteropServices.UnmanagedFunctionPointer(Runtime.InteropServices.CallingConvention.Cdecl)>
    Public Delegate Sub SignalHandler(signal As Integer)

    ''' <summary>
    ''' Binds the C runtime signal function; the return value is the previously installed
    ''' handler.
    ''' </summary>
    <Runtime.InteropServices.DllImport("ucrtbase.dll", EntryPoint:="signal", SetLastError:=True, CallingConvention:=Runtime.InteropServices.CallingConvention.Cdecl)>
    Public Function SubscribeSignal(signum As Integer, handler As SignalHandler) As IntPtr
    End Function

    ''' <summary>
    ''' A no-op, so a signal routed here is absorbed rather than taking the runtime's default
    ''' action.
    ''' </summary>
    Public Sub AbortHandler(signal As Integer)

    End Sub
End Module

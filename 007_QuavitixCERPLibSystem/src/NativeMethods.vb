Imports System.Runtime.InteropServices

''' <summary>
''' Aufrufe der Windows-Bibliotheken (dwmapi) für die Fenster des Stils Office2016.
''' </summary>
Public Class NativeMethods

    ''' <summary>
    ''' Returns an HRESULT, zero on success. pMarInset is passed ByRef, so MARGINS goes as a
    ''' pointer; its four widths say how far the window frame reaches into the client area.
    ''' </summary>
    <DllImport("dwmapi.dll")>
    Public Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMarInset As NativeStructs.MARGINS) As Integer
    End Function

    ''' <summary>
    ''' pfEnabled receives nonzero when desktop composition is on. The result is an HRESULT, so both
    ''' values need checking.
    ''' </summary>
    <DllImport("dwmapi.dll")>
    Public Shared Function DwmIsCompositionEnabled(ByRef pfEnabled As Integer) As Integer
    End Function

End Class

''' <summary>
''' Strukturen der Windows-API.
''' </summary>
Public Class NativeStructs

    ''' <summary>
    ''' With Sequential layout the fields go to Windows in declaration order, so the left, right,
    ''' top, bottom order must stay.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure MARGINS
        Public cxLeftWidth As Integer
        Public cxRightWidth As Integer
        Public cyTopHeight As Integer
        Public cyBottomHeight As Integer

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            cxLeftWidth = left
            cxRightWidth = right
            cyTopHeight = top
            cyBottomHeight = bottom
        End Sub
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' Layout of the block that lParam points to with WM_NCCALCSIZE; lppos points to a WINDOWPOS.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure NCCALCSIZE_PARAMS
        Public rect0 As RECT
        Public rect1 As RECT
        Public rect2 As RECT
        Public lppos As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure WINDOWPOS
        Public hwnd As IntPtr
        Public hwndInsertAfter As IntPtr
        Public x As Integer
        Public y As Integer
        ''' <summary>
        ''' cx and cy are width and height, not right and bottom coordinates.
        ''' </summary>
        Public cx As Integer
        Public cy As Integer
        Public flags As Integer
    End Structure

End Class

''' <summary>
''' Fensternachrichten der Windows-API.
''' </summary>
Public Class NativeConstants
    Public Const WM_WINDOWPOSCHANGING As Integer = &H46
    Public Const WM_NCCALCSIZE As Integer = &H83
    Public Const WM_NCHITTEST As Integer = &H84
    Public Const WM_SYSCOMMAND As Integer = &H112
End Class

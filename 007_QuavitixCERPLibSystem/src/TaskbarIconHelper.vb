' Clears the big icon of a form's owner window when the form is kept out of the taskbar, finding
' that window through the non-public Form field ownerWindow by reflection.
Imports System.Reflection
Imports System.Runtime.InteropServices

<System.Security.SecuritySafeCritical>
Public Class TaskbarIconHelper
    ''' <summary>
    ''' Cached FieldInfo; if the lookup finds nothing it stays Nothing and is retried on each call.
    ''' </summary>
    Shared fi_ownerWindow As FieldInfo

    Private Shared Function EnsureOwnerWindow(ByVal form As Form) As NativeWindow
        If fi_ownerWindow Is Nothing Then
            fi_ownerWindow = GetType(Form).GetField("ownerWindow", BindingFlags.NonPublic Or BindingFlags.Instance)
        End If
        ' Nothing when the field is missing or does not hold a NativeWindow.
        Return TryCast((If(fi_ownerWindow IsNot Nothing, fi_ownerWindow.GetValue(form), Nothing)), NativeWindow)
    End Function

    Public Shared Sub ResetTaskbarIcon(ByVal form As Form)
        If form Is Nothing OrElse form.ShowInTaskbar Then Return

        Dim ownerWindow As NativeWindow = EnsureOwnerWindow(form)
        ' No message is sent until the owner window has a native handle.
        If ownerWindow Is Nothing OrElse ownerWindow.Handle = IntPtr.Zero Then Return

        ' WM_SETICON, ICON_BIG
        UnsafeNativeMethods.SendMessage(ownerWindow.Handle, 128, 1, IntPtr.Zero)
    End Sub

    Public Class UnsafeNativeMethods
        <DllImport("USER32.dll", CharSet:=CharSet.Auto)>
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As IntPtr
        End Function
    End Class
End Class

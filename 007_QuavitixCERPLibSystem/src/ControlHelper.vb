Imports System.Runtime.InteropServices

Public Class ControlHelper
    ' Nachrichten-Wert definieren
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' Declaration only: at run time the call goes to SendMessage in user32, with wParam and lParam
    ''' passed as plain integers.
    ''' </summary>
    <DllImport("user32.dll",
        CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Public Shared Function SendMessage(hWnd As System.IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr

    End Function

    Public Shared Sub SuspendDrawing(hwnd As IntPtr)
        Try
            ' wParam 0 turns redrawing off until ResumeDrawing sends a nonzero value.
            SendMessage(hwnd, WM_SETREDRAW, 0, 0)
        Catch ex As System.Exception
            ' Avoid handling the Exception 
        End Try

    End Sub

    Public Shared Sub ResumeDrawing(hwnd As IntPtr, Optional ByVal forcerefresh As Boolean = False)
        ' -1 is nonzero, so this turns redrawing back on.
        SendMessage(hwnd, WM_SETREDRAW, -1, 0)
    End Sub
End Class

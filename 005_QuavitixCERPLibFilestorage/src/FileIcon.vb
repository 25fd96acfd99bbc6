' Returns the small shell icon for a file extension by asking SHGetFileInfo about a file named
' "_." plus the extension in the current directory. When no such file exists, an empty placeholder
' is created for the query and deleted afterwards; an existing file is left in place.
Imports System.IO
Imports Quavitix.CERP.LibSystem


Imports System.Runtime.InteropServices

Public Class FileIcon
    Inherits Object

#Region "Declaration SHGetFileInfo"
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        ''' <summary>
        ''' Fixed-size strings of 260 and 80 characters match the inline buffers of the native
        ''' structure, so Marshal.SizeOf gives the size the API expects.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0
    Private nIndex As Integer = 0
#End Region


    Public Function GetIcon(ByVal Extension As String) As System.Drawing.Icon
        Dim hIcon As IntPtr

        Dim fi As New SHFILEINFO
        fi.szDisplayName = New String(Chr(0), 260)
        fi.szTypeName = New String(Chr(0), 80)

        Dim AppDirectory As String
        AppDirectory = Microsoft.VisualBasic.IIf(System.Environment.CurrentDirectory.EndsWith("\"), System.Environment.CurrentDirectory, System.Environment.CurrentDirectory & "\").ToString()

        Dim Filename As String = AppDirectory & "_." & Extension

        Dim NewFile As Boolean = False
        If Not System.IO.File.Exists(Filename) Then
            NewFile = True
            Dim sw As StreamWriter = System.IO.File.CreateText(Filename)
            sw.Close()
        End If

        ' SHGFI_ICON with SHGFI_SMALLICON asks for a small icon handle in fi.hIcon. The function's
        ' return value is not used.
        hIcon = SHGetFileInfo(Filename, 0, fi, Marshal.SizeOf(fi), SHGFI_ICON Or SHGFI_SMALLICON)
        If NewFile Then
            System.IO.File.Delete(Filename)
        End If
        Return System.Drawing.Icon.FromHandle(fi.hIcon)
    End Function

End Class

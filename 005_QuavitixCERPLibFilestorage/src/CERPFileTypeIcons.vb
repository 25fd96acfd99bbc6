Imports Microsoft.Win32
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Shell information on file types.
''' </summary>
Public Class CERPFileTypeIcons

    ''' <summary>
    ''' The description registered for an extension such as ".docx" (the ProgID's default value);
    ''' without one, "DOCX-Datei" as Windows shows it.
    ''' </summary>
    Public Shared Function GetDefaultTypeDescription(ByVal extension As String) As String
        Try
            Using k As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension)
                Dim progid As String = If(k Is Nothing, "", Conv.ToString(k.GetValue(""), ""))
                If progid <> "" Then
                    Using p As RegistryKey = Registry.ClassesRoot.OpenSubKey(progid)
                        Dim d As String = If(p Is Nothing, "", Conv.ToString(p.GetValue(""), ""))
                        If d <> "" Then Return d
                    End Using
                End If
            End Using
        Catch ex As Exception
        End Try
        Return extension.TrimStart("."c).ToUpper & "-Datei"
    End Function
End Class

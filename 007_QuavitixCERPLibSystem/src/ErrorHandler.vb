''' <summary>
''' Zeigt Fehler an: hart (Ausnahmedialog), weich (Hinweisdialog) oder als einfache Meldung.
''' </summary>
Public Class ErrorHandler

    Public Enum ErrorDisplayModes
        Soft = 1
        Hard = 2
        MessageBox = 3
    End Enum

    Public Shared Sub ShowError(ex As Exception, Optional displaymode As ErrorDisplayModes = ErrorDisplayModes.Hard, Optional softerrormsg As String = "", Optional softerrortitle As String = "Fehler", Optional writetrace As Boolean = False)
        If writetrace Then Trace.WriteLine(softerrortitle & ": " & softerrormsg & " " & If(ex Is Nothing, "", ex.ToString))

        Select Case displaymode
            Case ErrorDisplayModes.Hard
                LibSystem.CERPException.ShowException(ex, False, Nothing)
            Case ErrorDisplayModes.Soft
                LibSystem.CERPException.ShowSoftException(softerrortitle, softerrormsg, ex)
            Case ErrorDisplayModes.MessageBox
                System.Windows.Forms.MessageBox.Show(softerrormsg & If(ex Is Nothing, "", vbNewLine & vbNewLine & ex.Message), softerrortitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub

End Class

''' <summary>
''' Shows an exception in one of three ways chosen by displaymode: Hard hands it to
''' CERPException.ShowException, ThrowMsgBox (also named MessageBox) shows a ShowError box that
''' joins the caller's text and ex.Message, and Soft or any other value goes to ShowSoftException
''' with that title and text.
''' </summary>
Public Class ErrorHandlerMaster

    Public Enum ErrorDisplayModes
        Soft = 1
        Hard = 2
        ThrowMsgBox = 3
        'weitere Namen der Aufrufer
        MessageBox = ThrowMsgBox
    End Enum

    Public Shared Sub ShowError(ex As Exception, Optional displaymode As ErrorDisplayModes = ErrorDisplayModes.Hard, Optional softerrormsg As String = "", Optional softerrortitle As String = "Fehler")
        Dim assemblyname As String = System.Reflection.Assembly.GetEntryAssembly().GetName().Name

        If displaymode = ErrorDisplayModes.Hard Then
            LibSystem.CERPException.ShowException(ex, False, Nothing)
        ElseIf displaymode = ErrorDisplayModes.ThrowMsgBox Then
            MessageBox.ShowError(softerrormsg & vbNewLine & vbNewLine & ex.Message, softerrortitle)
        Else
            LibSystem.CERPException.ShowSoftException(softerrortitle, softerrormsg, ex)
        End If
    End Sub

End Class

''' <summary>
''' Fragt vor dem Senden eines Fehlerberichts nach; der Benutzer kann einen Kommentar (txtComment)
''' beifügen. OK sendet, Abbrechen nicht.
''' </summary>
Public Class CERPExceptionDialogSend
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    Friend txtComment As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical}

    Public Sub New()
        MyBase.New()
        Text = My.Resources.GlobalStrings.send_bug_report
        DialogCaption.Text = My.Resources.GlobalStrings.send_bug_report
        IsCaptionDescription = True
        CaptionDescription = My.Resources.GlobalStrings.send_bug_report_comment
        txtComment.SetBounds(12, 12, PanelContentContainer.ClientSize.Width - 24, cmdOk.Top - 24)
        txtComment.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
        PanelContentContainer.Controls.Add(txtComment)
    End Sub

End Class

''' <summary>
''' Leichter Fehlerdialog für kleinere Probleme: Titel und Meldung, darunter die Fehlermeldung der
''' Ausnahme (siehe CERPException.ShowSoftException).
''' </summary>
Public Class CERPExceptionSoftDialog
    Inherits CERPWindowOffice2016ExDialog_OK

    ''' <summary>
    ''' The box is read-only and borderless, and OnLoad gives it the panel's back colour, so the
    ''' exception text shows as part of the dialog.
    ''' </summary>
    Private txtException As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .BorderStyle = BorderStyle.None}

    Public Property CurrentTitle As String
    Public Property CurrentMessage As String
    Public Property CurrentException As Exception

    Public Sub New()
        MyBase.New()
        PanelContentContainer.Controls.Add(txtException)
    End Sub

    ''' <summary>
    ''' Title and message are copied in before MyBase.OnLoad, so callers set the Current properties
    ''' after construction but before showing. The box then fills the panel above the OK button with
    ''' 12-pixel margins, and only the exception's Message appears.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Text = CurrentTitle
        DialogCaption.Text = CurrentTitle
        IsCaptionDescription = True
        CaptionDescription = CurrentMessage
        MyBase.OnLoad(e)
        txtException.BackColor = PanelContentContainer.BackColor
        txtException.SetBounds(12, 12, PanelContentContainer.ClientSize.Width - 24, cmdOk.Top - 24)
        txtException.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
        If CurrentException IsNot Nothing Then txtException.Text = CurrentException.Message
    End Sub

End Class

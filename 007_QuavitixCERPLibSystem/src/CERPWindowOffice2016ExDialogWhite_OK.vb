Public Class CERPWindowOffice2016ExDialogWhite_OK

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Protected Overrides Sub OnResize(e As System.EventArgs)
        MyBase.OnResize(e)
        If Me.cmdOK IsNot Nothing Then
            ' Keeps cmdOK 12 px from the content area's bottom-right; a width of 653 and button
            ' width 75 give Left 566.
            Me.cmdOK.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdOK.Height - 12
            Me.cmdOK.Left = Me.PanelContentContainer.ClientSize.Width - Me.cmdOK.Width - 12
        End If
    End Sub
End Class

Public Class CERPDialog_OK

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Keeps the OK button 12 pixels in from the bottom-right corner of the content area.
        ' OnResize repeats this so the button stays there when the size changes.
        cmdOk.Top = Me.PanelContentContainer.ClientSize.Height - cmdOk.Height - 12
        cmdOk.Left = Me.PanelContentContainer.ClientSize.Width - cmdOk.Width - 12
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        OnDialogButtonClicked(cmdOk)
    End Sub
    ''' <summary>
    ''' Derived dialogs can override this to handle their own buttons. Only cmdOk sets the OK result
    ''' and closes the form.
    ''' </summary>
    Protected Overridable Sub OnDialogButtonClicked(ByVal sender As Janus.Windows.EditControls.UIButton)
        If sender Is cmdOk Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' OnResize can already run while the base dialog is being built, before cmdOk exists.
        If Not cmdOk Is Nothing Then
            cmdOk.Top = Me.PanelContentContainer.ClientSize.Height - cmdOk.Height - 12
            cmdOk.Left = Me.PanelContentContainer.ClientSize.Width - cmdOk.Width - 12
        End If
    End Sub

End Class

''' <summary>
''' Keeps a single OK button 12 pixels from the bottom-right corner of the inherited content panel,
''' both after construction and on every resize. Clicking it sets DialogResult to OK and closes the
''' form. Derived dialogs can override OnDialogButtonClicked to intercept the click, and read-only
''' mode replaces the caption with a close caption.
''' </summary>
Public Class CERPWindowOffice2016ExDialog_OK
    Inherits CERPWindowOffice2016ExDialog

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        MyBase.AutoScaleMode = FrameWork.GetAutoScaleMode()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.cmdOk.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdOk.Height - 12
        Me.cmdOk.Left = Me.PanelContentContainer.ClientSize.Width - Me.cmdOk.Width - 12
    End Sub
#End Region

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        OnDialogButtonClicked(cmdOk)
    End Sub

    Protected Overridable Sub OnDialogButtonClicked(sender As Janus.Windows.EditControls.UIButton)
        If sender Is cmdOk Then
            Me.DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Protected Overrides Sub SetUIReadOnly()
        MyBase.SetUIReadOnly()
        cmdOk.Text = "&Schließen"
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Call MyBase.OnResize(e)

        ' The guard skips positioning while cmdOk does not exist yet, as when a resize arrives
        ' before InitializeComponent has assigned it.
        If Me.cmdOk IsNot Nothing Then
            Me.cmdOk.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdOk.Height - 12
            Me.cmdOk.Left = Me.PanelContentContainer.ClientSize.Width - Me.cmdOk.Width - 12
        End If
    End Sub
End Class

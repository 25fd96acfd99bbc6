''' <summary>
''' Lays out OK and Cancel buttons at the bottom right of the inherited content panel, with Cancel
''' 12 pixels from the corner and OK 7 pixels to its left, and turns their clicks into DialogResult
''' OK or Cancel before closing. Before accepting, OK checks each EditBox in MandatoryControlsText.
''' Empty ones are tinted red and get a TextChanged handler that sets them back to white on any text
''' change, and OK only goes ahead when none is empty. OnClosing detaches those handlers again. In
''' read-only mode OK is hidden and Cancel becomes the close button.
''' </summary>
Public Class CERPWindowOffice2016ExDialog_OKCancel
    Inherits CERPWindowOffice2016ExDialog


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        MyBase.AutoScaleMode = FrameWork.GetAutoScaleMode()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.cmdCancel.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdCancel.Height - 12
        Me.cmdOk.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdOk.Height - 12
        Me.cmdCancel.Left = Me.PanelContentContainer.ClientSize.Width - cmdCancel.Width - 12
        ' Worked example: with a panel width of 400 and a Cancel width of 75, Cancel.Left is 313,
        ' and with an OK width of 75, OK.Left is 313 - 75 - 7 = 231.
        Me.cmdOk.Left = Me.cmdCancel.Left - Me.cmdOk.Width - 7
    End Sub
#End Region

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'Prüfung ob das MandatoryControl ein Text enthält.
        Dim testOK As Boolean = True
        ' Entries that are not EditBoxes are ignored, so the check passes when the collection
        ' holds none. Every empty box is marked, not only the first, so the user sees all missing
        ' fields at once.
        For Each itm As Object In MandatoryControlsText
            If TypeOf (itm) Is Janus.Windows.GridEX.EditControls.EditBox Then
                Dim currentItem As Janus.Windows.GridEX.EditControls.EditBox = CType(itm, Janus.Windows.GridEX.EditControls.EditBox)
                If currentItem.Text = "" Then
                    testOK = False
                    currentItem.BackColor = Color.FromArgb(255, 100, 100)
                    ' Removing before adding keeps one handler per box, so repeated failed OK
                    ' clicks do not stack duplicate subscriptions.
                    RemoveHandler currentItem.TextChanged, AddressOf MandatoryFieldsTextChanged
                    AddHandler currentItem.TextChanged, AddressOf MandatoryFieldsTextChanged
                End If
            End If
        Next
        If testOK Then
            OnDialogButtonClicked(cmdOk)
        End If
    End Sub

    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        'evt. added Events entfernen.
        For Each itm As Object In MandatoryControlsText
            If TypeOf (itm) Is Janus.Windows.GridEX.EditControls.EditBox Then
                Dim currentItem As Janus.Windows.GridEX.EditControls.EditBox = CType(itm, Janus.Windows.GridEX.EditControls.EditBox)
                RemoveHandler currentItem.TextChanged, AddressOf MandatoryFieldsTextChanged
            End If
        Next
    End Sub

    Protected Overrides Sub SetUIReadOnly()
        MyBase.SetUIReadOnly()
        Me.cmdOk.Hide()
        Me.cmdCancel.Text = "&Schließen"
    End Sub

    Private Sub MandatoryFieldsTextChanged(sender As Object, e As EventArgs)
        If TypeOf (sender) Is Janus.Windows.GridEX.EditControls.EditBox Then

            Dim currentItem As Janus.Windows.GridEX.EditControls.EditBox = CType(sender, Janus.Windows.GridEX.EditControls.EditBox)
            currentItem.BackColor = Color.White
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        OnDialogButtonClicked(cmdCancel)
    End Sub

    Protected Overridable Sub OnDialogButtonClicked(sender As Janus.Windows.EditControls.UIButton)
        If sender Is cmdOk Then
            Me.DialogResult = DialogResult.OK
            Close()
        ElseIf sender Is cmdCancel Then
            Me.DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Call MyBase.OnResize(e)

        ' The guard skips layout for resizes that arrive before the buttons are created. OK copies
        ' Cancel's Top so both buttons share a baseline.
        If Me.cmdCancel IsNot Nothing Then
            Me.cmdCancel.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdCancel.Height - 12
            Me.cmdOk.Top = Me.cmdCancel.Top
            Me.cmdCancel.Left = Me.PanelContentContainer.ClientSize.Width - Me.cmdCancel.Width - 12
            Me.cmdOk.Left = Me.cmdCancel.Left - Me.cmdOk.Width - 7
        End If
    End Sub
    Private timerTickCount As Integer = 10
    Private timerTickCountIndex As Integer = 0

End Class

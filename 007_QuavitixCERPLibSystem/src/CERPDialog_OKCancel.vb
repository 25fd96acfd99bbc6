' Lays out a dialog with OK and Cancel buttons pinned 12 pixels from the bottom-right of the
' content container, once in the constructor and again on each resize. OK checks every EditBox in
' MandatoryControlsText; any that is empty turns red and gets a TextChanged handler that turns it
' white once edited, and the dialog closes as OK only when none are empty. Cancel goes through the
' overridable OnDialogButtonClicked, and closing detaches the handlers.
Imports Janus.Windows.GridEX.EditControls
Imports System.ComponentModel

Public Class CERPDialog_OKCancel
    Inherits CERPDialog

    Private timerTickCount As Integer = 10
    Private timerTickCountIndex As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.cmdCancel.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdCancel.Height - 12
        Me.cmdOk.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdOk.Height - 12
        Me.cmdCancel.Left = Me.PanelContentContainer.ClientSize.Width - Me.cmdCancel.Width - 12
        ' OK sits 7 pixels left of Cancel; with container width 400 and 75-pixel buttons, Cancel
        ' is at 313 and OK at 231.
        Me.cmdOk.Left = Me.cmdCancel.Left - Me.cmdOk.Width - 7
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Dim notNull As Boolean = True
        For Each control In MandatoryControlsText
            If TypeOf control Is EditBox Then
                If CType(control, EditBox).Text = "" Then
                    notNull = False
                    CType(control, EditBox).BackColor = Color.FromArgb(255, 100, 100)
                    ' Removing before adding keeps a single subscription per box when OK is
                    ' pressed repeatedly.
                    RemoveHandler CType(control, EditBox).TextChanged, AddressOf MandatoryFieldsTextChanged
                    AddHandler CType(control, EditBox).TextChanged, AddressOf MandatoryFieldsTextChanged
                End If
            End If
        Next

        If notNull Then
            DialogResult = DialogResult.OK
            Close()
        End If

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        For Each control In MandatoryControlsText
            If TypeOf control Is EditBox Then
                RemoveHandler CType(control, EditBox).TextChanged, AddressOf MandatoryFieldsTextChanged
            End If
        Next
    End Sub

    Private Sub MandatoryFieldsTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is EditBox Then
            CType(sender, EditBox).BackColor = Color.White
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.OnDialogButtonClicked(Me.cmdCancel)

    End Sub

    ''' <summary>
    ''' Senders other than OK or Cancel are ignored here, leaving them to overrides.
    ''' </summary>
    Protected Overridable Sub OnDialogButtonClicked(ByVal sender As Janus.Windows.EditControls.UIButton)
        If sender Is Me.cmdOk Then
            DialogResult = DialogResult.OK
            Close()
        ElseIf sender Is Me.cmdCancel Then
            DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Resize may fire before InitializeComponent has created the buttons.
        If Me.cmdCancel IsNot Nothing Then
            Me.cmdCancel.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdCancel.Height - 12
            Me.cmdOk.Top = Me.cmdCancel.Top
            Me.cmdCancel.Left = Me.PanelContentContainer.ClientSize.Width - Me.cmdCancel.Width - 12
            Me.cmdOk.Left = Me.cmdCancel.Left - Me.cmdOk.Width - 7
        End If
    End Sub

End Class

' Shows whether the assigned ServiceGeneric is running and lets the user start or stop it and
' choose its start type. A 500 ms timer polls IsRunning and sets the status label and the
' Start/Stop buttons. The timer starts on load and again when the form becomes visible, and stops
' on close and dispose. Service must be assigned before the first tick or button click, because
' those handlers use it directly.
Option Explicit On
Option Strict On

Public Class WinServiceControl
    Inherits LibSystem.CERPWindowOffice2016ExDialog

    Public Property Service() As ServiceGeneric
        Get
            Return mService
        End Get
        Set(ByVal value As ServiceGeneric)
            mService = value
        End Set
    End Property


    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)


    End Sub

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        MyBase.CustomFadeInEnabled = True
        ' The status can lag up to half a second behind a start or stop.
        mTimer.Interval = 500
        mTimer.Start()
    End Sub

    Private WithEvents mTimer As New Timer
    Private mService As ServiceGeneric

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTimer.Tick
        If mService.IsRunning Then
            lblServiceStatus.Text = "läuft."
            cmdStart.Enabled = False
            cmdStop.Enabled = True
        Else
            lblServiceStatus.Text = "beendet."
            cmdStart.Enabled = True
            cmdStop.Enabled = False
        End If
    End Sub

    Private Sub WinServiceControl_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        mTimer.Stop()
    End Sub

    Private Sub WinServiceControl_VisibleChanged(sender As Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Restarts polling after the form is hidden and shown again, but not while the form is
        ' being disposed.
        If Me.Visible AndAlso Not Me.IsDisposed Then
            mTimer.Start()
        End If
    End Sub

    Private Sub WinServiceControl_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed
        mTimer.Stop()
        mTimer.Dispose()
    End Sub

    Private Sub cmdStart_Click(sender As System.Object, e As System.EventArgs) Handles cmdStart.Click
        ' The UI is not updated here; the next timer tick shows the new state.
        mService.ThreadStart()
    End Sub

    Private Sub cmdStop_Click(sender As System.Object, e As System.EventArgs) Handles cmdStop.Click
        mService.ThreadStop()
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        txtServiceDescription.SelectionLength = 0
        txtServiceDescription.ReadOnly = True
    End Sub

    Private Sub cmbStarttyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStarttyp.SelectedIndexChanged
        If mService Is Nothing Then
            Return
        End If
        ' Index 0 maps to Automatic; any other index, including -1 when nothing is selected, maps
        ' to Manual.
        If cmbStarttyp.SelectedIndex = 0 Then
            mService.ServiceStartType = ServiceGeneric.StartTypes.Automatic
        Else
            mService.ServiceStartType = ServiceGeneric.StartTypes.Manual
        End If
    End Sub
End Class

' Adds garage fields (job number, reference number, cost and kilometres) to the base activity
' appointment window. It fills them from m_activity after the base load and writes each edit
' straight back to m_activity. Edits are copied only while m_changedetectionenabled is true, so
' values set while it is off are not written back.
Imports Quavitix.CERP.LibSystem

Partial Public Class WinActivityAppointmentGarage
    Inherits WinActivityAppointment

    Public Sub New()
        AutoScaleMode = LibSystem.FrameWork.GetAutoScaleMode
        InitializeComponent()
    End Sub

    Protected Overrides Sub UpdateView()
        MyBase.UpdateView()
        ' Runs after the base layout so the garage panel lines up with the date combo's final top
        ' position.
        PanelGarage.Top = cmbDate.Top
    End Sub

    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()
        ' Conv.ToString falls back to an empty string for a missing value, so the box is never
        ' left with stale text.
        txtJobNumber.Text = Conv.ToString(m_activity.JobNumber, "")
        txtRefNumber.Text = Conv.ToString(m_activity.RefNumber, "")
        ' Falls back to 0 when the activity has no cost.
        txtCost.Value = Conv.ToDecimal(m_activity.Cost, 0D, 2)
        txtKm.Value = Conv.ToInteger(m_activity.Kilometer, 0)
    End Sub

    Private Sub txtJobNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJobNumber.TextChanged
        If m_changedetectionenabled = True Then
            m_activity.JobNumber = txtJobNumber.Text
        End If
    End Sub

    Private Sub txtRefNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRefNumber.TextChanged
        If m_changedetectionenabled = True Then
            m_activity.RefNumber = txtRefNumber.Text
        End If
    End Sub

    Private Sub txtCost_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCost.ValueChanged
        If Me.m_changedetectionenabled = True Then
            Me.m_activity.Cost = Me.txtCost.Value
        End If
    End Sub

    Private Sub txtKm_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtKm.ValueChanged
        If Me.m_changedetectionenabled = True Then
            Me.m_activity.Kilometer = Me.txtKm.Value
        End If
    End Sub


End Class

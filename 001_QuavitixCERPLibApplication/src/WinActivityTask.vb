' Task activity form: on load it fills the regarding list, end date and work-state choices from
' m_activity, and user edits write back into it. Picking an object adds a Regarding member and
' redraws the list. The work state sets the closed flag, which is mirrored into the checkbox while
' change detection is off.
Imports Quavitix.CERP.LibSystem

Public Class WinActivityTask
    Public Sub New()
        MyBase.new()
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()

        UpdateRegarding()
        ' DirectCast throws if m_activity is not an ActivityTask.
        Me.cmbDateEnd.BindableValue = DirectCast(m_activity, ActivityTask).Date_End

        Me.chkFlagFollowup.Enabled = False

        Me.cmbWorkState.Items.Add("Arbeit nicht begonnen", 0)
        Me.cmbWorkState.Items.Add("In Arbeit", 1)
        Me.cmbWorkState.Items.Add("Abgeschlossen", 9)

        cmbWorkState.SelectedValue = Conv.ToInteger(Me.m_activity.WorkState, 0)
        Me.UpdateView()

        rtgStartFlags.Visible = False

    End Sub


    Protected Overridable Sub UpdateRegarding()
        Me.lstRegarding.ShowMembers(DirectCast(Me.m_activity, ActivityTask).Regarding.Values, False)
    End Sub


    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, objectaddress As String) Handles lstRegarding.ObjectSelected

        ' The new member only shows after UpdateRegarding rebuilds the list from Regarding.Values.
        Me.m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding, "")
        Me.UpdateRegarding()
    End Sub


    Private Sub lstRegarding_ObjectOpen(key As String) Handles lstRegarding.ObjectOpen
        Me.OpenMember(key)
    End Sub

    Private Sub lstRegarding_MemberDelete(key As String) Handles lstRegarding.MemberDelete
        Me.DeleteMember(key)
    End Sub

    Private Sub cmbDateEnd_ValueChanged(sender As Object, e As EventArgs) Handles cmbDateEnd.ValueChanged
        ' Skips the write-back while change detection is off.
        If Not Me.m_changedetectionenabled Then Return
        Me.m_activity.Date_End = Me.cmbDateEnd.BindableValue
    End Sub


    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        Me.UpdateRegarding()
    End Sub


    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)

        MyBase.ExecuteCommand(cmd)

    End Sub

    Private Sub cmbWorkState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWorkState.SelectedIndexChanged

        If Me.m_isloading Then Return
        ' The selected number is parsed from its text into WorkState.
        [Enum].TryParse(cmbWorkState.SelectedValue.ToString(), Me.m_activity.WorkState)
        Select Case Me.m_activity.WorkState
            Case Activity.WorkStates.Finished
                Me.m_activity.Flag_Closed = True
            Case Else
                Me.m_activity.Flag_Closed = False
        End Select
        ' Change detection is turned off so handlers that check it ignore this programmatic
        ' checkbox change.
        Me.m_changedetectionenabled = False
        Me.chkFlagClosed.Checked = Me.m_activity.Flag_Closed
        Me.m_changedetectionenabled = True
    End Sub
End Class

''' <summary>
''' Edits the Regarding members of a social-post activity: the list is refilled from the post's
''' Regarding collection on load and after content updates, picked objects become Regarding members,
''' and each deletion adds a "social_all" member.
''' </summary>
Public Class WinActivitySocialPost : Inherits WinActivity

    Public Sub New()
        AutoScaleMode = Quavitix.CERP.LibSystem.FrameWork.GetAutoScaleMode

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub


    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()
        UpdateRegarding()
    End Sub

    Protected Overridable Sub UpdateRegarding()
        ' DirectCast throws if m_activity is not an ActivitySocialPost.
        lstRegarding.ShowMembers(DirectCast(m_activity, ActivitySocialPost).Regarding.Values, False)
    End Sub

    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected
        ' The refresh that follows makes the newly inserted member show up in the list.
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding, "")
        UpdateRegarding()
    End Sub

    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        OpenMember(key)
    End Sub


    Private Sub lstRegarding_MemberDelete(ByVal key As String) Handles lstRegarding.MemberDelete
        DeleteMember(key)
    End Sub

    Protected Overrides Sub DeleteMember(ByVal key As String)
        MyBase.DeleteMember(key)
        ' Adds a Regarding member with id 0 after each removal, and this override does not refresh
        ' the list itself.
        m_activity.InsertMember(0, "social_all", Activity.ActivityMemberTypes.Regarding, "")
    End Sub

    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        UpdateRegarding()
    End Sub

End Class

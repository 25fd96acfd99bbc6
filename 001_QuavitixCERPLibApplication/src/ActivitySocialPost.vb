''' <summary>
''' Implements a social-post activity whose members may include Regarding and Mentioned entries as
''' well as those the base class allows; both constructors add these as bit flags. Owner and
''' Regarding return the member lists of those types through the default indexer. Opening the
''' activity uses a WinActivitySocialPost window.
''' </summary>
Public Class ActivitySocialPost
    Inherits Activity

    Public Overrides ReadOnly Property ActivityType As ActivityTypes
        Get
            Return ActivityTypes.SocialPost
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName As String
        Get
            Return My.Resources.GlobalStrings.social_post
        End Get
    End Property

    Public Overrides ReadOnly Property Owner As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Owner)
        End Get
    End Property

    Public ReadOnly Property Regarding As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Regarding)
        End Get
    End Property

    Public Sub New()
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Regarding Or ActivityMemberTypes.Mentioned
    End Sub

    Public Sub New(id As Integer, row_activity As DataRow)
        MyBase.New(id, row_activity)
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Regarding Or ActivityMemberTypes.Mentioned
    End Sub

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivitySocialPost
    End Function

End Class

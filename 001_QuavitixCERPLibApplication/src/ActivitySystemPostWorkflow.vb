''' <summary>
''' Implements a workflow system activity that users cannot open for editing: Open ignores all its
''' arguments and only shows an information box saying this is a system activity the user cannot
''' edit. Both constructors add Regarding and Mentioned to the allowed member flags. Owner and
''' Regarding return the member lists of those types through the default indexer, and the type name
''' comes from the base class.
''' </summary>
Public Class ActivitySystemPostWorkflow
    Inherits Activity

    Public Overrides ReadOnly Property ActivityType As ActivityTypes
        Get
            Return ActivityTypes.SystemPostWorkflow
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

    Public Overrides Sub Open(Optional ByVal parent As System.Windows.Forms.Form = Nothing, Optional ByVal updatetarget As Quavitix.CERP.LibSystem.IContentUpdatable = Nothing, Optional ByVal isdialog As Boolean = False, Optional ByVal m_workflowtarget As IActivityWorkflowSettable = Nothing, Optional ByVal showTextfieldPanel As Boolean = False)
        Quavitix.CERP.LibSystem.MessageBox.Show("Dies ist eine Systemaktivität." & vbNewLine & "Sie kann von Ihnen nicht bearbeitet werden.", MsgBoxStyle.Information, "Workflow", Nothing)
    End Sub

End Class

' Implements an SMS activity whose members include Regarding entries and SMSTo recipients. Its
' text can be filled from an e-mail template rendered to plain text. Send saves the activity as
' closed and pending, then hands the text to the mail connector for background delivery. The
' available templates depend on the Regarding members, so ReloadTemplates runs when an existing
' activity is loaded and again on every member change.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Public Class ActivitySMS
    Inherits Activity

    ''' <summary>
    ''' Holds the result of the template query, which is disposed and replaced on each reload; it
    ''' stays Nothing for a new activity until its members first change.
    ''' </summary>
    Protected m_templates As CERPSqlDataObject

    Public Overrides ReadOnly Property ActivityType As ActivityTypes
        Get
            Return ActivityTypes.SMS
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName As String
        Get
            Return My.Resources.GlobalStrings.activity_sms
        End Get
    End Property

    Public ReadOnly Property Regarding As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Regarding)
        End Get
    End Property

    Public ReadOnly Property SMSTo As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.SMSTo)
        End Get
    End Property

    Public ReadOnly Property Templates As DataTable
        Get
            ' Returns the first table of the query result, or Nothing when nothing has been loaded
            ' or the result has no tables.
            If m_templates IsNot Nothing AndAlso m_templates.Dataset.Tables.Count > 0 Then
                Return m_templates.Dataset.Tables(0)
            End If
            Return Nothing
        End Get
    End Property

    Public Sub New()
        ' Allowed member types are bit flags, so Or adds Regarding and SMSTo to whatever the base
        ' class already permits.
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Regarding Or ActivityMemberTypes.SMSTo
    End Sub

    Public Sub New(id As Integer, row_activity As DataRow)
        MyBase.New(id, row_activity)
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Regarding Or ActivityMemberTypes.SMSTo

        Me.ReloadTemplates()
    End Sub

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivitySMS
    End Function

    Public Overrides Sub ApplyTemplate(mt As EMailTemplate)
        ' Activity data fields only fill keys the template lacks, so values already on the
        ' template take precedence.
        For Each key As String In m_datafields.Keys
            If Not mt.Fields.ContainsKey(key) Then mt.Fields.Add(key, m_datafields(key))
        Next
        mt.Initialize(True)

        Using msg As MailBee.Mime.MailMessage = mt.GetMailBeeMessage
            ' The template body is HTML, and the SMS keeps only its plain-text rendering.
            msg.MakePlainBodyFromHtmlBody()
            Me.Text = msg.BodyPlainText
        End Using
    End Sub

    Protected Overrides Sub OnMemberChanged()
        MyBase.OnMemberChanged()
        Me.ReloadTemplates()
    End Sub

    Public Sub Send(Optional ByVal IsSendLater As Boolean = False, Optional ByRef dcm2 As ApplicationMailMessage = Nothing)
        Dim sendTo As New List(Of String)

        For Each no As ActivityMember In Me(ActivityMemberTypes.SMSTo).Values
            Dim mail As String = no.ObjectMail
            If mail <> "" Then
                ' One ObjectMail value may hold several addresses separated by semicolons; each
                ' piece is added as its own recipient, untrimmed.
                Dim ma As String() = mail.Split(";"c)
                For Each s As String In ma
                    sendTo.Add(s)
                Next
            End If
        Next

        Dim dcm As New ApplicationMailMessage(sendTo, Me.Text.ToString, Me)
        ' The ByRef result is set only when the caller passes a non-Nothing message, so a caller
        ' who wants the message back must supply a placeholder.
        If dcm2 IsNot Nothing Then
            dcm2 = dcm
        End If
        ' The activity is stored as closed, with send status pending, before the background send
        ' starts.
        Me.Flag_Closed = True
        Me.Flag_Sent = Activity.FlagSent.Pending
        Me.Save()

        dcm.Send(MailConnector.Modes.Background, Nothing, False)
    End Sub

    Public Sub CreateSendJournalEntry(ByVal recipients As String, ByVal recipients_cc As String, ByVal recipients_bcc As String, ByVal status As String, Optional ByVal sentDataStream As String = "")
        Dim para() As Object = New Object() {Me.ID, recipients, recipients_cc, recipients_bcc, status, sentDataStream}
        CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_activity_sendjournal", para)
    End Sub

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Protected Sub ReloadTemplates()
        Dim regarding As New StringJoiner
        ' Collects the lowercased object types of all Regarding members and joins them with
        ' semicolons; single quotes are doubled so the value stays one SQL string literal.
        For Each m As ActivityMember In Me.m_members.Values
            If m.MemberType = ActivityMemberTypes.Regarding Then
                regarding.Add(m.ObjectType.ToLower)
            End If
        Next
        Dim regto As String = regarding.GetString(";")

        Memory.DisposeObject(m_templates)
        m_templates = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_list_smstemplates '" & regto.Replace("'", "''") & "'")
    End Sub

End Class

Public Class ActivitySMSMessage
    Public Recipients As New List(Of String)
    Public Text As String
    Public act As Activity
End Class

Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

''' <summary>
''' E-Mail: der Text ist die MIME-Nachricht, Empfänger sind die Mitglieder An/Cc/Bcc; Send
''' übergibt die Nachricht dem MailConnector und vermerkt das Ergebnis im Sendejournal.
''' </summary>
Public Class ActivityEMail
    Inherits Activity

    ''' <summary>
    ''' Refilled by ReloadTemplates whenever the members change.
    ''' </summary>
    Protected m_templates As CERPSqlDataObject

    Public Overrides ReadOnly Property ActivityType As ActivityTypes
        Get
            Return ActivityTypes.EMail
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName As String
        Get
            Return "E-Mail"
        End Get
    End Property

    Public ReadOnly Property Regarding As SortedList(Of String, ActivityMember)
        Get
            ' Each of these four properties returns the base indexer's member list for one member
            ' type, so adding to or removing from the returned list acts on the activity's own
            ' members.
            Return Me(ActivityMemberTypes.Regarding)
        End Get
    End Property
    Public ReadOnly Property EMailTo As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.EMailTo)
        End Get
    End Property
    Public ReadOnly Property EMailCC As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.EMailCC)
        End Get
    End Property
    Public ReadOnly Property EMailBCC As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.EMailBCC)
        End Get
    End Property

    Public ReadOnly Property Templates As DataTable
        Get
            ' Only the first table of the loaded result is exposed. It is Nothing until
            ' ReloadTemplates has run, which the parameterless constructor never does, so a new
            ' mail has no templates until its members change.
            If m_templates IsNot Nothing AndAlso m_templates.Dataset.Tables.Count > 0 Then Return m_templates.Dataset.Tables(0)
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MailBeeMessage As MailBee.Mime.MailMessage
        Get
            ' The stored MIME text is parsed anew on every read, so each call returns a separate
            ' message object that the caller must dispose, as BodyHTML does.
            Return MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Text, ""))
        End Get
    End Property

    Public Overrides ReadOnly Property TextReadable As Object
        Get
            ' Reads m_text directly and builds a plain-text body from the HTML body of a parsed
            ' copy; the stored text is left unchanged because the copy is disposed.
            Using mb_m As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Me.m_text, ""))
                mb_m.MakePlainBodyFromHtmlBody()
                Return mb_m.BodyPlainText
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Only the HTML body of the stored message is replaced; the rest of the MIME text stays.
    ''' </summary>
    Public Property BodyHTML As String
        Get
            Using mb_m As MailBee.Mime.MailMessage = Me.MailBeeMessage
                Return mb_m.BodyHtmlText
            End Using
        End Get
        Set(value As String)
            Using mail As MailBee.Mime.MailMessage = Me.MailBeeMessage
                mail.BodyHtmlText = value
                Me.Text = MailHelper.GetMimeString(mail)
            End Using
        End Set
    End Property

    Sub New()
        MyBase.New()
        ' The member types are bit flags, so Or adds the four e-mail member types to whatever the
        ' base constructor already allows.
        Me.m_allowedmembertypes = Me.m_allowedmembertypes Or ActivityMemberTypes.Regarding Or ActivityMemberTypes.EMailTo Or ActivityMemberTypes.EMailCC Or ActivityMemberTypes.EMailBCC
        Me.m_texttype = "mime"
        ' A new mail starts as MIME text built from the base template's HTML.
        Me.Text = MailHelper.GetMimeStringFromHTML((New BaseEMailTemplate).HTML, "")
    End Sub

    ''' <summary>
    ''' Rows saved with another text type are converted to MIME on load. A sent mail is locked.
    ''' </summary>
    Sub New(ByVal id As Integer, ByVal row_activity As DataRow)
        MyBase.New(id, row_activity)
        Me.m_allowedmembertypes = Me.m_allowedmembertypes Or ActivityMemberTypes.Regarding Or ActivityMemberTypes.EMailTo Or ActivityMemberTypes.EMailCC Or ActivityMemberTypes.EMailBCC
        ' Text stored under another type is treated as HTML when it is wrapped into MIME.
        If Me.m_texttype <> "mime" Then
            Me.Text = MailHelper.GetMimeStringFromHTML(Conv.ToString(Me.m_text, ""), "")
            Me.m_texttype = "mime"
        End If
        ' A sent mail is locked completely; pending or unsent mails stay editable.
        If Me.Flag_Sent = FlagSent.Sent Then Me.m_lockeditmode = LockEditModes.Complete
        Me.ReloadTemplates()
    End Sub

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityEMail
    End Function

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Public Overrides Sub ApplyTemplate(mt As EMailTemplate)
        For Each key As String In m_datafields.Keys
            ' Template fields win: an activity data field is copied only when the template has no
            ' field with that key.
            If Not mt.Fields.ContainsKey(key) Then mt.Fields.Add(key, m_datafields(key))
        Next
        mt.Initialize(True)
        Using msg As MailBee.Mime.MailMessage = mt.GetMailBeeMessage
            ' The subject is taken from the template only when the activity has none, but the body
            ' is always replaced by the template's message.
            If Conv.ToString(Me.Subject, "") = "" Then Me.Subject = msg.Subject
            Me.Text = MailHelper.GetMimeString(msg)
        End Using
    End Sub

    Protected Overrides Sub OnMemberChanged()
        MyBase.OnMemberChanged()
        ' The template list depends on the Regarding members, so it is queried again after every
        ' member change.
        Me.ReloadTemplates()
    End Sub

    ''' <summary>
    ''' Sets the recipients from the members (several addresses of one member are separated by
    ''' ";"), saves the mail as closed with a pending send and hands it to the MailConnector.
    ''' </summary>
    Public Function Send(Optional ByVal IsSendLater As Boolean = False, Optional ByRef dcm2 As ApplicationMailMessage = Nothing) As Boolean
        Dim msg As MailBee.Mime.MailMessage = Me.MailBeeMessage
        msg.Subject = Conv.ToString(Me.Subject, "")
        For Each m As ActivityMember In Me.m_members.Values
            ' Members without a mail address are skipped, and Regarding members match no Case, so
            ' they never become recipients.
            If m.ObjectMail = "" Then Continue For
            Select Case m.MemberType
                ' A member holding several addresses has its ";" separators turned into ",", so
                ' "a;b" becomes "a,b" and is read as two addresses.
                Case ActivityMemberTypes.EMailTo : msg.To.AddFromString(m.ObjectMail.Replace(";", ","))
                Case ActivityMemberTypes.EMailCC : msg.Cc.AddFromString(m.ObjectMail.Replace(";", ","))
                Case ActivityMemberTypes.EMailBCC : msg.Bcc.AddFromString(m.ObjectMail.Replace(";", ","))
            End Select
        Next
        ' Without at least one To recipient, False is returned before any flag is set or anything
        ' is saved; Cc or Bcc alone do not count.
        If msg.To.AsString = "" Then Return False

        Dim dcm As New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.MailBeeMailMessage, msg, Me)
        ' dcm2 is set only when the caller passed in a non-null object.
        If dcm2 IsNot Nothing Then dcm2 = dcm
        ' The mail is stored as closed with a pending send before the background send starts, so
        ' the saved state never shows it as unsent while the send is running.
        Me.Flag_Closed = True
        Me.Flag_Sent = FlagSent.Pending
        Me.Save()

        dcm.Send(MailConnector.Modes.Background, Nothing, False)
        Return True
    End Function

    Public Sub CreateSendJournalEntry(ByVal recipients As String, ByVal recipients_cc As String, ByVal recipients_bcc As String, ByVal status As String, Optional ByVal sentDataStream As String = "")
        ' The order must match the parameters of xupd_activity_sendjournal.
        Dim para() As Object = New Object() {Me.ID, recipients, recipients_cc, recipients_bcc, status, sentDataStream}
        CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_activity_sendjournal", para)
    End Sub

    Protected Sub ReloadTemplates()
        Dim regarding As New StringJoiner
        For Each m As ActivityMember In Me.m_members.Values
            ' The object types of Regarding members are lowercased and joined with ";" into one
            ' procedure argument, so types Customer and Order give "customer;order".
            If m.MemberType = ActivityMemberTypes.Regarding Then regarding.Add(m.ObjectType.ToLower)
        Next
        ' The previous result is disposed before it is replaced, so reloading does not keep the
        ' old data object alive.
        Memory.DisposeObject(m_templates)
        m_templates = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_list_mailtemplates", New Object() {regarding.GetString(";")})
    End Sub

End Class

' Holds one activity (appointment, task, note, phone call, e-mail, SMS, circular, announcement and
' others) in memory and writes it to the content database through stored procedures. The shared
' CreateActivity builds a new subclass instance with default dates, category and owner.
' LoadActivity reads the main row and hands it to the matching subclass constructor, which then
' loads members, attachments, send journal, poll items and data fields. Property setters raise
' m_isdirty, and Save writes only when it is set: first the main row, which returns the id and a
' security token, then members, poll items, attachments and data fields, then sharing, workflow
' and notifications. Attachments carry a state, and new ones get negative ids backed by a
' temp-file copy until Save uploads them. Printing runs through PrintDocument events and archiving
' through IArchivable.
Option Explicit On
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Text
Imports Janus.Windows.UI.Dock
Imports System.Net.Mail
Imports Janus.Windows.UI.CommandBars

''' <summary>
''' Base type for all concrete activities: CreateActivity and LoadActivity return the subclasses as
''' Activity, and these override the type, name, window, print and confirmation members declared
''' Overridable here.
''' </summary>
Public Class Activity
    Implements Quavitix.CERP.LibApplication.IActivityPrint
    Implements IArchivable

#Region "Helper Classes"
    ''' <summary>
    ''' The numeric values are persisted: Save writes CType(ActivityType, Integer) and LoadActivity
    ''' casts the stored column back. CreateActivity also filters default categories with the
    ''' literal numbers 1, 2 and 10, so renumbering would break stored rows and those filters.
    ''' </summary>
    Public Enum ActivityTypes
        None = 0
        Note = 1
        Appointment = 2
        Task = 3
        PhoneCall = 4
        EMail = 5
        Fax = 6
        Document = 7
        SocialPost = 8
        SMS = 9
        AppointmentGarage = 10
        Circular = 11
        Announcement = 12
        ''' <summary>
        ''' SendNotifies returns at once for this type, so workflow system posts never push clerk or
        ''' user notifications.
        ''' </summary>
        SystemPostWorkflow = 1000
    End Enum

    ''' <summary>
    ''' Each value is a single bit so a set of types fits in one mask: InsertMember tests
    ''' m_allowedmembertypes And membertype, and UpdateFlagClosed4Confirmations tests
    ''' ConfirmationMembers the same way. Item and RemoveMember compare with =, so there a combined
    ''' value matches only members stored with exactly that combination.
    ''' </summary>
    <Flags()> Public Enum ActivityMemberTypes
        None = 0
        Owner = 1
        Regarding = 2
        Attendee_Required = 4
        Attendee_Optional = 8
        Mentioned = 16
        EMailTo = 32
        EMailCC = 64
        EMailBCC = 128
        SMSTo = 256
        PhoneNumber = 512
        ''' <summary>
        ''' InsertMember returns Nothing for Parent without adding anything; the parent link is kept
        ''' in ParentID instead.
        ''' </summary>
        Parent = 1024
    End Enum

    ''' <summary>
    ''' Returned by GetActivityMemberTypeFlags; InsertMember keeps existing members of a type only
    ''' when Multiple is set, otherwise it replaces them.
    ''' </summary>
    <Flags()> Public Enum ActivityMemberTypeFlags
        None = 0
        Multiple = 1
    End Enum


    ''' <summary>
    ''' Saved as its integer value through PhoneCallType.
    ''' </summary>
    Public Enum PhoneCallTypes
        NotSpecified = 0
        Incoming = 1
        Outgoing = 2
    End Enum

    ''' <summary>
    ''' Owner is an alias with the same value as OnlyOwner, so both names describe the stored value
    ''' 1.
    ''' </summary>
    Public Enum LockEditModes
        NoLock = 0
        OnlyOwner = 1
        Owner = OnlyOwner
        Complete = 9
    End Enum

    ''' <summary>
    ''' Save folds ReceivedExternal and Receiving into Received before writing, so those two states
    ''' exist only in memory between load or set and the next Save. Copy resets the copy to NotSent.
    ''' </summary>
    Public Enum FlagSent
        NotSent = 0
        Sent = 1
        SentExternal = 2
        Pending = 3
        Received = 4
        ReceivedExternal = 5
        Receiving = 6
    End Enum

    ''' <summary>
    ''' The numbers are not stored: Save writes the lowercase name ("low", "normal", "high") and the
    ''' row constructor maps that text back.
    ''' </summary>
    Public Enum ActivityPriorities
        Low = 1
        Normal = 2
        High = 3
    End Enum

    ''' <summary>
    ''' The WorkState setter ties Flag_Closed to this value: Finished closes the activity, every
    ''' other state reopens it. The row constructor parses the stored column text with
    ''' Enum.TryParse.
    ''' </summary>
    Public Enum WorkStates
        NotStarted = 0
        Started = 1
        Finished = 9
        Reached = 20
        NotReached = 21
    End Enum

    ''' <summary>
    ''' Chooses the conversion in ConvertAndInsertAttachment. The _Signed variants add a signature,
    ''' the _Password variants encrypt with Attachment_Secret and mark the attachment encrypted, and
    ''' None inserts the file unchanged.
    ''' </summary>
    Public Enum ConvertTargetTypes
        None = 0
        PDF = 10
        PDF_Signed = 11
        PDF_Password = 20
        PDF_Password_Signed = 21
        PDFA3 = 30
        PDFA3_Signed = 31
    End Enum

    ''' <summary>
    ''' Category/value pair collected in StaticTextFields.
    ''' </summary>
    Public Class TextfieldData
        Public Property Category As String
        Public Property Value As String

        Public Sub New(category As String, value As String)
            Me.Category = category
            Me.Value = value
        End Sub
    End Class
#End Region

#Region "Member Variables"
    Protected m_database As CERPSqlDatabase
    ''' <summary>
    ''' Exposed through SignatureID; its setter does not mark the activity dirty.
    ''' </summary>
    Protected m_signatureid As String = ""
    ''' <summary>
    ''' Bit mask of the member types InsertMember accepts; both constructors start it at Owner
    ''' alone, so any other type throws there unless the mask is widened after construction.
    ''' </summary>
    Protected m_allowedmembertypes As ActivityMemberTypes
    ''' <summary>
    ''' Set by most setters and by InsertMember, RemoveMember and Touch; Save does nothing while it
    ''' is False and clears it at the end. Setters of Flag_Type, Priority, SignatureID,
    ''' Workflow_State_New, ParentID, Attachment_Secret and IsSendWithPassword, plus
    ''' InsertAttachment, RemoveAttachment and InsertDataField leave it as is, so Touch is needed
    ''' when only those change.
    ''' </summary>
    Protected m_isdirty As Boolean = False

    ''' <summary>
    ''' Keyed by ActivityMember.Key; every add checks ContainsKey first, so a member with an
    ''' existing key is silently skipped.
    ''' </summary>
    Protected m_members As New SortedList(Of String, ActivityMember)
    ''' <summary>
    ''' Keyed by AttachmentID: stored attachments use database ids, InsertAttachment gives unsaved
    ''' ones negative ids. Entries flagged Deleted stay here until Save removes them.
    ''' </summary>
    Protected m_attachments As New SortedList(Of Integer, ActivityAttachment)

    ''' <summary>
    ''' -1 from the parameterless constructor; Save treats any negative id as new and replaces it
    ''' with the id the main stored procedure returns.
    ''' </summary>
    Protected m_id As Integer
    ''' <summary>
    ''' The Object fields start as DBNull.Value so values never set go to the stored procedures as
    ''' SQL NULL, matching what the row constructor reads back for NULL columns.
    ''' </summary>
    Protected m_subject As Object = DBNull.Value
    Protected m_text As Object = DBNull.Value
    Protected m_texttype As String = ""
    Protected m_location As Object = DBNull.Value
    Protected m_phonenumber As Object = DBNull.Value
    Protected m_phonecalltype As PhoneCallTypes = PhoneCallTypes.NotSpecified
    Protected m_date_start As Object = DBNull.Value
    Protected m_date_end As Object = DBNull.Value
    Protected m_jobnumber As Object = DBNull.Value
    Protected m_refnumber As Object = DBNull.Value
    Protected m_cost As Object = DBNull.Value
    Protected m_kilometer As Object = DBNull.Value
    Protected m_categoryid As Object = DBNull.Value
    ''' <summary>
    ''' Stored as 0/1; Flag_Closed exposes it as a Boolean and counts only 1 as closed.
    ''' </summary>
    Protected m_flag_closed As Integer
    ''' <summary>
    ''' Holds the closed flag exactly as loaded, kept apart from the editable value.
    ''' </summary>
    Protected m_flag_closed_original As Integer
    Protected m_flag_followup As Integer
    Protected m_flag_sent As FlagSent
    Protected m_flag_type As String = ""
    Protected m_status As Object = DBNull.Value
    Protected m_parentid As Object = DBNull.Value
    Protected m_flag_confirmationrequest As Integer
    Protected m_user_created As String
    Protected m_user_changed As String
    Protected m_date_created As DateTime
    Protected m_date_changed As Date
    ''' <summary>
    ''' The row constructor sets -1 for a NULL column and Save sends NULL for any negative value;
    ''' the parameterless constructor leaves 0, which is sent as 0.
    ''' </summary>
    Protected m_workflow_state_new As Integer
    Protected m_flag_share_customers As Boolean
    Protected m_flag_share_vendors As Boolean
    Protected m_flag_share_staff As Boolean
    Protected m_flag_share_applicants As Boolean
    ''' <summary>
    ''' Snapshots of the share flags taken at load. Save calls ActivityChangeShareState when any
    ''' current or original flag is set, so switching a flag from True to False still reaches the
    ''' share logic.
    ''' </summary>
    Protected m_flag_share_customers_original As Boolean
    Protected m_flag_share_staff_original As Boolean
    Protected m_flag_share_applicants_original As Boolean
    Protected m_flag_share_vendors_original As Boolean
    Protected m_priority As ActivityPriorities = ActivityPriorities.Normal

    ''' <summary>
    ''' Both publishing flags are read from settings in each constructor and gate the share call in
    ''' Save.
    ''' </summary>
    Protected m_publishing_features_canshareactivities As Boolean
    Protected m_publishing_features_enabled As Boolean
    ''' <summary>
    ''' Set by Open; when present, Save moves the first Regarding object to the category's next
    ''' workflow state.
    ''' </summary>
    Protected m_workflowtarget As IActivityWorkflowSettable
    Protected m_updatetarget As IContentUpdatable

    ''' <summary>
    ''' Keyed by ActivityPollItem.Sorter, so two items with the same sorter cannot coexist and Add
    ''' throws on the second.
    ''' </summary>
    Protected m_pollitems As New SortedList(Of Integer, ActivityPollItem)

    Protected m_lockeditmode As LockEditModes = LockEditModes.NoLock

    ''' <summary>
    ''' Owner as last saved or loaded; Save compares each owner member with this pair to decide
    ''' whether to send an owner-change notification, then updates it.
    ''' </summary>
    Protected m_currentownertype As String = ""
    Protected m_currentownerid As Integer = 0

    ''' <summary>
    ''' Plain text in memory, encrypted with SimpleAES under m_aespass when saved and decrypted in
    ''' the row constructor; it is the password ConvertAndInsertAttachment uses for the _Password
    ''' targets.
    ''' </summary>
    Protected m_attachment_secret As String = ""
    Protected m_is_sendwithpassword As Boolean = False

    ''' <summary>
    ''' Passphrase handed to SimpleAES in both Save and the row constructor; changing it makes
    ''' secrets stored under the old value undecryptable on load.
    ''' </summary>
    Protected m_aespass As String = "REPLACE_WITH_AES_PASSPHRASE"
    Protected m_notify_users As String
    Protected m_notify_clerks As Boolean
    Protected m_workstate As WorkStates = WorkStates.NotStarted


    ''' <summary>
    ''' Key/value pairs loaded in the row constructor, changed by InsertDataField and written in
    ''' full by Save.
    ''' </summary>
    Protected m_datafields As New SortedList(Of String, String)
    Public Property PreloadedRegarding As ObjectGenericBase
    ''' <summary>
    ''' Loaded in the row constructor and kept open, not disposed, so SendJounal can return it; for
    ''' activities built with the parameterless constructor it stays Nothing.
    ''' </summary>
    Protected m_do_sendjournal As CERPSqlDataObject
    Public ReadOnly Property SendJounal As CERPSqlDataObject
        Get
            Return Me.m_do_sendjournal
        End Get
    End Property

    ''' <summary>
    ''' Set to True on the object Copy returns.
    ''' </summary>
    Public Property IsCopy As Boolean = False

    Public Property StaticTextFields As New List(Of TextfieldData)

    ''' <summary>
    ''' False here, which makes UpdateFlagClosed4Confirmations a no-op unless a subclass overrides
    ''' it.
    ''' </summary>
    Public Overridable ReadOnly Property CanUseConfirmations As Boolean = False

    ''' <summary>
    ''' Mask of member types whose confirmation state counts in UpdateFlagClosed4Confirmations.
    ''' </summary>
    Public Overridable ReadOnly Property ConfirmationMembers As ActivityMemberTypes = ActivityMemberTypes.None

    ''' <summary>
    ''' The setter does not mark the activity dirty.
    ''' </summary>
    Public Property Attachment_Secret As String
        Get
            Return Me.m_attachment_secret
        End Get
        Set(ByVal value As String)
            Me.m_attachment_secret = value
        End Set
    End Property

    Public Property IsSendWithPassword As Boolean
        Get
            Return Me.m_is_sendwithpassword
        End Get
        Set(ByVal value As Boolean)
            Me.m_is_sendwithpassword = value
        End Set
    End Property


    Public ReadOnly Property LockEditMode As LockEditModes
        Get
            Return Me.m_lockeditmode
        End Get
    End Property

    ''' <summary>
    ''' None in the base; Save persists this value and CreateActivity, LoadActivity and Copy
    ''' dispatch on it, so each subclass must return its own type.
    ''' </summary>
    Public Overridable ReadOnly Property ActivityType As ActivityTypes
        Get
            Return ActivityTypes.None
        End Get
    End Property

    ''' <summary>
    ''' Subclasses override this fixed base name; it becomes the print document name, the owner and
    ''' clerk notification text and the archive ACTIVITY_TYPE value.
    ''' </summary>
    Public Overridable ReadOnly Property ActivityTypeName As String
        Get
            Return "Aktivität"
        End Get
    End Property

    Public ReadOnly Property HasChanges As Boolean
        Get
            Return Me.m_isdirty
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list, so adding or removing here bypasses the dirty flag, the member-type
    ''' checks and OnMemberChanged.
    ''' </summary>
    Public ReadOnly Property Members As SortedList(Of String, ActivityMember)
        Get
            Return Me.m_members
        End Get
    End Property


    ''' <summary>
    ''' A filtered copy built by Item, so changing it does not change the activity.
    ''' </summary>
    Public Overridable ReadOnly Property Owner As SortedList(Of String, ActivityMember)
        Get
            Return Me.Item(ActivityMemberTypes.Owner)
        End Get
    End Property

    Public ReadOnly Property TextType As String
        Get
            Return Me.m_texttype
        End Get
    End Property

    ''' <summary>
    ''' Semicolon-separated user list that SendNotifies splits and notifies after Save.
    ''' </summary>
    Public Property NotifyUsers As String
        Get
            Return Me.m_notify_users
        End Get
        Set(ByVal value As String)
            Me.m_notify_users = value
            Me.m_isdirty = True
        End Set
    End Property


    Public Property NotifyClerks As Boolean
        Get
            Return Me.m_notify_clerks
        End Get
        Set(ByVal value As Boolean)
            Me.m_notify_clerks = value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property SignatureID As String
        Get
            Return Me.m_signatureid
        End Get
        Set(ByVal value As String)
            Me.m_signatureid = value
        End Set
    End Property

    ''' <summary>
    ''' Scans m_attachments directly, so attachments already flagged Deleted still count until Save
    ''' removes them.
    ''' </summary>
    Public ReadOnly Property HasEncryptedAttachments As Boolean
        Get
            For Each att As ActivityAttachment In Me.m_attachments.Values
                If att.IsEncrypted Then Return True
            Next

            Return False
        End Get
    End Property


#End Region

    ''' <summary>
    ''' Builds a new list on each call with the members whose MemberType equals membertype exactly;
    ''' for example Item(Owner) yields only members stored with type 1, and edits to the result do
    ''' not reach the activity.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal membertype As ActivityMemberTypes) As SortedList(Of String, ActivityMember)
        Get
            Dim act As ActivityMember
            Dim lst_members As New SortedList(Of String, ActivityMember)

            For Each act In Me.m_members.Values
                If act.MemberType = membertype Then
                    lst_members.Add(act.Key, act)
                End If
            Next
            Return lst_members
        End Get
    End Property

    ''' <summary>
    ''' New list on each call that leaves out attachments flagged Deleted, so callers see what will
    ''' remain after Save.
    ''' </summary>
    Public ReadOnly Property Attachments As SortedList(Of Integer, ActivityAttachment)
        Get
            Dim act As ActivityAttachment
            Dim lst_attach As New SortedList(Of Integer, ActivityAttachment)

            For Each act In Me.m_attachments.Values
                If act.State <> ActivityAttachment.AttachmentStates.Deleted Then lst_attach.Add(act.AttachmentID, act)
            Next
            Return lst_attach
        End Get
    End Property

    Public ReadOnly Property ID As Integer
        Get
            Return Me.m_id
        End Get
    End Property

    ''' <summary>
    ''' Runs the select procedure on each access; a DBNull or Nothing ParentID returns Nothing
    ''' before any query is made.
    ''' </summary>
    Public ReadOnly Property ParentActivityRow() As DataRow
        Get
            If IsDBNull(Me.ParentID) Then Return Nothing
            If Me.ParentID Is Nothing Then Return Nothing
            Using linkedrows As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_activity", New Object() {Me.ParentID})
                Return linkedrows.GetFirstTableRow
            End Using
        End Get
    End Property

    Public Property ParentID As Object
        Get
            Return Me.m_parentid
        End Get
        Set(ByVal value As Object)
            Me.m_parentid = value
        End Set
    End Property

    Public ReadOnly Property PollItems As SortedList(Of Integer, ActivityPollItem)
        Get
            Return Me.m_pollitems
        End Get
    End Property

    ''' <summary>
    ''' Filters poll items by category and keys the result by Sorter, so it keeps the same sort
    ''' order as PollItems.
    ''' </summary>
    Public ReadOnly Property PollItems(ByVal categoryid As Integer) As SortedList(Of Integer, ActivityPollItem)
        Get
            Dim lst_pollitems As New SortedList(Of Integer, ActivityPollItem)
            For Each pi As ActivityPollItem In Me.PollItems.Values
                If pi.CategoryID = categoryid Then
                    lst_pollitems.Add(pi.Sorter, pi)
                End If
            Next
            Return lst_pollitems
        End Get
    End Property

    Public Property Workflow_State_New As Integer
        Get
            Return Me.m_workflow_state_new
        End Get
        Set(ByVal Value As Integer)
            Me.m_workflow_state_new = Value
        End Set
    End Property

    Public Property Subject As Object
        Get
            Return Me.m_subject
        End Get
        Set(ByVal Value As Object)
            Me.m_subject = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Text As Object
        Get
            Return Me.m_text
        End Get
        Set(ByVal Value As Object)
            Me.m_text = Value
            Me.m_isdirty = True
        End Set
    End Property

    ''' <summary>
    ''' Save sends this as a separate column after Text; the base returns Text unchanged and
    ''' subclasses may return a plain-text form.
    ''' </summary>
    Public Overridable ReadOnly Property TextReadable As Object
        Get
            Return Me.Text
        End Get
    End Property

    Public Property Location As Object
        Get
            Return Me.m_location
        End Get
        Set(ByVal Value As Object)
            Me.m_location = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property PhoneNumber As Object
        Get
            Return Me.m_phonenumber
        End Get
        Set(ByVal Value As Object)
            Me.m_phonenumber = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property PhoneCallType As PhoneCallTypes
        Get
            Return Me.m_phonecalltype
        End Get
        Set(ByVal Value As PhoneCallTypes)
            Me.m_phonecalltype = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Date_Start As Object
        Get
            Return Me.m_date_start
        End Get
        Set(ByVal Value As Object)
            Me.m_date_start = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Date_End As Object
        Get
            Return Me.m_date_end
        End Get
        Set(ByVal Value As Object)
            Me.m_date_end = Value
            Me.m_isdirty = True
        End Set
    End Property

    ''' <summary>
    ''' The base treats the start date as the due date; subclasses can override.
    ''' </summary>
    Public Overridable ReadOnly Property Date_Due As Object
        Get
            Return m_date_start
        End Get
    End Property

    Public ReadOnly Property Status As String
        Get
            Return CType(Me.m_status, String)
        End Get
    End Property


    ''' <summary>
    ''' Every change of this flag also marks the activity dirty, including the indirect ones from
    ''' WorkState and UpdateFlagClosed4Confirmations.
    ''' </summary>
    Public Property Flag_Closed As Boolean
        Get
            Return Me.m_flag_closed = 1
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                Me.m_flag_closed = 1
            Else
                m_flag_closed = 0
            End If
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Flag_ConfirmationRequest As Boolean
        Get
            Return Me.m_flag_confirmationrequest = 1
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                Me.m_flag_confirmationrequest = 1
            Else
                Me.m_flag_confirmationrequest = 0
            End If
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Flag_Followup As Boolean
        Get
            Return Me.m_flag_followup = 1
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                Me.m_flag_followup = 1
            Else
                Me.m_flag_followup = 0
            End If
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Flag_Sent As FlagSent
        Get
            Return Me.m_flag_sent
        End Get
        Set(ByVal Value As FlagSent)
            Me.m_flag_sent = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Flag_Type As String
        Get
            Return Me.m_flag_type
        End Get
        Set(ByVal Value As String)
            Me.m_flag_type = Value
        End Set
    End Property

    Public Property Priority As ActivityPriorities
        Get
            Return Me.m_priority
        End Get
        Set(ByVal Value As ActivityPriorities)
            Me.m_priority = Value
        End Set
    End Property

    Public Property CategoryID As Object
        Get
            Return Me.m_categoryid
        End Get
        Set(ByVal Value As Object)
            Me.m_categoryid = Value
            Me.m_isdirty = True
        End Set
    End Property

    ''' <summary>
    ''' Looks the category up in the cached value list; a NULL or non-numeric CategoryID becomes id
    ''' 0, and a missing row returns False.
    ''' </summary>
    Public ReadOnly Property CategoryCanUseMultiView As Boolean
        Get
            Dim rows() As DataRow = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & Conv.ToInteger(Me.m_categoryid, 0).ToString)
            If rows.Length = 0 Then
                Return False
            End If
            Return Conv.ToBool(rows(0).Item("ismultiview"), False)
        End Get
    End Property


    ''' <summary>
    ''' Same lookup as CategoryCanUseMultiView but reads the ispoll column; no matching row gives
    ''' False.
    ''' </summary>
    Public ReadOnly Property CategoryIsPoll As Boolean
        Get
            Dim rows() As DataRow = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & Conv.ToInteger(Me.m_categoryid, 0).ToString)
            If rows.Length = 0 Then
                Return False
            End If
            Return Conv.ToBool(rows(0).Item("ispoll"), False)
        End Get
    End Property

    Public ReadOnly Property User_Created As String
        Get
            Return Me.m_user_created
        End Get
    End Property

    Public ReadOnly Property User_Changed As String
        Get
            Return Me.m_user_changed
        End Get
    End Property

    Public ReadOnly Property Date_Created As DateTime
        Get
            Return Me.m_date_created
        End Get
    End Property

    Public ReadOnly Property Date_Changed As Date
        Get
            Return Me.m_date_changed
        End Get
    End Property

    Public Property JobNumber As Object
        Get
            Return Me.m_jobnumber
        End Get
        Set(ByVal Value As Object)
            Me.m_jobnumber = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property RefNumber As Object
        Get
            Return Me.m_refnumber
        End Get
        Set(ByVal Value As Object)
            Me.m_refnumber = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Property Cost As Object
        Get
            Return Me.m_cost
        End Get
        Set(ByVal Value As Object)
            Me.m_cost = Value
            Me.m_isdirty = True
        End Set
    End Property


    Public Property Kilometer As Object
        Get
            Return Me.m_kilometer
        End Get
        Set(ByVal Value As Object)
            Me.m_kilometer = Value
            Me.m_isdirty = True
        End Set
    End Property

    ''' <summary>
    ''' Setting Finished sets Flag_Closed True, any other state sets it False, so going from
    ''' Finished back to Started reopens the activity.
    ''' </summary>
    Public Property WorkState As WorkStates
        Get
            Return Me.m_workstate
        End Get
        Set(value As WorkStates)
            Me.m_workstate = value
            Select Case Me.m_workstate
                Case WorkStates.Finished
                    Me.Flag_Closed = True
                Case Else
                    Me.Flag_Closed = False
            End Select
            Me.m_isdirty = True
        End Set
    End Property

    Public Overridable ReadOnly Property Print_ShowActivityType As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property Print_ShowFooter As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The four share setters mark the activity dirty; Save compares the new values with the loaded
    ''' originals.
    ''' </summary>
    Public Overridable Property Flag_Share_Staff As Boolean
        Get
            Return Me.m_flag_share_staff
        End Get
        Set(ByVal Value As Boolean)
            Me.m_flag_share_staff = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Overridable Property Flag_Share_Applicants As Boolean
        Get
            Return M_flag_share_applicants
        End Get
        Set(ByVal Value As Boolean)
            Me.M_flag_share_applicants = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Overridable Property Flag_Share_Customers As Boolean
        Get
            Return M_flag_share_customers
        End Get
        Set(ByVal Value As Boolean)
            Me.M_flag_share_customers = Value
            Me.m_isdirty = True
        End Set
    End Property

    Public Overridable Property Flag_Share_Vendors As Boolean
        Get
            Return M_flag_share_vendors
        End Get
        Set(ByVal Value As Boolean)
            Me.M_flag_share_vendors = Value
            Me.m_isdirty = True
        End Set
    End Property


    Public ReadOnly Property PublishingEnabled As Boolean
        Get
            Return Me.m_publishing_features_enabled
        End Get
    End Property


    Public ReadOnly Property PublishingCanShare As Boolean
        Get
            Return Me.m_publishing_features_canshareactivities
        End Get
    End Property

    ''' <summary>
    ''' True when any owner member is of type "user" with the current user's id; the loop does not
    ''' stop at the first match.
    ''' </summary>
    Public ReadOnly Property CurrentUserIsOwner As Boolean
        Get
            Dim isowner As Boolean = False
            For Each mem As ActivityMember In Me.Owner.Values
                If mem.ObjectType = "user" AndAlso mem.ObjectID = CERPApplication.Instance.UserInfo.ID Then isowner = True
            Next
            Return isowner
        End Get
    End Property


    ''' <summary>
    ''' Factory for new activities: picks the subclass and sets type-specific defaults, for example
    ''' Appointment at 14:30 gets Date_Start 14:30 and Date_End 15:30, Task ends one day later,
    ''' Circular and Announcement end at midnight seven days from today. Appointment,
    ''' AppointmentGarage and Note take the first default category of their type. Types without a
    ''' case show an error and return Nothing, so callers must check the result. With
    ''' includecurrentuserasmember the current user becomes owner.
    ''' </summary>
    Public Shared Function CreateActivity(ByVal activitytype As ActivityTypes, Optional ByVal includecurrentuserasmember As Boolean = True) As Activity


        Dim act As Activity
        Dim userid As Integer = CERPApplication.Instance.UserInfo.ID
        Dim userobjtype As String = "user"


        Select Case activitytype
            Case ActivityTypes.Appointment
                act = New ActivityAppointment
                act.Date_Start = DateTime.Now
                act.Date_End = DateTime.Now.AddHours(1)

                ' set default category 
                Dim rows() As DataRow = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=2 and isdefault=1")
                ' The CategoryID setter also marks the new activity dirty, so it will be saved
                ' even if the user changes nothing else.
                If rows.Length > 0 Then act.CategoryID = rows(0).Item("id")
            Case ActivityTypes.AppointmentGarage
                act = New ActivityAppointmentGarage
                act.Date_Start = DateTime.Now
                act.Date_End = DateTime.Now.AddHours(4)

                ' set default category 
                Dim rows() As DataRow = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=10 and isdefault=1")
                If rows.Length > 0 Then act.CategoryID = rows(0).Item("id")
            Case ActivityTypes.Task
                act = New ActivityTask
                act.Date_Start = DateTime.Now
                act.Date_End = DateTime.Now.AddDays(1)
            Case ActivityTypes.Note
                act = New ActivityNote
                act.Date_Start = DateTime.Now

                ' set default category 
                Dim rows() As DataRow = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=1 and isdefault=1")
                If rows.Length > 0 Then act.CategoryID = rows(0).Item("id")
            Case ActivityTypes.Circular
                act = New ActivityCircular
                act.Date_Start = DateTime.Now
                ' Today is midnight, so the end lands at 00:00 seven days ahead whatever time the
                ' activity is created.
                act.Date_End = Today.AddDays(7)
            Case ActivityTypes.Announcement
                act = New ActivityAnnouncement
                act.Date_Start = DateTime.Now
                act.Date_End = Today.AddDays(7)
            Case ActivityTypes.SocialPost
                act = New ActivitySocialPost
                act.Date_Start = DateTime.Now
            Case ActivityTypes.SystemPostWorkflow
                act = New ActivitySystemPostWorkflow
                act.Date_Start = DateTime.Now
            Case ActivityTypes.SMS
                act = New ActivitySMS
                act.Date_Start = DateTime.Now
            Case ActivityTypes.PhoneCall
                act = New ActivityPhoneCall
            Case ActivityTypes.EMail
                act = New ActivityEMail
            Case Else
                ' Fax, Document, None and any other unhandled value end here with a message box
                ' and Nothing.
                MessageBox.ShowError(LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activity_type_parameter_can_not_be_created, activitytype.ToString), "Fehler", Nothing)
                Return Nothing
        End Select


        ' Owner is not a Multiple type, so InsertMember first clears any existing owner; for
        ' e-mail the user's mail address from user data is stored as the member address.
        If includecurrentuserasmember Then
            Select Case activitytype
                Case ActivityTypes.EMail
                    Dim addr As String = ""
                    Dim userdata As DataRow = CERPApplication.Instance.GetUserData(userid)
                    If userdata IsNot Nothing Then addr = userdata.Item("usermail").ToString
                    act.InsertMember(userid, userobjtype, ActivityMemberTypes.Owner, addr)
                Case Else
                    act.InsertMember(userid, userobjtype, ActivityMemberTypes.Owner)
            End Select
        End If

        Return act
    End Function

    ''' <summary>
    ''' Loads the main row and builds the subclass matching its activitytype column. A NULL type
    ''' becomes 0 (None) and throws NotImplementedException; an id with no row throws DataException.
    ''' The Finally disposes the data object whether or not a subclass constructor throws, after the
    ''' constructor has read the row.
    ''' </summary>
    Public Shared Function LoadActivity(ByVal id As Integer) As Activity

        Dim actid As ActivityTypes
        Dim lde As CERPSqlDataObject
        Dim act As Activity
        Dim actrow As DataRow

        lde = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity " & id.ToString)
        Try
            If lde.Dataset.Tables(0).Rows.Count > 0 Then
                actrow = lde.Dataset.Tables(0).Rows(0)
                actid = CType(Conv.ToInteger(actrow.Item("activitytype"), 0), ActivityTypes)

                Select Case actid
                    Case ActivityTypes.Appointment
                        act = New ActivityAppointment(id, actrow)
                    Case ActivityTypes.AppointmentGarage
                        act = New ActivityAppointmentGarage(id, actrow)
                    Case ActivityTypes.Task
                        act = New ActivityTask(id, actrow)
                    Case ActivityTypes.Note
                        act = New ActivityNote(id, actrow)
                    Case ActivityTypes.EMail
                        act = New ActivityEMail(id, actrow)
                    Case ActivityTypes.SocialPost
                        act = New ActivitySocialPost(id, actrow)
                    Case ActivityTypes.SystemPostWorkflow
                        act = New ActivitySystemPostWorkflow(id, actrow)
                    Case ActivityTypes.SMS
                        act = New ActivitySMS(id, actrow)
                    Case ActivityTypes.PhoneCall
                        act = New ActivityPhoneCall(id, actrow)
                    Case ActivityTypes.Circular
                        act = New ActivityCircular(id, actrow)
                    Case ActivityTypes.Announcement
                        act = New ActivityAnnouncement(id, actrow)
                    Case Else
                        Throw New NotImplementedException(LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activity_type_not_implemented, actid.ToString))
                End Select

                Return act
            Else
                Throw New DataException(LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activity_type_not_available, id.ToString))
            End If
        Finally
            If lde IsNot Nothing Then lde.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns Multiple for attendee, e-mail recipient and SMS recipient types. Regarding is
    ''' Multiple only when the allowmultipleregarding setting is on and the application and database
    ''' exist; Owner, Mentioned, PhoneNumber and Parent are single, so InsertMember replaces them.
    ''' </summary>
    Protected Shared Function GetActivityMemberTypeFlags(ByVal membertype As ActivityMemberTypes) As ActivityMemberTypeFlags
        Select Case membertype
            Case ActivityMemberTypes.Regarding
                Dim mr As Boolean = False
                If CERPApplication.Instance IsNot Nothing Then
                    If CERPApplication.Instance.ContentDatabase IsNot Nothing Then
                        mr = CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("activitysettings.allowmultipleregarding")
                    End If
                End If
                If mr Then Return ActivityMemberTypeFlags.Multiple
                Return ActivityMemberTypeFlags.None
            Case ActivityMemberTypes.Attendee_Required
                Return ActivityMemberTypeFlags.Multiple
            Case ActivityMemberTypes.Attendee_Optional
                Return ActivityMemberTypeFlags.Multiple
            Case ActivityMemberTypes.EMailTo
                Return ActivityMemberTypeFlags.Multiple
            Case ActivityMemberTypes.EMailCC
                Return ActivityMemberTypeFlags.Multiple
            Case ActivityMemberTypes.EMailBCC
                Return ActivityMemberTypeFlags.Multiple
            Case ActivityMemberTypes.SMSTo
                Return ActivityMemberTypeFlags.Multiple

            Case Else
                Return ActivityMemberTypeFlags.None
        End Select
    End Function

    ''' <summary>
    ''' Localised display name per member type; types without a case fall back to the generic
    ''' participant text.
    ''' </summary>
    Public Shared Function GetMemberTypeName(ByVal membertype As ActivityMemberTypes) As String
        Select Case membertype
            Case ActivityMemberTypes.Owner
                Return My.Resources.GlobalStrings.owner
            Case ActivityMemberTypes.Regarding
                Return My.Resources.GlobalStrings.referred_to
            Case ActivityMemberTypes.Attendee_Optional
                Return My.Resources.GlobalStrings.optional_participant
            Case ActivityMemberTypes.Attendee_Required
                Return My.Resources.GlobalStrings.required_participant
            Case Else
                Return My.Resources.GlobalStrings.participant

        End Select
    End Function

    ''' <summary>
    ''' Runs the parent-update procedure inside a read-write shared connection, committing on
    ''' success and rolling back on any exception. The exception is returned rather than thrown, so
    ''' Nothing means success; single quotes in both type strings are doubled to stay inside the SQL
    ''' literals.
    ''' </summary>
    Public Shared Function UpdateParent(ByVal regarding_objecttype As String,
                                        ByVal regarding_objectid As Integer,
                                        ByVal parent_objecttype As String,
                                        ByVal parent_objectid As Integer) As Exception
        Dim exc As Exception = Nothing

        Using c As New SharedConnection(CERPApplication.Instance.ContentDatabase, CERPSqlDatabase.ConnectionModes.ReadWrite, True)
            Try
                CERPApplication.Instance.ContentDatabase.ExecuteCommand(c, "exec cerp_userconf.xupd_activity_parent '" & Replace(regarding_objecttype, "'", "''") & "'," & regarding_objectid.ToString & ",'" & Replace(parent_objecttype, "'", "''") & "'," & parent_objectid, CERPSqlDatabase.ConnectionModes.ReadWrite)



                c.Commit()

            Catch ex As System.Exception
                exc = ex
                c.Rollback()
            End Try
        End Using


        Return exc
    End Function

#Region "Ctor Dtor"


    ''' <summary>
    ''' Starting state of a new activity: id -1 marks it unsaved, creator and changer are the
    ''' current user, both dates are now, and only Owner members are allowed. It reads two
    ''' publishing settings, so CERPApplication.Instance and its content database must already
    ''' exist.
    ''' </summary>
    Public Sub New()
        Me.m_allowedmembertypes = ActivityMemberTypes.Owner
        Me.m_id = -1
        Me.m_user_created = CERPApplication.Instance.UserInfo.UserSystemName
        Me.m_user_changed = CERPApplication.Instance.UserInfo.UserSystemName
        Me.m_date_created = DateTime.Now
        Me.m_date_changed = DateTime.Now
        Me.m_notify_clerks = False
        Me.m_notify_users = ""

        Me.m_publishing_features_enabled = CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("publishing.enabled")
        Me.m_publishing_features_canshareactivities = CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("publishing.features.canshareactivities")
    End Sub

    ''' <summary>
    ''' Creates New Ribbon commands
    ''' </summary>
    ''' <param name="DropDownCommandInsertActivity"></param>
    ''' <remarks></remarks>
    Public Shared Sub CreateRibbonDropDownCommands(DropDownCommandInsertActivity As Janus.Windows.Ribbon.DropDownCommand)
        ' Fills the ribbon drop-down in a fixed order with separators after note and after SMS;
        ' the command keys are the identifiers command handlers match on, so they must stay in
        ' step with CreateContextMenuCommands.
        Dim cmd As Janus.Windows.Ribbon.ButtonCommand
        Dim csp As Janus.Windows.Ribbon.SeparatorCommand


        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_appointment", My.Resources.GlobalStrings.activity_appointment)
        DropDownCommandInsertActivity.Commands.Add(cmd)
        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_task", My.Resources.GlobalStrings.activity_task)
        DropDownCommandInsertActivity.Commands.Add(cmd)
        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_note", My.Resources.GlobalStrings.activity_note)

        DropDownCommandInsertActivity.Commands.Add(cmd)
        csp = New Janus.Windows.Ribbon.SeparatorCommand("sep01")
        DropDownCommandInsertActivity.Commands.Add(csp)

        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_phonecall", My.Resources.GlobalStrings.phone_call_note)
        DropDownCommandInsertActivity.Commands.Add(cmd)
        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_email", My.Resources.GlobalStrings.activity_email_outbound)
        DropDownCommandInsertActivity.Commands.Add(cmd)

        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_email_inbound", My.Resources.GlobalStrings.email_inbound)
        DropDownCommandInsertActivity.Commands.Add(cmd)
        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_sms", My.Resources.GlobalStrings.activity_sms)
        DropDownCommandInsertActivity.Commands.Add(cmd)

        csp = New Janus.Windows.Ribbon.SeparatorCommand("sep02")
        DropDownCommandInsertActivity.Commands.Add(csp)

        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_announcement", My.Resources.GlobalStrings.announcement)
        DropDownCommandInsertActivity.Commands.Add(cmd)
        cmd = New Janus.Windows.Ribbon.ButtonCommand("insertactivity_circular", My.Resources.GlobalStrings.circular)
        DropDownCommandInsertActivity.Commands.Add(cmd)

    End Sub

    ''' <summary>
    ''' Creates new contextmenu commands
    ''' </summary>
    ''' <param name="ctxActivities"></param>
    ''' <remarks></remarks>
    Public Shared Sub CreateContextMenuCommands(ctxActivities As UIContextMenu)

        ' Needs an existing "insertactivity" command in the menu and adds the same keys as the
        ' ribbon version, with separators made by setting CommandType.Separator.
        Dim cmd As UICommand

        cmd = New UICommand("insertactivity_appointment", My.Resources.GlobalStrings.activity_appointment)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
        cmd = New UICommand("insertactivity_task", My.Resources.GlobalStrings.activity_task)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
        cmd = New UICommand("insertactivity_note", My.Resources.GlobalStrings.activity_note)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)

        cmd = New UICommand("sep01")
        cmd.CommandType = CommandType.Separator
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)

        cmd = New UICommand("insertactivity_phonecall", My.Resources.GlobalStrings.activity_phone_call)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
        cmd = New UICommand("insertactivity_email", My.Resources.GlobalStrings.activity_email_outbound)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
        cmd = New UICommand("insertactivity_email_inbound", My.Resources.GlobalStrings.email_inbound)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
        cmd = New UICommand("insertactivity_sms", My.Resources.GlobalStrings.activity_sms)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)

        cmd = New UICommand("sep02")
        cmd.CommandType = CommandType.Separator
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)

        cmd = New UICommand("insertactivity_announcement", My.Resources.GlobalStrings.announcement)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
        cmd = New UICommand("insertactivity_circular", My.Resources.GlobalStrings.circular)
        ctxActivities.Commands("insertactivity").Commands.Add(cmd)
    End Sub

    ''' <summary>
    ''' Loads an existing activity from its main row, then queries members, attachments, send
    ''' journal, poll items and data fields by id. Member names come from the membername column, not
    ''' from UpdateMemberNames. Duplicate member keys and data field keys keep the first row, while
    ''' a duplicate attachment id or poll sorter makes Add throw.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal row_activity As DataRow)

        Me.m_allowedmembertypes = ActivityMemberTypes.Owner

        Me.m_publishing_features_enabled = CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("publishing.enabled")
        Me.m_publishing_features_canshareactivities = CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("publishing.features.canshareactivities")

        Me.m_id = id

        Me.m_subject = row_activity("subject")
        Me.m_texttype = Conv.ToString(row_activity("texttype"), "")
        Me.m_text = row_activity("text")
        Me.m_date_start = row_activity("date_start")
        Me.m_date_end = row_activity("date_end")
        Me.m_categoryid = row_activity("categoryid")
        ' NULL creation and change dates become 1 January 1900 instead of failing.
        Me.m_date_created = Conv.ToDateTime(row_activity("date_created"), #1/1/1900#)
        Me.m_date_changed = Conv.ToDateTime(row_activity("date_changed"), #1/1/1900#)
        Me.m_user_created = row_activity("user_created").ToString
        Me.m_user_changed = row_activity("user_changed").ToString
        Me.m_status = row_activity("status").ToString
        Me.m_workflow_state_new = Conv.ToInteger(row_activity("workflow_state_new"), -1)
        ' On a text that does not parse, TryParse leaves the default NotStarted; a numeric text
        ' such as "9" parses to Finished. The field is set directly, so Flag_Closed keeps its
        ' stored value.
        [Enum].TryParse(Of WorkStates)(row_activity("workstate").ToString, Me.m_workstate)
        Me.m_parentid = row_activity("parentid")
        Me.m_flag_closed = Conv.ToInteger(row_activity("flag_closed"), 0)
        ' Read from the same column as m_flag_closed so the two start equal.
        Me.m_flag_closed_original = Conv.ToInteger(row_activity("flag_closed"), 0)
        Me.m_flag_followup = Conv.ToInteger(row_activity("flag_followup"), 0)
        Me.m_flag_sent = CType(Conv.ToInteger(row_activity("flag_sent"), 0), FlagSent)
        Me.m_flag_type = row_activity("flag_type").ToString
        Me.m_flag_confirmationrequest = Conv.ToInteger(row_activity("flag_confirmationrequest"), 0)
        Me.m_flag_share_customers = Conv.ToBool(row_activity("flag_share_customers"), False)
        Me.m_flag_share_staff = Conv.ToBool(row_activity("flag_share_staff"), False)
        Me.m_flag_share_applicants = Conv.ToBool(row_activity("flag_share_applicants"), False)
        Me.m_flag_share_vendors = Conv.ToBool(row_activity("flag_share_vendors"), False)


        Me.m_notify_users = Conv.ToString(row_activity("notify_users"), "")
        Me.m_notify_clerks = Conv.ToBool(row_activity("notify_clerks"), False)

        Dim aes As New SimpleAES
        Me.m_attachment_secret = aes.Decrypt(Conv.ToString(row_activity("attachment_secret"), ""), m_aespass)
        Me.m_is_sendwithpassword = Conv.ToBool(row_activity("is_sendwithpassword"), False)


        ' A NULL priority is read as "normal"; any unknown text matches no case and leaves the
        ' field at Normal.
        Select Case Conv.ToString(row_activity("priority"), "normal").ToLower
            Case "normal"
                Me.m_priority = ActivityPriorities.Normal
            Case "high"
                Me.m_priority = ActivityPriorities.High
            Case "low"
                Me.m_priority = ActivityPriorities.Low
        End Select

        ' Taken after all share flags are set so Save can see whether sharing has changed since
        ' load.
        Me.m_flag_share_customers_original = Me.m_flag_share_customers
        Me.m_flag_share_staff_original = Me.m_flag_share_staff
        Me.m_flag_share_applicants_original = Me.m_flag_share_applicants
        Me.m_flag_share_vendors_original = Me.m_flag_share_vendors

        ' Mitglieder:
        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_members " & id.ToString)
            Dim act As ActivityMember

            For Each actrow As DataRow In lde.Dataset.Tables(0).Rows

                act = New ActivityMember
                act.ObjectID = Conv.ToInteger(actrow("objectid"), 0)
                act.ObjectType = actrow("objecttype").ToString
                ' The stored integer is cast straight to the flags enum; values outside the
                ' defined bits are kept as they are.
                act.MemberType = CType(actrow("membertype"), ActivityMemberTypes)
                ' A memberguid that is not a valid GUID string makes the constructor throw.
                act.MemberGuid = New Guid(actrow("memberguid").ToString)
                act.MemberName = actrow("membername").ToString
                act.ObjectMail = actrow("objectmail").ToString
                act.ConfirmationState = Conv.ToInteger(actrow("confirmationstate").ToString, 0)
                act.ConfirmationDate = actrow("confirmationdate")
                If Not Me.m_members.ContainsKey(act.Key) Then
                    Me.m_members.Add(act.Key, act)
                End If

                ' With several owner rows the last one read wins as current owner.
                If act.MemberType = ActivityMemberTypes.Owner Then
                    Me.m_currentownertype = act.ObjectType
                    Me.m_currentownerid = act.ObjectID
                End If
            Next
        End Using

        ' Attachments:
        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_attachments " & id.ToString)
            Dim row As DataRow
            Dim ata As ActivityAttachment

            For Each row In lde.Dataset.Tables(0).Rows
                ata = New ActivityAttachment
                ata.AttachmentID = Conv.ToInteger(row("id"), 0)
                ata.AttachmentName = row("attachmentname").ToString
                ata.AttachmentType = row("attachmenttype").ToString
                ' Loaded attachments start Unchanged and have no local file; OpenAttachment and
                ' Copy fetch their bytes from the database on demand.
                ata.State = ActivityAttachment.AttachmentStates.Unchanged
                ata.IsEncrypted = Conv.ToBool(row("is_encrypted"), False)
                Me.m_attachments.Add(ata.AttachmentID, ata)
            Next
        End Using

        ' Not wrapped in Using, unlike the other queries, because the object stays alive for
        ' SendJounal.
        Me.m_do_sendjournal = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_sendjournal " & id.ToString)

        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_pollitems " & id.ToString)
            Dim row As DataRow
            Dim poll As ActivityPollItem

            For Each row In lde.Dataset.Tables(0).Rows
                poll = New ActivityPollItem(row)
                Me.m_pollitems.Add(poll.Sorter, poll)
            Next
        End Using

        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_datafields " & id.ToString)
            For Each row As DataRow In lde.Dataset.Tables(0).Rows
                ' The key column is cast to String directly, so a NULL key would fail; the value
                ' column falls back to an empty string.
                If Not Me.m_datafields.ContainsKey(CType(row("datafieldkey"), String)) Then
                    Me.m_datafields.Add(CType(row("datafieldkey"), String), Conv.ToString(row("datafieldvalue"), ""))
                End If
            Next
        End Using

    End Sub

#End Region


#Region "Change Methods"

    ''' <summary>
    ''' Adds a member with a fresh GUID. Parent returns Nothing without change and a type outside
    ''' m_allowedmembertypes throws. Multiple types add alongside existing members; single types,
    ''' and Regarding on a social post, first remove all members of that type. Every successful call
    ''' marks dirty, refreshes all member names from the database and calls OnMemberChanged.
    ''' </summary>
    Public Function InsertMember(ByVal objectid As Integer, ByVal objecttype As String, ByVal membertype As ActivityMemberTypes, Optional ByVal objectaddress As String = "") As ActivityMember

        ' Aktivitätstyp prüfen:
        If membertype = ActivityMemberTypes.Parent Then
            Return Nothing
        End If
        If (Me.m_allowedmembertypes And membertype) = 0 Then
            Throw New InvalidOperationException(LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activity_type_can_not_have_a_meber_od_type, Me.GetType.ToString, membertype.ToString))
        End If


        Dim member As New ActivityMember


        member.ObjectID = objectid
        member.ObjectType = objecttype
        member.MemberType = membertype
        member.MemberGuid = Guid.NewGuid
        member.ObjectMail = objectaddress


        ' And/Or here do not short-circuit; the bracket is False only for a social post inserting
        ' Regarding. Example: a social post with multiple regarding enabled still replaces its
        ' Regarding member, while any other activity type adds a second one.
        If (GetActivityMemberTypeFlags(membertype) And ActivityMemberTypeFlags.Multiple) > 0 And (Not TypeOf Me Is ActivitySocialPost Or Not membertype = ActivityMemberTypes.Regarding) Then
            If Not Me.m_members.ContainsKey(member.Key) Then Me.m_members.Add(member.Key, member)
        Else
            ' RemoveMember also calls OnMemberChanged, so on this path the hook runs twice.
            Me.RemoveMember(membertype)
            If Not Me.m_members.ContainsKey(member.Key) Then Me.m_members.Add(member.Key, member)
        End If

        Me.m_isdirty = True

        ' Refreshes names of every member, not just the new one, with a database lookup for each.
        Me.UpdateMemberNames()
        Me.OnMemberChanged()

        Return member
    End Function


    ''' <summary>
    ''' Empty hook called after each member insert or removal so subclasses can react, for example
    ''' by adjusting other fields.
    ''' </summary>
    Protected Overridable Sub OnMemberChanged()

    End Sub

    ''' <summary>
    ''' Stages a file as a new attachment: the source is copied to a temp path so later changes to
    ''' the original do not matter, and Save uploads that copy. The id is one less than the lowest
    ''' existing id, capped at 0: ids {5, -1, -3} give -4, and ids {5, 7} give -1. Name and
    ''' extension come from the given path. The activity is not marked dirty.
    ''' </summary>
    Public Function InsertAttachment(ByVal filepath As String,
                                     Optional ByVal relatedObjectType As String = "",
                                     Optional ByVal relatedObjectID As Integer = 0,
                                     Optional ByVal relatedObjectData As String = "",
                                     Optional ByVal isReadOnly As Boolean = False, Optional ByVal IsEncrypted As Boolean = False) As ActivityAttachment

        Dim temppath As String = My.Computer.FileSystem.GetTempFileName
        ' GetTempFileName creates an empty file; it is deleted so CopyFile can write to that name
        ' without an overwrite conflict.
        My.Computer.FileSystem.DeleteFile(temppath)

        My.Computer.FileSystem.CopyFile(filepath, temppath)

        Dim id As Integer = 0
        For Each ata As ActivityAttachment In Me.m_attachments.Values
            If ata.AttachmentID < id Then id = ata.AttachmentID
        Next
        id -= 1

        Dim fio As IO.FileInfo
        Dim att As ActivityAttachment

        fio = My.Computer.FileSystem.GetFileInfo(filepath)

        att = New ActivityAttachment
        att.State = ActivityAttachment.AttachmentStates.Created
        att.AttachmentID = id
        att.AttachmentName = fio.Name
        att.AttachmentType = fio.Extension
        att.AttachmentNewFilePointer = temppath
        att.isReadOnly = isReadOnly
        att.relatedObjectID = relatedObjectID
        att.relatedObjectType = relatedObjectType
        att.relatedObjectData = relatedObjectData
        att.IsEncrypted = IsEncrypted
        Me.m_attachments.Add(att.AttachmentID, att)

        Return att
    End Function

    ''' <summary>
    ''' Converts the file per targettype with the shared signature-page template and stages the
    ''' result with InsertAttachment, so the attachment name is that of the converted file. Password
    ''' targets take Attachment_Secret, so it must be set beforehand, and mark the attachment
    ''' encrypted. Only PDF_Signed and PDF_Password_Signed pass inplaceSigParams. None or an
    ''' unmatched target stages the original file.
    ''' </summary>
    Public Function ConvertAndInsertAttachment(ByVal filepath As String,
                                               ByVal targettype As ConvertTargetTypes,
                                               Optional ByVal ThrowIfNotSupported As Boolean = True,
                                               Optional ByVal relatedObjectType As String = "",
                                               Optional ByVal relatedObjectID As Integer = 0,
                                               Optional ByVal relatedObjectData As String = "",
                                               Optional ByVal isReadOnly As Boolean = False, Optional pfxpath As String = "", Optional pngpath As String = "", Optional sigpassword As String = "",
                                               Optional ByVal inplaceSigParams As SignatureParams = Nothing) As ActivityAttachment
        Dim fio As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(filepath)
        Dim sigpagetemplate As String = "default.signaturepage.html"

        Select Case targettype
            Case ConvertTargetTypes.PDFA3_Signed
                Dim pdfa3 = FileHelper.ConvertToPDFA3(filepath, ThrowIfNotSupported, True, pfxpath, pngpath, sigpassword, sigpagetemplate)
                Return InsertAttachment(pdfa3.Path, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly)

            Case ConvertTargetTypes.PDFA3
                Dim pdfa3 = FileHelper.ConvertToPDFA3(filepath, ThrowIfNotSupported, False, "", "", "", sigpagetemplate)
                Return InsertAttachment(pdfa3.Path, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly)

            Case ConvertTargetTypes.PDF
                Dim pdf = FileHelper.ConvertToPDF(filepath, False, "", ThrowIfNotSupported, False, "", "", "", sigpagetemplate, Nothing, Nothing)
                Return InsertAttachment(pdf.Path, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly)

            Case ConvertTargetTypes.PDF_Signed
                Dim pdf = FileHelper.ConvertToPDF(filepath, False, "", ThrowIfNotSupported, True, pfxpath, pngpath, sigpassword, sigpagetemplate, Nothing, inplaceSigParams)
                Return InsertAttachment(pdf.Path, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly)

            Case ConvertTargetTypes.PDF_Password
                Dim pdf = FileHelper.ConvertToPDF(filepath, True, Me.m_attachment_secret, ThrowIfNotSupported, False, "", "", "", sigpagetemplate, Nothing, Nothing)
                Return InsertAttachment(pdf.Path, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly, True)

            Case ConvertTargetTypes.PDF_Password_Signed
                Dim pdf = FileHelper.ConvertToPDF(filepath, True, Me.m_attachment_secret, ThrowIfNotSupported, True, pfxpath, pngpath, sigpassword, sigpagetemplate, Nothing, inplaceSigParams)
                Return InsertAttachment(pdf.Path, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly, True)

        End Select

        Return Me.InsertAttachment(filepath, relatedObjectType, relatedObjectID, relatedObjectData, isReadOnly)
    End Function


    ''' <summary>
    ''' Overrides the creation date sent by Save and marks the activity dirty.
    ''' </summary>
    Public Function SetDateCreated(ByVal d As DateTime)
        Me.m_date_created = d
        Me.m_isdirty = True
    End Function


    ''' <summary>
    ''' Keys are gathered first and removed afterwards because removing from a SortedList while
    ''' enumerating its Keys throws. This overload does not mark the activity dirty; InsertMember
    ''' sets the flag after calling it.
    ''' </summary>
    Public Sub RemoveMember(ByVal membertype As ActivityMemberTypes)
        Dim lst_key As New List(Of String)
        For Each key As String In Me.m_members.Keys
            If Me.m_members.Item(key).MemberType = membertype Then lst_key.Add(key)
        Next
        For Each key As String In lst_key
            Me.m_members.Remove(key)
        Next
        Me.OnMemberChanged()
    End Sub

    ''' <summary>
    ''' Removes every member with this GUID and marks dirty for each removal; no match leaves the
    ''' flag unchanged but still calls OnMemberChanged.
    ''' </summary>
    Public Sub RemoveMember(ByVal memberguid As Guid)
        Dim lst_key As New List(Of String)
        For Each key As String In Me.m_members.Keys
            If Me.m_members.Item(key).MemberGuid = memberguid Then lst_key.Add(key)
        Next
        For Each key As String In lst_key
            Me.m_members.Remove(key)
            Me.m_isdirty = True
        Next
        Me.OnMemberChanged()
    End Sub

    ''' <summary>
    ''' A member whose key is not present is ignored by Remove, but the activity is still marked
    ''' dirty.
    ''' </summary>
    Public Sub RemoveMember(ByVal actm As ActivityMember)
        Me.m_members.Remove(actm.Key)
        Me.m_isdirty = True
        Me.OnMemberChanged()
    End Sub

    ''' <summary>
    ''' Only flags the attachment; Attachments hides it and Save runs the delete. An id not in the
    ''' list throws KeyNotFoundException.
    ''' </summary>
    Public Sub RemoveAttachment(ByVal id As Integer)
        Me.m_attachments(id).State = ActivityAttachment.AttachmentStates.Deleted
    End Sub

    ''' <summary>
    ''' Matches any member type, so an object listed as owner or as regarding both count.
    ''' </summary>
    Public Function IsMember(ByVal objectid As Integer, ByVal objecttype As String) As Boolean
        For Each mem As ActivityMember In Me.m_members.Values
            If mem.ObjectID = objectid And mem.ObjectType = objecttype Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Inserts or overwrites the value; it does not mark the activity dirty, so Touch is needed if
    ''' nothing else changed.
    ''' </summary>
    Public Sub InsertDataField(ByVal datafieldkey As String, ByVal datafieldvalue As String)
        If Me.m_datafields.ContainsKey(datafieldkey) Then
            Me.m_datafields(datafieldkey) = datafieldvalue
        Else
            Me.m_datafields.Add(datafieldkey, datafieldvalue)
        End If
    End Sub


    ''' <summary>
    ''' Empty hooks for subclasses that fill subject and text from a template or an e-mail template.
    ''' </summary>
    Public Overridable Sub ApplyTemplate(ByVal subject As String, ByVal text As String)

    End Sub

    Public Overridable Sub ApplyTemplate(ByVal mt As EMailTemplate)

    End Sub

    ''' <summary>
    ''' Writes the activity when dirty: application message, confirmation-based closed flag, main
    ''' row, members, poll items, attachments, data fields, sharing, workflow and notifications, in
    ''' that order. The main procedure returns the security token every later call must pass. The
    ''' calls run one after another without a common transaction, and m_isdirty is cleared only at
    ''' the very end, so an exception part way leaves it True.
    ''' </summary>
    Public Sub Save()
        Dim adoCmd As String
        Dim secToken As String

        If Not Me.HasChanges Then Exit Sub

        CERPApplication.Instance.SendApplicationMessage(ApplicationMessage.MessageTypes.MSG_ACTIVITY_SAVE, Me, Nothing, Nothing, Nothing, Nothing)

        ' Runs after the early exit, so confirmation changes alone do not trigger a save unless
        ' something else marked the activity dirty.
        Me.UpdateFlagClosed4Confirmations(False)

        ' Incoming states are folded into Received so the stored value uses one received state.
        If Me.Flag_Sent = FlagSent.ReceivedExternal Then
            Me.Flag_Sent = FlagSent.Received
        End If
        If Me.Flag_Sent = Activity.FlagSent.Receiving Then
            Me.Flag_Sent = FlagSent.Received
        End If


        Dim bisnew As Boolean = Me.ID < 0

        ' The argument order that follows must match the stored procedure's parameter order. A
        ' negative workflow state goes as NULL, Cost is rounded to two decimals, priority goes as
        ' lowercase text, the attachment secret is encrypted, and the share and notify flags go as
        ' 0/1.
        Dim aes As New SimpleAES
        ' Hauptdaten

        adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand _
        ("exec cerp_userconf.xupd_activity",
         Me.ID,
         CType(Me.ActivityType, Integer),
         Me.CategoryID,
         Me.Subject, Me.Text,
         Me.Location,
         Me.PhoneNumber, Conv.ToInteger(CType(Me.PhoneCallType, Integer), 0), Me.Date_Start, Me.Date_End,
         Me.Flag_Closed,
         Me.Flag_Followup, CType(Me.Flag_Sent, Integer),
         Conv.ToString(Me.Flag_Type, ""),
         Conv.ToInteger(Me.Flag_ConfirmationRequest, 0),
         Conv.ToString(Me.JobNumber, ""),
         Conv.ToString(Me.RefNumber, ""),
         Conv.ToDecimal(Me.Cost, 0D, 2),
         Conv.ToInteger(Me.Kilometer, 0),
          If(Me.m_workflow_state_new < 0, DBNull.Value, CType(Me.m_workflow_state_new, Object)),
         CInt(IIf(Me.m_flag_share_staff, 1, 0)),
         CInt(IIf(Me.m_flag_share_customers, 1, 0)),
         CInt(IIf(Me.m_flag_share_applicants, 1, 0)),
         CInt(IIf(Me.m_flag_share_vendors, 1, 0)),
         Me.m_priority.ToString.ToLower,
         Me.TextReadable,
         aes.Encrypt(Me.m_attachment_secret, Me.m_aespass),
         CInt(IIf(Me.m_is_sendwithpassword, 1, 0)), CInt(IIf(Me.m_notify_clerks, 1, 0)), Me.m_notify_users, Me.Date_Created, CType(Me.WorkState, Integer)
         )

        secToken = ""
        ' The procedure must return a row; its security token authorises the detail writes below,
        ' and its id is taken only when the activity was still new.
        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData(adoCmd)
            secToken = lde.Dataset.Tables(0).Rows(0).Item("securitytoken").ToString
            If Me.ID < 0 Then Me.m_id = CType(lde.Dataset.Tables(0).Rows(0).Item("id"), Integer)
        End Using


        ' Records whether any owner was written so the cached owner can be cleared afterwards when
        ' none was.
        Dim inserteduserowner As Boolean = False

        ' Mitglieder:
        For Each act As ActivityMember In Me.m_members.Values

            ' Every member is written on each save, identified by its GUID.
            adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_member", _
                        Me.m_id, secToken, act.ObjectID, act.ObjectType, act.MemberGuid.ToString, CType(act.MemberType, Integer), act.ObjectMail)

            CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(adoCmd)

            ' neue Benachrichtigungssysteme
            If act.MemberType = ActivityMemberTypes.Owner Then

                ' Notifies a user owner who differs from the cached owner; when no owner is cached
                ' the comparison falls back to "user" and the current user. Example: a new
                ' activity owned by its creator sends nothing, while a loaded one moved from user
                ' 7 to user 12 notifies user 12.
                If act.ObjectID <> 0 AndAlso act.ObjectType = "user" AndAlso (act.ObjectType <> If(m_currentownertype <> "", m_currentownertype, "user") Or Not act.ObjectID = If(m_currentownerid <> 0, m_currentownerid, CERPApplication.Instance.UserInfo.ID)) Then
                    Dim userData As DataRow = CERPApplication.Instance.GetUserData(act.ObjectID)
                    Dim gfn As String = "Unbekannt"
                    Dim email As String = ""

                    If userData IsNot Nothing Then
                        gfn = Conv.ToString(userData.Item("username_full_readable"), "")
                        ' The usersystemname column is the recipient passed to NotifyHelper; with
                        ' no user data the recipient stays empty.
                        email = Conv.ToString(userData.Item("usersystemname"), "")
                    End If

                    Dim gfnfrom As String = CERPApplication.Instance.UserInfo.UsernameFull


                    NotifyHelper.Notify("activity.ownerchange",
                                                  My.Resources.GlobalStrings.received_an_activity,
                                                  LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.has_assigned_you_new_responsible_activity,
                                                                                        gfnfrom, Me.ActivityTypeName, Me.m_subject),
                                                  email, "")

                End If

                ' The cache is updated after the check so the same owner does not notify again on
                ' the next save.
                inserteduserowner = True
                Me.m_currentownerid = act.ObjectID
                Me.m_currentownertype = act.ObjectType
            End If
        Next

        ' zur Sicherheit wenn kein Owner gesetzt ist
        If Not inserteduserowner Then
            ' With no owner member left, the cache is cleared so a later owner is compared against
            ' the fallback values.
            Me.m_currentownerid = 0
            Me.m_currentownertype = ""
        End If

        ' Pollitems
        For Each pll As ActivityPollItem In Me.m_pollitems.Values
            ' Each poll item type maps to a text tag and its value to a string; a type without a
            ' case sends empty tag and value. All items are written on every save.
            Dim value As String = ""
            Dim pidt As String = ""
            Select Case pll.PollItemType
                Case ActivityPollItem.PollItemTypes.Description
                    pidt = "description"
                    value = Conv.ToString(pll.PollItemValue, "")
                Case ActivityPollItem.PollItemTypes.Mark1_6
                    pidt = "mark1_6"
                    value = Conv.ToString(pll.PollItemValue, "")
                Case ActivityPollItem.PollItemTypes.Remarks
                    pidt = "remarks"
                    value = Conv.ToString(pll.PollItemValue, "")
                Case ActivityPollItem.PollItemTypes.YesNo
                    pidt = "yesno"
                    value = Conv.ToString(pll.PollItemValue, "")
            End Select

            adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_pollitem",
                        Me.m_id, secToken,
                        pll.CategoryID, pll.Sorter, pll.PollItemKey, pidt, value)
            CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(adoCmd)
        Next


        Dim att_todel As New List(Of ActivityAttachment)
        ' Attachments
        For Each ata As ActivityAttachment In Me.m_attachments.Values
            ' Unchanged attachments need no call; the other states pick delete, metadata update or
            ' upload.
            Select Case ata.State
                Case ActivityAttachment.AttachmentStates.Unchanged
                ' Deleted attachments are removed in the database and collected here because the
                ' list cannot change during the loop.
                Case ActivityAttachment.AttachmentStates.Deleted
                    adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xdel_activity_attachment",
                        secToken, Me.m_id, ata.AttachmentID)
                    CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(adoCmd)
                    att_todel.Add(ata)
                ' Metadata update without file data; empty related-object fields go as NULL, and
                ' the state is reset to Unchanged.
                Case ActivityAttachment.AttachmentStates.Modified
                    adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_attachment",
                        secToken, Me.m_id, ata.AttachmentID, ata.AttachmentName, ata.AttachmentType, ata.isReadOnly,
                            If(Not ata.relatedObjectType.Trim = "", ata.relatedObjectType, DBNull.Value),
                            If(Not ata.relatedObjectID = 0, ata.relatedObjectID, DBNull.Value),
                            If(Not ata.relatedObjectData.Trim = "", ata.relatedObjectData, DBNull.Value),
                            If(ata.IsEncrypted, 1, 0))



                    CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(adoCmd)
                    Me.m_attachments(ata.AttachmentID).State = ActivityAttachment.AttachmentStates.Unchanged
                ' Same procedure as Modified but with the file bytes added as one more argument.
                Case ActivityAttachment.AttachmentStates.Created
                    adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_attachment",
                         secToken, Me.m_id, ata.AttachmentID, ata.AttachmentName, ata.AttachmentType, ata.isReadOnly,
                          If(Not ata.relatedObjectType.Trim = "", ata.relatedObjectType, DBNull.Value),
                            If(Not ata.relatedObjectID = 0, ata.relatedObjectID, DBNull.Value),
                            If(Not ata.relatedObjectData.Trim = "", ata.relatedObjectData, DBNull.Value),
                            If(ata.IsEncrypted, 1, 0))


                    ' The bytes cannot be written into command text, so the text gets a named
                    ' parameter and runs on its own SqlConnection with the bytes as
                    ' varbinary(max), read whole into memory.
                    adoCmd += ",@binaryValue"
                    Using sqlCon As Data.SqlClient.SqlConnection = CERPApplication.Instance.ContentDatabase.OpenConnection()
                        Using sqlCmd As New Data.SqlClient.SqlCommand(adoCmd, sqlCon)
                            Dim bytes() As Byte = IO.File.ReadAllBytes(ata.AttachmentNewFilePointer)
                            sqlCmd.Parameters.Add("@binaryValue", SqlDbType.VarBinary, -1).Value = bytes
                            sqlCmd.ExecuteScalar()
                        End Using
                    End Using
            End Select
        Next

        ' Soft-löschen:
        For Each ata As ActivityAttachment In att_todel
            ' Removes the collected entries; the list is then reloaded from the database anyway.
            Me.m_attachments.Remove(ata.AttachmentID)
        Next


        ' Attachments neu laden:
        Me.m_attachments.Clear()


        ' Reloading gives uploaded attachments their database ids and Unchanged state, which drops
        ' the negative ids and temp-file pointers; isReadOnly and related-object values are not
        ' read back.
        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_attachments " & Me.ID.ToString)
            Dim row As DataRow
            Dim ata As ActivityAttachment


            For Each row In lde.Dataset.Tables(0).Rows
                ata = New ActivityAttachment
                ata.AttachmentID = Conv.ToInteger(row("id"), 0)
                ata.AttachmentName = row("attachmentname").ToString
                ata.AttachmentType = row("attachmenttype").ToString
                ata.IsEncrypted = Conv.ToBool(row("is_encrypted"), False)
                ata.State = ActivityAttachment.AttachmentStates.Unchanged
                Me.m_attachments.Add(ata.AttachmentID, ata)
            Next
        End Using

        ' Datafields:
        For Each dataFieldkey As String In Me.m_datafields.Keys

            ' Every data field is written on each save, not only the changed ones.
            Dim dataFieldValue As String = Me.m_datafields(dataFieldkey)
            adoCmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_datafield", _
                        Me.m_id, secToken, dataFieldkey, dataFieldValue)
            CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(adoCmd)
        Next


        ' The share call needs publishing enabled, activity sharing allowed, and any share flag
        ' set now or at load. The originals are not refreshed here, so once one was True at load
        ' the call repeats on every later save of this object.
        If Me.m_publishing_features_enabled Then
            If Me.m_publishing_features_canshareactivities Then
                If Me.m_flag_share_applicants Or Me.m_flag_share_applicants_original Or
                   Me.m_flag_share_customers Or Me.m_flag_share_customers_original Or
                   Me.m_flag_share_vendors Or Me.m_flag_share_vendors_original Or
                   Me.m_flag_share_staff Or Me.m_flag_share_staff_original Then
                    CERPApplication.Instance.ActivityChangeShareState(Me, Me.m_flag_share_staff, Me.m_flag_share_customers, Me.m_flag_share_applicants, Me.m_flag_share_vendors)
                End If
            End If
        End If

        ' Advances the first Regarding object to the category's workflow_state_next (-1 when
        ' NULL). Any exception is swallowed so a workflow failure does not stop the rest of Save.
        If Not Me.m_workflowtarget Is Nothing Then
            Try
                Dim rows() As DataRow
                rows = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & Me.CategoryID.ToString)
                If rows.Length > 0 Then
                    Dim nextstate As Integer = Conv.ToInteger(rows(0).Item("workflow_state_next"), -1)
                    Dim objtpye As String = ""
                    Dim objid As Integer = 0
                    If Me.Item(ActivityMemberTypes.Regarding).Count > 0 Then
                        objtpye = Me.Item(ActivityMemberTypes.Regarding).Values(0).ObjectType
                        objid = Me.Item(ActivityMemberTypes.Regarding).Values(0).ObjectID
                        m_workflowtarget.SetNextWorkflowState(objtpye, objid, nextstate)

                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        ' Runs before the dirty flag is cleared, so an exception in a notification leaves the
        ' activity dirty.
        SendNotifies()

        ' Cleared last, so HasChanges is False only after every step above has finished.
        Me.m_isdirty = False
    End Sub

    ''' <summary>
    ''' Sends new Notifies for users or objects
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub SendNotifies()
        ' Notifies regarding objects' clerks when NotifyClerks is set, then the users listed in
        ' NotifyUsers that were not already notified as clerks.
        If Me.ActivityType = ActivityTypes.SystemPostWorkflow Then Return

        ' Notify clerks of orders
        Dim clerklist As New List(Of String)
        ' The text naming the regarding objects is built whatever the notify settings, using the
        ' object type name when the object can be opened and the member name alone otherwise.
        Dim memberstring As New StringJoiner
        ' Memberstring bauen, wird immer gebraucht:
        For Each item As ActivityMember In Me.Item(ActivityMemberTypes.Regarding).Values
            Using o As ObjectGenericBase = CERPApplication.Instance.OpenRefObject(item.ObjectType, item.ObjectID)
                If o Is Nothing Then
                    memberstring.Add(item.MemberName)
                Else
                    memberstring.Add(o.ObjectTypeName & " " & item.MemberName)
                End If
            End Using
        Next
        ' Clerks are the ownuser1 and ownuser2 values of each regarding object, trimmed, with
        ' blanks dropped and duplicates across objects removed.
        If Me.NotifyClerks Then
            For Each item As ActivityMember In Me.Item(ActivityMemberTypes.Regarding).Values
                ' Get list of clerk users
                Using ds As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_clerksofobject", New Object() {item.ObjectType, item.ObjectID})
                    Dim rows() As DataRow = ds.GetFirstTableSelect("")
                    For Each row As DataRow In rows
                        Dim ownuser1 As String = Conv.ToString(row.Item("ownuser1"), "").Trim
                        Dim ownuser2 As String = Conv.ToString(row.Item("ownuser2"), "").Trim

                        If ownuser1.Length > 0 Then
                            If Not clerklist.Contains(ownuser1) Then clerklist.Add(ownuser1)
                        End If
                        If ownuser2.Length > 0 Then
                            If Not clerklist.Contains(ownuser2) Then clerklist.Add(ownuser2)
                        End If
                    Next
                End Using
            Next

            ' Notify all clerks
            For Each clerk As String In clerklist

                ' The activity type and id go with the notification so receivers can refer back to
                ' this activity.
                NotifyHelper.Notify("activity.pushchange", LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activitiy_type_name_added_or_changed, Me.ActivityTypeName), LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activity_with_title_added_changed_for, Me.ActivityTypeName, Me.Subject, memberstring.GetString(",")), clerk, "activity", Me.ID)

            Next

        End If

        ' Notify all users
        If Me.NotifyUsers.Trim.Length > 0 Then
            ' Split on ';', trimmed, blanks skipped, and clerk names skipped; for example "u1;
            ' ;u2" with u2 a clerk notifies u1 only.
            Dim users() As String = Me.NotifyUsers.Split(New Char() {";"c})
            For Each _u_ In users
                If _u_.Trim.Length > 0 Then
                    ' Wenn Benutzer nicht Clerk ist, dann Nachricht senden
                    If Not clerklist.Contains(_u_.Trim) Then
                        NotifyHelper.Notify("activity.pushchange", LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activitiy_type_name_added_or_changed, Me.ActivityTypeName), LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.activity_with_title_added_changed_for, Me.ActivityTypeName, Me.Subject, memberstring.GetString(",")), _u_.Trim, "activity", Me.ID)
                    End If
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Factory hook so subclasses can supply their own editing window; Open uses it.
    ''' </summary>
    Protected Overridable Function CreateActivityWindow() As WinActivity
        Return New WinActivity
    End Function

    ''' <summary>
    ''' Creates the window, binds it to this activity and stores the update and workflow targets
    ''' that Save later uses. Without a dialog flag it shows the window modelessly and returns at
    ''' once; as a dialog it blocks until closed and then brings the parent back to the front.
    ''' </summary>
    Public Overridable Sub Open(Optional ByVal parent As Form = Nothing, Optional ByVal updatetarget As IContentUpdatable = Nothing, Optional ByVal isdialog As Boolean = False, Optional workflowtarget As IActivityWorkflowSettable = Nothing, Optional showTextfieldPanel As Boolean = False)
        Dim d As WinActivity = Me.CreateActivityWindow()
        d.Activity = Me
        d.AutoShowTextFieldPanel = showTextfieldPanel
        If Not updatetarget Is Nothing Then
            CERPApplication.WaitForUpdate(d, updatetarget)
        End If
        Me.m_updatetarget = updatetarget

        Me.m_workflowtarget = workflowtarget
        If isdialog Then
            If (parent IsNot Nothing) Then
                d.ShowDialog(parent)
            Else
                d.ShowDialog()
            End If
            If (parent IsNot Nothing) Then
                parent.BringToFront()
            End If

        Else
            If (parent IsNot Nothing) Then
                d.Show(parent)
            Else
                d.Show()
            End If

        End If
    End Sub


    ''' <summary>
    ''' Opens the window of the object a member points to, by its type and id.
    ''' </summary>
    Public Overridable Function OpenMember(actm As ActivityMember) As Form
        Return CERPApplication.Instance.OpenObjectWindow(actm.ObjectType, actm.ObjectID)
    End Function


    ''' <summary>
    ''' Refreshes member names over one shared connection: users take username_full from user data,
    ''' "social_all" and "announcement_all" keep their current names, and other types are resolved
    ''' through Object_GetName with this activity's id.
    ''' </summary>
    Public Sub UpdateMemberNames()

        ' Namen ermitteln:
        Using lbl As New SharedConnection(CERPApplication.Instance.ContentDatabase, CERPSqlDatabase.ConnectionModes.ReadWrite, False)
            For Each act As ActivityMember In Me.m_members.Values
                Select Case act.ObjectType
                    Case "user"
                        Dim userData As DataRow = CERPApplication.Instance.GetUserData(act.ObjectID)
                        If userData IsNot Nothing Then
                            act.MemberName = userData("username_full").ToString
                        End If
                    Case "social_all"
                    Case "announcement_all"
                    Case Else
                        act.MemberName = CERPApplication.Instance.ContentDatabase.Object_GetName(act.ObjectID, act.ObjectType, lbl, Me.m_id)
                End Select
            Next
        End Using
    End Sub


    ''' <summary>
    ''' Writes the attachment into a fresh random folder under the temp directory so files with the
    ''' same name do not clash, then opens it with the program associated with its type. Unsaved
    ''' attachments are copied from their staged file, stored ones are read from the database. The
    ''' folders are not removed here.
    ''' </summary>
    Public Sub OpenAttachment(ByVal id As Integer)
        Dim path As String

        Do
            ' Eight random letters and digits; the loop retries until the folder name is unused.
            path = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, LibSystem.Util.GenerateRandomString(8, "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789").ToString)
        Loop While My.Computer.FileSystem.DirectoryExists(path)
        My.Computer.FileSystem.CreateDirectory(path)
        ' The stored name passes through GetAttachmentFilePath so it cannot place the file outside
        ' the new folder.
        Dim file As String = GetAttachmentFilePath(path, Me.m_attachments(id).AttachmentName)

        If Me.m_attachments(id).State = ActivityAttachment.AttachmentStates.Created Then
            My.Computer.FileSystem.CopyFile(Me.m_attachments(id).AttachmentNewFilePointer, file)
        Else
            Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_attachment " & Me.m_id.ToString & "," & id.ToString)


                Dim data() As Byte = CType(lde.Dataset.Tables(0).Rows(0).Item("attachmentdata"), Byte())
                IO.File.WriteAllBytes(file, data)
            End Using
        End If


        ProcessManager.StartProcess(file)
    End Sub

    ''' <summary>
    ''' Keeps only the file-name part of attachmentname and resolves it under folder; for example
    ''' "a\b.pdf" becomes folder\b.pdf. The result must start with the folder and be longer than it,
    ''' so a name such as "dir\" whose file-name part is empty resolves to the folder itself and
    ''' throws IOException.
    ''' </summary>
    Private Shared Function GetAttachmentFilePath(ByVal folder As String, ByVal attachmentname As String) As String
        Dim root As String = IO.Path.GetFullPath(folder).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        Dim file As String = IO.Path.GetFullPath(IO.Path.Combine(root, IO.Path.GetFileName(Conv.ToString(attachmentname, ""))))
        If Not file.StartsWith(root, StringComparison.OrdinalIgnoreCase) OrElse file.Length <= root.Length Then
            Throw New IO.IOException("Invalid attachment name: " & attachmentname)
        End If
        Return file
    End Function

    ''' <summary>
    ''' Builds a new activity of the same type without the automatic owner, then copies the main
    ''' fields, members and attachments; other fields keep the defaults from CreateActivity. Closed
    ''' is reset and Flag_Sent set to NotSent. Members are reinserted through InsertMember, so they
    ''' get new GUIDs and the type rules apply. Each attachment is staged again, giving the copy its
    ''' own files; deleted ones are skipped.
    ''' </summary>
    Public Function Copy() As Activity
        Dim nact As Activity
        nact = Activity.CreateActivity(Me.ActivityType, False)
        nact.CategoryID = Me.CategoryID
        nact.Subject = Me.Subject
        nact.Text = Me.Text
        nact.Location = Me.Location
        nact.Date_Start = Me.Date_Start
        nact.Date_End = Me.Date_End
        nact.Flag_Closed = False
        nact.Flag_Sent = FlagSent.NotSent
        nact.Flag_Followup = Me.Flag_Followup
        nact.Attachment_Secret = Me.Attachment_Secret
        nact.IsCopy = True

        For Each act As ActivityMember In Me.Members.Values
            nact.InsertMember(act.ObjectID, act.ObjectType, act.MemberType, act.ObjectMail)
        Next

        For Each ata As ActivityAttachment In Me.Attachments.Values
            ' A negative id means the attachment is still only a staged temp file.
            If ata.AttachmentID < 0 Then
                Dim n_ata As ActivityAttachment
                n_ata = nact.InsertAttachment(ata.AttachmentNewFilePointer,,,, False, ata.IsEncrypted)
                ' The name is restored because the staged file carries a temp file name rather
                ' than the attachment's own name.
                n_ata.AttachmentName = ata.AttachmentName
                n_ata.AttachmentType = ata.AttachmentType
            Else
                Dim path As String
                Do
                    path = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, _
                     LibSystem.Util.GenerateRandomString(8, "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789").ToString)
                Loop While My.Computer.FileSystem.DirectoryExists(path)
                My.Computer.FileSystem.CreateDirectory(path)
                Dim file As String = GetAttachmentFilePath(path, ata.AttachmentName)

                Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_attachment " & Me.m_id.ToString & "," & ata.AttachmentID.ToString)
                    Dim data() As Byte = CType(lde.Dataset.Tables(0).Rows(0).Item("attachmentdata"), Byte())
                    IO.File.WriteAllBytes(file, data)
                End Using
                ' The downloaded file is already named after the attachment, so InsertAttachment
                ' takes the right name from its path.
                nact.InsertAttachment(file,,,, False, ata.IsEncrypted)
            End If
        Next

        Me.OnCopy(nact)

        Return nact
    End Function

    ''' <summary>
    ''' Hook for subclasses to copy their own fields into the new activity after the base copy is
    ''' done.
    ''' </summary>
    Protected Overridable Sub OnCopy(ByRef nact As Activity)

    End Sub


    ''' <summary>
    ''' Updates Flag_Closed after a Confirmation has been added
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub UpdateFlagClosed4Confirmations(Optional dontSetFlagClosed As Boolean = False)
        ' Counts members whose type is in ConfirmationMembers, split into answered (state not New)
        ' and not yet answered. The activity is closed when at least one has answered and none is
        ' still New. Example: three attendees with two confirmed and one New stays open; with all
        ' three answered it closes; with no such members it stays open. dontSetFlagClosed True
        ' counts but changes nothing.
        If Me.CanUseConfirmations Then
            'aktivität updaten...
            Dim counter_old As Integer = 0
            Dim counter_notchanged As Integer = 0
            For Each member In Me.Members.Values
                If (Me.ConfirmationMembers And member.MemberType) > 0 Then
                    If member.ConfirmationState <> ActivityMember.ConfirmationStates.New Then counter_old += 1
                End If
            Next
            For Each member In Me.Members.Values
                If (Me.ConfirmationMembers And member.MemberType) > 0 Then
                    If member.ConfirmationState = ActivityMember.ConfirmationStates.New Then counter_notchanged += 1
                End If
            Next
            If Not dontSetFlagClosed Then
                If counter_old > 0 AndAlso counter_notchanged = 0 Then
                    Me.Flag_Closed = True
                Else
                    Me.Flag_Closed = False
                End If
            End If

        End If
    End Sub


#End Region


#Region "Print"
    ''' <summary>
    ''' Invoked from EndPrint so the caller learns when printing has finished.
    ''' </summary>
    Protected m_pec As IActivityPrint.PrintEndCallback
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to each document Print_GetDocument
    ''' assigns.
    ''' </summary>
    Protected WithEvents m_printdoc As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Reset at BeginPrint and raised once per printed page; Print_GetTotalPages returns it.
    ''' </summary>
    Protected m_pagecount As Integer = 0
    ''' <summary>
    ''' Current drawing position in page units, reset to the margins on each page and advanced by
    ''' Print_DrawString.
    ''' </summary>
    Protected m_y As Integer = 0
    Protected m_x As Integer = 0

    ''' <summary>
    ''' False in the base; printable subclasses override it.
    ''' </summary>
    Public Overridable Function CanPrint() As Boolean Implements LibApplication.IActivityPrint.CanPrint
        Return False
    End Function

    ''' <summary>
    ''' Creates a new document per call with the given printer settings and margins from the
    ''' activity settings, defaulting to 20 when unset. Print_PrintPage uses these margin numbers
    ''' directly as millimetre coordinates.
    ''' </summary>
    Public Overridable Function Print_GetDocument(Optional ByVal settings As System.Drawing.Printing.PrinterSettings = Nothing, Optional ByVal pec As IActivityPrint.PrintEndCallback = Nothing) As System.Drawing.Printing.PrintDocument Implements LibApplication.IActivityPrint.Print_GetDocument
        Me.m_printdoc = New System.Drawing.Printing.PrintDocument()
        Me.m_printdoc.DocumentName = Me.ActivityTypeName
        Me.m_printdoc.PrinterSettings = settings

        Dim marginleft As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("activitysettings.printing.marginleft"), 20)
        Dim marginright As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("activitysettings.printing.marginright"), 20)
        Dim margintop As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("activitysettings.printing.margintop"), 20)
        Dim marginbottom As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("activitysettings.printing.marginbottom"), 20)

        Me.m_printdoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(marginleft, marginright, margintop, marginbottom)
        Me.m_pec = pec

        Return Me.m_printdoc
    End Function

    ''' <summary>
    ''' Releases the document created by Print_GetDocument.
    ''' </summary>
    Public Overridable Sub Print_DisposeDocument() Implements LibApplication.IActivityPrint.Print_DisposeDocument
        LibSystem.Memory.DisposeObject(Me.m_printdoc)
    End Sub
    Public Overridable Function Print_GetTotalPages() As Integer Implements LibApplication.IActivityPrint.Print_GetTotalPages
        Return Me.m_pagecount
    End Function

    ''' <summary>
    ''' The base supplies no printer settings.
    ''' </summary>
    Public Overridable Function Print_GetPrinterSettings() As System.Drawing.Printing.PrinterSettings Implements LibApplication.IActivityPrint.Print_GetPrinterSettings
        Return Nothing
    End Function

    ''' <summary>
    ''' Base page: heading on the first page, footer line and page number, and HasMorePages False so
    ''' printing stops after this page unless an override sets it. Content width is paper width
    ''' minus both margins; for example 210 mm paper with margins of 20 gives 170, a line from x 20
    ''' to x 190.
    ''' </summary>
    Protected Overridable Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_printdoc.PrintPage
        Me.m_pagecount += 1
        e.HasMorePages = False
        e.Graphics.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        Me.m_x = Me.m_printdoc.DefaultPageSettings.Margins.Left
        Me.m_y = Me.m_printdoc.DefaultPageSettings.Margins.Top
        Dim f1 As New System.Drawing.Font("Segoe UI", 11, System.Drawing.FontStyle.Regular)

        Dim curscaledpageset As System.Drawing.Printing.Margins = Me.m_printdoc.DefaultPageSettings.Margins

        Dim margintop As Integer = curscaledpageset.Top
        Dim marginbottom As Integer = curscaledpageset.Bottom
        Dim marginleft As Integer = curscaledpageset.Left
        Dim marginright As Integer = curscaledpageset.Right

        Dim width As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Width - marginleft - marginright
        Dim height As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Height - margintop - marginbottom

        ' The type heading appears only on page 1, then a thin rule across the content width and 5
        ' mm of space.
        If Me.Print_ShowActivityType AndAlso Me.m_pagecount = 1 Then
            Using f2 As New Font("Segoe UI", 14, FontStyle.Bold)
                ' addy True moves m_y down by the heading's height so the rule is drawn below it.
                Me.Print_DrawString(e.Graphics, Me.ActivityTypeName, Me.m_x, Me.m_y, f2, False, True)

                Me.m_x = Me.m_printdoc.DefaultPageSettings.Margins.Left
                Me.m_y += 2

                ' Linie ziehen:

                Using lpen As Pen = New Pen(Color.Black, 0.2)
                    e.Graphics.DrawLine(lpen, New Point(Me.m_x, Me.m_y), New Point(Me.m_x + width, Me.m_y))
                End Using

                Me.m_y += 5
            End Using
        End If

        ' The footer rule sits 1 mm below the content area and the page number 20 mm left of its
        ' right end, 12 mm lower.
        If Me.Print_ShowFooter Then
            Using lpen As Pen = New Pen(Color.Black, 0.2)
                e.Graphics.DrawLine(lpen, New Point(marginleft, margintop + height + 1), New Point(marginleft + width, margintop + height + 1))
            End Using
            ' Page number:
            Me.Print_DrawString(e.Graphics, Me.m_pagecount.ToString, marginleft + width - 20, margintop + height + 12, f1)
        End If
        ' f1 is disposed here because it was created for this page only.
        LibSystem.Memory.DisposeObject(f1)
    End Sub


    ''' <summary>
    ''' Draws str in black at x,y in the given unit and returns its measured size; with addx or addy
    ''' the ByRef position advances by that size rounded by CInt, for example width 12.6 moves x by
    ''' 13. A default font is created and disposed when none is given; a passed font is left to the
    ''' caller.
    ''' </summary>
    Protected Function Print_DrawString(ByVal g As System.Drawing.Graphics, ByVal str As String, ByRef x As Integer, ByRef y As Integer, Optional ByVal f As Drawing.Font = Nothing, Optional ByVal addx As Boolean = False, Optional ByVal addy As Boolean = False, Optional ByVal gu As System.Drawing.GraphicsUnit = System.Drawing.GraphicsUnit.Millimeter) As Drawing.SizeF
        g.PageUnit = gu

        Dim f2 As Font = f


        If f Is Nothing Then
            f2 = New Font("Segoe UI", 11, FontStyle.Regular)
        End If

        Dim textsize As System.Drawing.SizeF = g.MeasureString(str, f2)
        g.DrawString(str, f2, Drawing.Brushes.Black, New Drawing.PointF(x, y))

        If f Is Nothing Then
            LibSystem.Memory.DisposeObject(f2)
        End If

        If addx Then x += CInt(textsize.Width)
        If addy Then y += CInt(textsize.Height)

        Return textsize

    End Function

    ''' <summary>
    ''' Draws as much of txt as fits in rect and cuts the drawn characters off the front of txt; it
    ''' returns True while text remains, so a page handler can set HasMorePages and continue on the
    ''' next page. Example: 1000 characters with 640 fitting leaves the last 360 in txt and returns
    ''' True.
    ''' </summary>
    Protected Function Print_DrawBody(ByVal g As System.Drawing.Graphics, ByRef txt As String, ByVal rect As System.Drawing.Rectangle, ByVal f1 As System.Drawing.Font, Optional ByVal gu As System.Drawing.GraphicsUnit = System.Drawing.GraphicsUnit.Millimeter) As Boolean
        Dim printedchars As Integer = 0
        Dim linesprinted As Integer = 0
        g.PageUnit = gu
        g.MeasureString(Conv.ToString(txt, ""), f1, rect.Size, System.Drawing.StringFormat.GenericTypographic, printedchars, linesprinted)
        g.DrawString(Conv.ToString(txt, ""), f1, Drawing.Brushes.Black, CType(rect, System.Drawing.RectangleF), System.Drawing.StringFormat.GenericTypographic)
        txt = Conv.ToString(txt, "").Substring(printedchars)
        Return (Conv.ToString(txt, "").Length > 0)
    End Function

    ''' <summary>
    ''' Reset at the start of each print run so page numbers restart at 1.
    ''' </summary>
    Protected Overridable Sub Print_Begin(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_printdoc.BeginPrint
        Me.m_pagecount = 0
    End Sub

    ''' <summary>
    ''' Calls the callback passed to Print_GetDocument when the print run ends.
    ''' </summary>
    Protected Overridable Sub m_Printdoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_printdoc.EndPrint
        If Me.m_pec IsNot Nothing Then Me.m_pec.Invoke()

    End Sub

#End Region

#Region "Virtual Methods"
    ''' <summary>
    ''' Keeps poll items of other categories and replaces those of the current category with its
    ''' templates sorted by sorter. The temporary list is keyed by sorter text, but refilling the
    ''' integer-keyed list restores numeric order. A template with a sorter already used by a kept
    ''' item makes Add throw. The activity is not marked dirty.
    ''' </summary>
    Public Sub ResetPollItems()
        Dim poll2 As New SortedList(Of String, ActivityPollItem)
        For Each pi As ActivityPollItem In Me.PollItems.Values
            If Not pi.CategoryID = Conv.ToInteger(Me.CategoryID, 0) Then
                poll2.Add(pi.Sorter.ToString, pi)
            End If
        Next
        Me.m_pollitems.Clear()
        For Each pi As ActivityPollItem In poll2.Values
            Me.m_pollitems.Add(pi.Sorter, pi)
        Next

        Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activities_polltemplates " & Me.CategoryID.ToString)
            For Each row As DataRow In lde.GetFirstTableSelect("", "sorter")
                Dim poll As New ActivityPollItem(Me.ID, row)
                Me.m_pollitems.Add(poll.Sorter, poll)
            Next
        End Using
    End Sub
#End Region


#Region "Activity Copy"
    ''' <summary>
    ''' Marks the activity dirty so the next Save writes it even when only fields that don't set the
    ''' flag changed.
    ''' </summary>
    Public Sub Touch()
        Me.m_isdirty = True
    End Sub

    ''' <summary>
    ''' Fills the archive metadata read by the HTML template in ArchiveGetDocument. Dates are
    ''' formatted dd.MM.yyyy HH:mm, with DateTime.MinValue when missing. Members are joined per role
    ''' with ", ", and the creator and changer system names are replaced by readable names when the
    ''' cached user list has them. Deleted attachments are not listed.
    ''' </summary>
    Protected Overridable Sub ArchiveGetMetadata(archive As ArchiveFile) Implements IArchivable.ArchiveGetMetadata
        archive.ActivityID = Me.ID
        archive.FileMetaData.Add("ACTIVITY_TYPE", Me.ActivityTypeName)
        archive.FileMetaData.Add("ACTIVITY_SUBJECT", Conv.ToString(Me.Subject, ""))
        archive.FileMetaData.Add("ACTIVITY_DATE", Format(Conv.ToDateTime(Me.Date_Start, DateTime.MinValue), "dd.MM.yyyy HH:mm"))
        archive.FileMetaData.Add("ACTIVITY_DATE_END", Format(Conv.ToDateTime(Me.Date_End, Nothing), "dd.MM.yyyy HH:mm"))

        Dim _body_ = Conv.ToString(Me.Text, "")
        ' CRLF is replaced first so each Windows line break becomes one break; for example "a CRLF
        ' b LF c" becomes "a<br/>b<br/>c".
        _body_ = _body_.Replace(vbCrLf, vbCr)
        _body_ = _body_.Replace(vbLf, vbCr)
        _body_ = _body_.Replace(vbCr, "<br/>")

        archive.FileMetaData.Add("ACTIVITY_BODY", _body_)
        Dim sj_owner As New LibSystem.StringJoiner
        For Each mem In Me.Members.Values
            If mem.MemberType = ActivityMemberTypes.Owner Then
                sj_owner.Add(mem.MemberName)
            End If
        Next

        Dim sj_regarding As New LibSystem.StringJoiner
        For Each mem In Me.Members.Values
            If mem.MemberType = ActivityMemberTypes.Regarding Then
                sj_regarding.Add(mem.MemberName)
            End If
        Next

        Dim sj_toaddr As New LibSystem.StringJoiner
        Dim sj_ccaddr As New LibSystem.StringJoiner
        Dim sj_bccaddr As New LibSystem.StringJoiner
        For Each mem In Me.Members.Values
            If mem.MemberType = ActivityMemberTypes.EMailTo Then
                sj_toaddr.Add(mem.MemberName)
            End If
            If mem.MemberType = ActivityMemberTypes.EMailCC Then
                sj_ccaddr.Add(mem.MemberName)
            End If

            If mem.MemberType = ActivityMemberTypes.EMailBCC Then
                sj_bccaddr.Add(mem.MemberName)
            End If
        Next

        Dim created As String = Me.User_Created
        ' Single quotes are doubled because the name goes into a DataTable filter string.
        Dim hadrow As DataRow = CERPApplication.Instance.ValueList("user").GetFirstTableRow("usersystemname='" & Replace(created, "'", "''") & "'")
        If hadrow IsNot Nothing Then
            created = hadrow.Item("username_full_readable")
        End If

        archive.FileMetaData.Add("ACTIVITY_CREATED", created.Trim)


        Dim changed As String = Me.User_Changed
        hadrow = CERPApplication.Instance.ValueList("user").GetFirstTableRow("usersystemname='" & Replace(changed, "'", "''") & "'")
        If hadrow IsNot Nothing Then
            changed = hadrow.Item("username_full_readable")
        End If
        archive.FileMetaData.Add("ACTIVITY_CHANGED", changed.Trim)

        Dim sj_actname As New LibSystem.StringJoiner
        For Each a_actm As ActivityAttachment In Me.Attachments.Values
            sj_actname.Add(a_actm.AttachmentName)
        Next
        archive.FileMetaData.Add("ACTIVITY_OWNER", sj_owner.GetString(", "))
        archive.FileMetaData.Add("ACTIVITY_REGARDING", sj_regarding.GetString(", "))
        archive.FileMetaData.Add("ACTIVITY_TO", sj_toaddr.GetString(", "))
        archive.FileMetaData.Add("ACTIVITY_CC", sj_ccaddr.GetString(", "))
        archive.FileMetaData.Add("ACTIVITY_BCC", sj_bccaddr.GetString(", "))

        archive.FileMetaData.Add("ACTIVITY_ATTACHMENTS", sj_actname.GetString(", "))

    End Sub

    ''' <summary>
    ''' Renders the metadata through the activity archive template to a PDF named targetfilename
    ''' plus ".pdf".
    ''' </summary>
    Protected Overridable Function ArchiveGetDocument(archive As ArchiveFile, targetfilename As String) As Global.Quavitix.CERP.LibSystem.TempFile Implements IArchivable.ArchiveGetDocument

        Return PdfHelper.CreatePDFFromHTMLTemplate(
        "archivefile.activity.default.html", targetfilename & ".pdf", archive.FileMetaData, True)
    End Function

    ''' <summary>
    ''' Downloads each non-deleted attachment by id into a TempFile named after its file-name part
    ''' and returns the list; the caller receives the temp files.
    ''' </summary>
    Protected Overridable Function ArchiveGetAttachments() As List(Of Global.Quavitix.CERP.LibSystem.TempFile) Implements IArchivable.ArchiveGetAttachments

        Dim tmpFiles As New List(Of TempFile)
        For Each attach In Me.Attachments.Values
            Using lde As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_activity_attachment " & Me.ID.ToString & "," & attach.AttachmentID)

                Dim data() As Byte = CType(lde.Dataset.Tables(0).Rows(0).Item("attachmentdata"), Byte())
                Dim doc As TempFile = New TempFile("", IO.Path.GetFileName(attach.AttachmentName))
                IO.File.WriteAllBytes(doc.Path, data)
                tmpFiles.Add(doc)
            End Using
        Next
        Return tmpFiles
    End Function


#End Region

End Class

' Shows an activity's members in a list and lets the user add more through a single button that
' either runs one command directly or opens a context menu. In Standard selector mode the button
' opens the designer-built ctxSelectMembers menu. In EMail and SMS modes it rebuilds
' ctxSelectEMails on every click from the parent object fields, and for a "job" parent also from a
' database lookup. Menu clicks and the single-select button all go through ExecuteCommand, which
' raises an event itself or asks CERPApplication.Instance.ActivityMemberSelect for rows and raises
' ObjectSelected once per row. The visible list is filled only by ShowMembers, so the host must
' call it again after handling ObjectSelected or MemberDelete for the list to change.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibControls
Imports System.ComponentModel
Imports System.Runtime.InteropServices

''' <summary>
''' User control that implements IAppearanceCustom so the application's styling can reach its
''' command manager and both context menus, not only the controls the designer creates.
''' </summary>
Public Class ActivityMemberSelector
    Implements IAppearanceCustom

#Region "API"

    ''' <summary>
    ''' Win32 call into user32; ShowMembers uses it to hide the list view's horizontal scroll bar
    ''' after refilling the list.
    ''' </summary>
    Private Declare Function ShowScrollBar Lib "user32" (ByVal hwnd As Long, ByVal wBar As Long, ByVal bShow As Long) As Long
    ''' <summary>
    ''' Bar selector passed with bShow = 0 in ShowMembers, which hides only the horizontal bar.
    ''' </summary>
    Private Const SB_HORZ As Long = 0
    Private Const SB_VERT As Long = 1
    Private Const SB_BOTH As Long = 3

#End Region

#Region "Enum"

    ''' <summary>
    ''' SingleSelect makes the button run SingleSelectType directly; MultiSelect makes it open a
    ''' menu chosen by SelectorMode. Values start at 1, so the enum's default 0 matches neither case
    ''' in the Mode setter or in the click handler's check.
    ''' </summary>
    Public Enum ActivityMemberSelectorModes
        SingleSelect = 1
        MultiSelect = 2
    End Enum

    ''' <summary>
    ''' Chooses which menu the button opens and is also passed on to ActivityMemberSelect, so the
    ''' same command key can return different rows per mode.
    ''' </summary>
    Public Enum SelectorModes
        Standard
        EMail
        Phone
        SMS
    End Enum


#End Region

#Region "Variables"

    ''' <summary>
    ''' The initializer does not run the Mode setter, so the button keeps its designer style until
    ''' Mode is assigned.
    ''' </summary>
    Protected m_mode As ActivityMemberSelectorModes = ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
    ''' <summary>
    ''' Read on each button click and in ShowMembers, where it decides whether the "externalmail"
    ''' menu entry is visible.
    ''' </summary>
    Protected m_selectormode As SelectorModes = ActivityMemberSelector.SelectorModes.Standard
    ''' <summary>
    ''' Command key run by the button in SingleSelect mode; it passes through ExecuteCommand like
    ''' any menu key, so a ":suffix" is dropped and matching is case-insensitive.
    ''' </summary>
    Protected m_singleselecttype As String = ""
    ''' <summary>
    ''' A value of 0 or less means no parent: the EMail and SMS menus then contain only the fixed
    ''' entries, with no parent, job-contact or "mail_job" items.
    ''' </summary>
    Protected m_parentobjectid As Integer = 0
    Protected m_parentobjectname As String = ""
    ''' <summary>
    ''' Compared case-sensitively against "contact", "applicant", "staff", "user" and "job" when the
    ''' menus are built. Any other type adds no parent entries but still gets the "Personal" block
    ''' when the ID is positive.
    ''' </summary>
    Protected m_parentobjecttype As String = ""
    Protected m_parentobjectbasetype As String = ""
    ''' <summary>
    ''' Blocks the select button and the Delete key; double-click opening and the organize dialog
    ''' are not affected by it.
    ''' </summary>
    Protected m_isreadonly As Boolean = False

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised once for each row ActivityMemberSelect returns; objectaddress is empty when the
    ''' result table has no "address" column.
    ''' </summary>
    Public Event ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String)
    ''' <summary>
    ''' Raised for the "mail_manual" command and carries no data of its own.
    ''' </summary>
    Public Event ObjectExternalMailSelect()
    ''' <summary>
    ''' The key is a list item's Tag, which ShowMembers fills with ActivityMember.Key.
    ''' </summary>
    Public Event ObjectOpen(ByVal key As String)
    ''' <summary>
    ''' Only a request: the control does not remove the item from lstMembers itself.
    ''' </summary>
    Public Event MemberDelete(ByVal key As String)

#End Region

#Region "Constructors"

    Public Sub New()
        MyBase.new()

        ' An auto-property that touches no control, so it can be set before InitializeComponent.
        ' The Mode and IsReadOnly setters use cmdSelect and would hit Nothing if they ran before
        ' it.
        Me.AllowMultipleObjectSelection = False

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Not used by the control itself; it is only passed to ActivityMemberSelect and is independent
    ''' of Mode.
    ''' </summary>
    Public Property AllowMultipleObjectSelection As Boolean


    ''' <summary>
    ''' The setter keeps cmdSelect.Enabled in step with the flag. The Delete-key handler reads the
    ''' field directly.
    ''' </summary>
    Public Property IsReadOnly() As Boolean
        Get
            Return m_isreadonly
        End Get
        Set(ByVal value As Boolean)
            m_isreadonly = value

            If m_isreadonly Then
                Me.cmdSelect.Enabled = False
            Else
                Me.cmdSelect.Enabled = True
            End If
        End Set
    End Property

    Public Property ParentObjectID() As Integer
        Get
            Return m_parentobjectid
        End Get
        Set(ByVal value As Integer)
            m_parentobjectid = value
        End Set
    End Property
    Public Property ParentObjectType() As String
        Get
            Return m_parentobjecttype
        End Get
        Set(ByVal value As String)
            m_parentobjecttype = value
        End Set
    End Property
    Public Property ParentObjectName() As String
        Get
            Return m_parentobjectname
        End Get
        Set(ByVal value As String)
            m_parentobjectname = value
        End Set
    End Property
    Public Property ParentObjectBaseType() As String
        Get
            Return m_parentobjectbasetype
        End Get
        Set(ByVal value As String)
            m_parentobjectbasetype = value
        End Set
    End Property
    ''' <summary>
    ''' The setter switches cmdSelect between a plain button (SingleSelect runs one command) and a
    ''' drop-down style (MultiSelect opens a menu). Any other value changes only the field, not the
    ''' button style.
    ''' </summary>
    Public Property Mode() As ActivityMemberSelectorModes
        Get
            Return m_mode
        End Get
        Set(ByVal value As ActivityMemberSelectorModes)
            m_mode = value
            Select Case m_mode
                Case ActivityMemberSelectorModes.SingleSelect
                    Me.cmdSelect.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
                Case ActivityMemberSelectorModes.MultiSelect
                    Me.cmdSelect.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
            End Select
        End Set
    End Property

    ''' <summary>
    ''' A plain field with no side effect: the new mode applies on the next click, and the
    ''' "externalmail" visibility only changes on the next ShowMembers call.
    ''' </summary>
    Public Property SelectorMode() As SelectorModes
        Get
            Return m_selectormode
        End Get
        Set(ByVal value As SelectorModes)
            m_selectormode = value
        End Set
    End Property

    Public Property SingleSelectType() As String
        Get
            Return m_singleselecttype
        End Get
        Set(ByVal value As String)
            m_singleselecttype = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the button's own Text without a backing field; Localizable lets the
    ''' designer store the value per culture.
    ''' </summary>
    <Localizable(True)> _
    Public Shadows Property ButtonText() As String
        Get
            Return Me.cmdSelect.Text
        End Get
        Set(ByVal value As String)
            Me.cmdSelect.Text = value
        End Set
    End Property

#End Region

#Region "Public methods"


    ''' <summary>
    ''' Pushes the application style onto the command manager and both context menus, which are not
    ''' reached through the normal control tree.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(Me.CommandManager)
        CERPAppearance.Set(Me.ctxSelectEMails)
        CERPAppearance.Set(Me.ctxSelectMembers)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub


    ''' <summary>
    ''' Rebuilds the list from scratch each call, so passing an empty list clears it. Items are
    ''' filtered, given display text and an image key, and keep the member key in Tag for the open,
    ''' delete and organize paths.
    ''' </summary>
    Public Sub ShowMembers(ByVal l As IList(Of ActivityMember), Optional ByVal withEMailAddress As Boolean = False)
        Me.lstMembers.Items.Clear()
        For Each m As ActivityMember In l

            ' Broadcast-style members are never shown; the lower-case comparison means
            ' "Social_All" is skipped too. Both sides of And are always evaluated.
            If m.ObjectType.ToLower <> "social_all" And m.ObjectType.ToLower <> "announcement_all" Then

                Dim display As String = m.MemberName
                ' Appends the address only when it is non-empty: MemberName "M" with ObjectMail
                ' "x" gives "M (x)".
                If withEMailAddress AndAlso m.ObjectMail.Length > 0 Then
                    display = display & " (" & m.ObjectMail & ")"
                End If

                ' For external mail members the address replaces the name entirely, even without
                ' withEMailAddress. This comparison is case-sensitive, unlike the filter above.
                If m.ObjectType = "externalmail" Then
                    display = m.ObjectMail
                End If

                ' Image index 0 is only the initial value; the ImageKey assigned below decides the
                ' icon shown.
                Dim item As ListViewItem = Me.lstMembers.Items.Add(display, 0)

                ' The key stored here is what ObjectOpen and MemberDelete carry and what the
                ' organize grid receives in its first column.
                item.Tag = m.Key
                item.ImageKey = m.ObjectType.ToLower
            End If
        Next m
        ' The view is switched to List and the scroll bar hidden only after all items are in, so
        ' the hidden state applies to the final layout.
        Me.lstMembers.View = View.List
        ShowScrollBar(Me.lstMembers.Handle.ToInt64, SB_HORZ, 0&)

        ' Hidden first and re-shown only in EMail mode, so every other mode (and every call after
        ' a switch away from EMail) ends with the entry hidden.
        ctxSelectMembers.Commands("externalmail").Visible = Janus.Windows.UI.InheritableBoolean.False

        If m_selectormode = ActivityMemberSelector.SelectorModes.EMail Then
            ctxSelectMembers.Commands("externalmail").Visible = Janus.Windows.UI.InheritableBoolean.True
        End If

    End Sub

#End Region

#Region "Control events"

    ''' <summary>
    ''' Single handler for both context menus. A missing Tag becomes an empty string, so
    ''' ExecuteCommand never receives Nothing as tag data.
    ''' </summary>
    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        Me.ExecuteCommand(e.Command.Key, If(e.Command.Tag Is Nothing, "", e.Command.Tag.ToString))
    End Sub

    ''' <summary>
    ''' SingleSelect skips menus and runs SingleSelectType with empty tag data; MultiSelect opens
    ''' the menu for the current selector mode.
    ''' </summary>
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        If m_mode = ActivityMemberSelectorModes.SingleSelect Then
            Me.ExecuteCommand(m_singleselecttype, "")
        Else
            If m_selectormode = ActivityMemberSelector.SelectorModes.Standard Then
                ' Opens the menu 2 pixels below the button's bottom edge. For a 23-pixel-high
                ' button the point is (0, 25) in button coordinates, converted to screen
                ' coordinates.
                Me.ctxSelectMembers.Show(Me.cmdSelect.PointToScreen(New Point(0, Me.cmdSelect.Height + 2)))
            ElseIf m_selectormode = ActivityMemberSelector.SelectorModes.EMail Then
                ' The menu is rebuilt on every click, so it always reflects the current parent
                ' fields and the latest database data.
                Me.ctxSelectEMails.Commands.Clear()

                ' Parent-specific entries go on top, then the "Personal" block; all of it is
                ' skipped when there is no parent ID.
                If Me.m_parentobjectid > 0 Then
                    ' Eigener Eintrag für angezeigte Person
                    Select Case Me.m_parentobjecttype
                        Case "contact", "applicant", "staff", "user"
                            ' Tag data format "id|type|name", for example ID 42 and type "contact"
                            ' give "42|contact|" followed by the name. It is passed unchanged to
                            ' ActivityMemberSelect.
                            Dim tagdata As String = CStr(Me.m_parentobjectid) & "|" & Me.m_parentobjecttype & "|" & Me.m_parentobjectname
                            AddEMailCommand("mail_object", Me.m_parentobjectname, tagdata)
                            If Me.m_parentobjecttype = "contact" Then
                                ' Contacts get a second entry with the same tag data but the
                                ' "mail_object_person" key, so the selection can target the
                                ' contact's persons instead of the contact itself.
                                AddEMailCommand("mail_object_person", "Ansprechpartner von " & m_parentobjectname, tagdata)
                            End If
                        Case "job"

                            ' The procedure call is built by appending the parent ID; because the
                            ' ID is an Integer, only its digits and sign reach the SQL text. Only
                            ' the first result row is read, and Using disposes the data object
                            ' afterwards.
                            Using s As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("dbo.v4_xsel_job_contacts " & Me.m_parentobjectid.ToString, Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Standard, False, "", False, False)
                                If s.Dataset.Tables(0).Rows.Count > 0 Then
                                    With s.Dataset.Tables(0)
                                        ' IDs stay as Object so they can be tested with IsDBNull
                                        ' below. Names go through ToString, which turns DBNull
                                        ' into an empty string.
                                        Dim clientid = .Rows(0)("clientid")
                                        Dim clientname As String = .Rows(0)("clientname").ToString
                                        Dim clientpersonid = .Rows(0)("clientpersonid")
                                        Dim clientpersonname As String = .Rows(0)("clientpersonname").ToString
                                        Dim locationid = .Rows(0)("locationid")
                                        Dim locationname As String = .Rows(0)("locationname").ToString
                                        Dim locationpersonid = .Rows(0)("locationpersonid")
                                        Dim locationpersonname As String = .Rows(0)("locationpersonname").ToString
                                        Dim officeid = .Rows(0)("officeid")
                                        Dim officename As String = .Rows(0)("officename").ToString
                                        Dim officepersonid = .Rows(0)("officepersonid")
                                        Dim officepersonname As String = .Rows(0)("officepersonname").ToString
                                        Dim vendorid = .Rows(0)("vendorid")
                                        Dim vendorname As String = .Rows(0)("vendorname").ToString
                                        Dim vendorpersonid = .Rows(0)("vendorpersonid")
                                        Dim vendorpersonname As String = .Rows(0)("vendorpersonname").ToString

                                        Dim purchaserid = .Rows(0)("clientpersonpurchaserid")
                                        Dim purchasername As String = .Rows(0)("clientpersonpurchasername").ToString

                                        Dim plannerid = .Rows(0)("clientpersonplannerid")
                                        Dim plannername As String = .Rows(0)("clientpersonplannername").ToString

                                        Dim constructionmanagerid = .Rows(0)("clientpersonconstructionmanagerid")
                                        Dim constructionmanagername As String = .Rows(0)("clientpersonconstructionmanagername").ToString

                                        Dim claimmanagerid = .Rows(0)("clientpersonclaimmanagerid")
                                        Dim claimmanagername As String = .Rows(0)("clientpersonclaimmanagername").ToString

                                        Dim itwoid = .Rows(0)("clientpersonitwoid")
                                        Dim itwoname As String = .Rows(0)("clientpersonitwoname").ToString

                                        Dim extplannerid = .Rows(0)("extplannerid")
                                        Dim extplannername As String = .Rows(0)("extplannername").ToString
                                        Dim extplannerpersonid = .Rows(0)("extplannerpersonid")
                                        Dim extplannerpersonname As String = .Rows(0)("extplannerpersonname").ToString

                                        Dim extgeneralplannerid = .Rows(0)("extgeneralplannerid")
                                        Dim extgeneralplannername As String = .Rows(0)("extgeneralplannername").ToString
                                        Dim extgeneralplannerpersonid = .Rows(0)("extgeneralplannerpersonid")
                                        Dim extgeneralplannerpersonname As String = .Rows(0)("extgeneralplannerpersonname").ToString

                                        Dim extprojectcontrolid = .Rows(0)("extprojectcontrolid")
                                        Dim extprojectcontrolname As String = .Rows(0)("extprojectcontrolname").ToString
                                        Dim extprojectcontrolpersonid = .Rows(0)("extprojectcontrolpersonid")
                                        Dim extprojectcontrolpersonname As String = .Rows(0)("extprojectcontrolpersonname").ToString

                                        Dim extconstructionmanagerid = .Rows(0)("extconstructionmanagerid")
                                        Dim extconstructionmanagername As String = .Rows(0)("extconstructionmanagername").ToString
                                        Dim extconstructionmanagerpersonid = .Rows(0)("extconstructionmanagerpersonid")
                                        Dim extconstructionmanagerpersonname As String = .Rows(0)("extconstructionmanagerpersonname").ToString

                                        ' Bold, non-clickable heading above the role submenus.
                                        Me.AddEMailLabel("Hauptkontakte")
                                        ' A role submenu is created only if the company ID or the
                                        ' main-person ID is present, so Not(A And B) means "at
                                        ' least one not null". Extra client roles such as planner
                                        ' or purchaser appear only inside this submenu; if both
                                        ' client IDs are null they are not offered even when their
                                        ' own IDs are set.
                                        If Not (IsDBNull(clientid) And IsDBNull(clientpersonid)) Then
                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Auftraggeber")
                                            If Not IsDBNull(clientid) Then
                                                ' The ":n" suffix only makes the menu key distinct;
                                                ' ExecuteCommand cuts it off, so "mail_object:1" and
                                                ' "mail_object:10" run the same action with
                                                ' different tag data.
                                                Me.AddEMailCommand("mail_object:1", "Unternehmen: " & clientname, clientid.ToString & "|contact|" & clientname, subcmd)
                                            End If
                                            ' Separators are added even when a neighbouring entry
                                            ' was skipped, so a submenu can hold adjacent
                                            ' separators.
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(clientpersonid) Then
                                                Me.AddEMailCommand("mail_object:2", "Hauptansprechpartner: " & clientpersonname, clientpersonid.ToString & "|contact|" & clientpersonname, subcmd)
                                            End If
                                            If Not IsDBNull(purchaserid) Then
                                                Me.AddEMailCommand("mail_object:2", "Einkäufer: " & purchasername, purchaserid.ToString & "|contact|" & purchasername, subcmd)
                                            End If
                                            If Not IsDBNull(plannerid) Then
                                                Me.AddEMailCommand("mail_object:3", "Planer: " & plannername, plannerid.ToString & "|contact|" & plannername, subcmd)
                                            End If
                                            If Not IsDBNull(constructionmanagerid) Then
                                                Me.AddEMailCommand("mail_object:4", "Bauleiter: " & constructionmanagername, constructionmanagerid.ToString & "|contact|" & constructionmanagername, subcmd)
                                            End If
                                            If Not IsDBNull(claimmanagerid) Then
                                                Me.AddEMailCommand("mail_object:5", "Claim-Manager: " & claimmanagername, claimmanagerid.ToString & "|contact|" & claimmanagername, subcmd)
                                            End If
                                            If Not IsDBNull(itwoid) Then
                                                Me.AddEMailCommand("mail_object:6", "iTwo-Ansprechpartner: " & itwoname, itwoid.ToString & "|contact|" & itwoname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(clientid) Then
                                                ' "mail_object_person" with the company's ID and
                                                ' name asks for the company's further persons rather
                                                ' than the company itself.
                                                Me.AddEMailCommand("mail_object_person:7", "Weitere Ansprechpartner", clientid.ToString & "|contact|" & clientname, subcmd)
                                            End If
                                        End If
                                        ' Same pattern as the client group, with suffixes 10 to 12
                                        ' and no extra role entries.
                                        If Not (IsDBNull(locationid) And IsDBNull(locationpersonid)) Then
                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Einsatzort")
                                            If Not IsDBNull(locationid) Then
                                                Me.AddEMailCommand("mail_object:10", "Unternehmen: " & locationname, locationid.ToString & "|contact|" & locationname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(locationpersonid) Then
                                                Me.AddEMailCommand("mail_object:11", "Hauptansprechpartner: " & locationpersonname, locationpersonid.ToString & "|contact|" & locationpersonname, subcmd)
                                            End If

                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(locationid) Then
                                                Me.AddEMailCommand("mail_object_person:12", "Weitere Ansprechpartner", locationid.ToString & "|contact|" & locationname, subcmd)
                                            End If
                                        End If
                                        ' Same pattern for the invoicing office, suffixes 100 to
                                        ' 102.
                                        If Not (IsDBNull(officeid) And IsDBNull(officepersonid)) Then

                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Rechnungsstelle")
                                            If Not IsDBNull(officeid) Then
                                                Me.AddEMailCommand("mail_object:100", "Unternehmen: " & officename, officeid.ToString & "|contact|" & officename, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(officepersonid) Then
                                                Me.AddEMailCommand("mail_object:101", "Hauptansprechpartner: " & officepersonname, officepersonid.ToString & "|contact|" & officepersonname, subcmd)
                                            End If

                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(officeid) Then
                                                Me.AddEMailCommand("mail_object_person:102", "Weitere Ansprechpartner", officeid.ToString & "|contact|" & officename, subcmd)
                                            End If
                                        End If
                                        ' Same pattern for the vendor, suffixes 200 to 202; here
                                        ' the first two tags carry the display prefix in their
                                        ' name part.
                                        If Not (IsDBNull(vendorid) And IsDBNull(vendorpersonid)) Then

                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Lieferant")
                                            If Not IsDBNull(vendorid) Then
                                                Me.AddEMailCommand("mail_object:200", "Unternehmen: " & vendorname, vendorid.ToString & "|contact|Unternehmen: " & vendorname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(vendorpersonid) Then
                                                Me.AddEMailCommand("mail_object:201", "Hauptansprechpartner: " & vendorpersonname, vendorpersonid.ToString & "|contact|Hauptansprechpartner: " & vendorpersonname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(vendorid) Then
                                                Me.AddEMailCommand("mail_object_person:202", "Weitere Ansprechpartner", vendorid.ToString & "|contact|" & vendorname, subcmd)
                                            End If
                                        End If
                                        ' External planner group, suffixes in the 300 range. A
                                        ' space after the colon makes no difference because
                                        ' ExecuteCommand drops everything from the colon on.
                                        If Not (IsDBNull(extplannerid) And IsDBNull(extplannerpersonid)) Then

                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Externe Fachplanung")
                                            If Not IsDBNull(extplannerid) Then
                                                Me.AddEMailCommand("mail_object: 300", "Unternehmen: " & extplannername, extplannerid.ToString & "|contact|Unternehmen: " & extplannername, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extplannerpersonid) Then
                                                Me.AddEMailCommand("mail_object:301", "Hauptansprechpartner: " & extplannerpersonname, extplannerpersonid.ToString & "|contact|Hauptansprechpartner: " & extplannerpersonname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extplannerid) Then
                                                Me.AddEMailCommand("mail_object_person:302", "Weitere Ansprechpartner", extplannerid.ToString & "|contact|" & extplannername, subcmd)
                                            End If
                                        End If
                                        ' External general planner group, suffixes 400 to 402.
                                        If Not (IsDBNull(extgeneralplannerid) And IsDBNull(extgeneralplannerpersonid)) Then
                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Externer Generalplaner")
                                            If Not IsDBNull(extgeneralplannerid) Then
                                                Me.AddEMailCommand("mail_object:400", "Unternehmen: " & extgeneralplannername, extgeneralplannerid.ToString & "|contact|Unternehmen: " & extgeneralplannername, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extgeneralplannerpersonid) Then
                                                Me.AddEMailCommand("mail_object:401", "Hauptansprechpartner: " & extgeneralplannerpersonname, extgeneralplannerpersonid.ToString & "|contact|Hauptansprechpartner: " & extgeneralplannerpersonname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extgeneralplannerid) Then
                                                Me.AddEMailCommand("mail_object_person:402", "Weitere Ansprechpartner", extgeneralplannerid.ToString & "|contact|" & extgeneralplannername, subcmd)
                                            End If
                                        End If
                                        ' External project control group, suffixes 500 to 502.
                                        If Not (IsDBNull(extprojectcontrolid) And IsDBNull(extprojectcontrolpersonid)) Then
                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Externer Projektsteuerer")
                                            If Not IsDBNull(extprojectcontrolid) Then
                                                Me.AddEMailCommand("mail_object:500", "Unternehmen: " & extprojectcontrolname, extprojectcontrolid.ToString & "|contact|Unternehmen: " & extprojectcontrolname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extprojectcontrolpersonid) Then
                                                Me.AddEMailCommand("mail_object:501", "Hauptansprechpartner: " & extprojectcontrolpersonname, extprojectcontrolpersonid.ToString & "|contact|Hauptansprechpartner: " & extprojectcontrolpersonname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extprojectcontrolid) Then
                                                Me.AddEMailCommand("mail_object_person:502", "Weitere Ansprechpartner", extprojectcontrolid.ToString & "|contact|" & extprojectcontrolname, subcmd)
                                            End If
                                        End If
                                        ' External construction manager group, suffixes 600 to
                                        ' 602.
                                        If Not (IsDBNull(extconstructionmanagerid) And IsDBNull(extconstructionmanagerpersonid)) Then
                                            Dim subcmd As Janus.Windows.UI.CommandBars.UICommand = Me.AddEMailSub("Externer Bauleiter")
                                            If Not IsDBNull(extconstructionmanagerid) Then
                                                Me.AddEMailCommand("mail_object:600", "Unternehmen: " & extconstructionmanagername, extconstructionmanagerid.ToString & "|contact|Unternehmen: " & extconstructionmanagername, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extconstructionmanagerpersonid) Then
                                                Me.AddEMailCommand("mail_object:601", "Hauptansprechpartner: " & extconstructionmanagerpersonname, extconstructionmanagerpersonid.ToString & "|contact|Hauptansprechpartner: " & extconstructionmanagerpersonname, subcmd)
                                            End If
                                            Me.AddEMailSeparator(subcmd)
                                            If Not IsDBNull(extconstructionmanagerid) Then
                                                Me.AddEMailCommand("mail_object_person:602", "Weitere Ansprechpartner", extconstructionmanagerid.ToString & "|contact|" & extconstructionmanagername, subcmd)
                                            End If
                                        End If

                                    End With

                                End If
                            End Using

                    End Select
                    ' A blank label acts as a spacer before the "Personal" heading. This block is
                    ' added for any parent type once the ID is positive, not only for jobs.
                    AddEMailLabel(" ")
                    AddEMailLabel("Personal")
                    ' Empty tag data: ActivityMemberSelect receives the parent type, ID and name
                    ' as separate arguments.
                    AddEMailCommand("mail_job", "Personen aus Auftrag", "")
                    AddEMailSeparator()

                End If

                ' These entries appear in every EMail menu, with or without a parent.
                AddEMailCommand("mail_other", "E-Mail-Empfängerauswahl", "")
                AddEMailCommand("mail_manual", "Manuell eingegebene E-Mail Adresse", "")

                AddEMailSeparator()

                ' Opens the organize dialog for the items already in the list.
                AddEMailCommand("organize", "Ausgewählte Elemente verwalten", "")

                ' Shown at the same position as the standard menu.
                Me.ctxSelectEMails.Show(Me.cmdSelect.PointToScreen(New Point(0, Me.cmdSelect.Height + 2)))
            ElseIf m_selectormode = ActivityMemberSelector.SelectorModes.SMS Then
                ' SMS variant of the menu: flat labels instead of submenus, only client, location
                ' and office groups, and entries showing bare names.
                Me.ctxSelectEMails.Commands.Clear()

                If Me.m_parentobjectid > 0 Then
                    ' Eigener Eintrag für angezeigte Person
                    Select Case Me.m_parentobjecttype
                        Case "contact", "applicant", "staff", "user"
                            Dim tagdata As String = CStr(Me.m_parentobjectid) & "|" & Me.m_parentobjecttype & "|" & Me.m_parentobjectname
                            AddEMailCommand("mail_object", Me.m_parentobjectname, tagdata)
                            If Me.m_parentobjecttype = "contact" Then
                                AddEMailCommand("mail_object_person", "Ansprechpartner von " & m_parentobjectname, tagdata)
                            End If
                        Case "job"

                            ' Same lookup as in the EMail branch; again only the first row is
                            ' used.
                            Using s As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("dbo.v4_xsel_job_contacts " & Me.m_parentobjectid.ToString, Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Standard, False, "", False, False)
                                If s.Dataset.Tables(0).Rows.Count > 0 Then
                                    With s.Dataset.Tables(0)
                                        Dim clientid = .Rows(0)("clientid")
                                        Dim clientname As String = .Rows(0)("clientname").ToString
                                        Dim clientpersonid = .Rows(0)("clientpersonid")
                                        Dim clientpersonname As String = .Rows(0)("clientpersonname").ToString
                                        Dim locationid = .Rows(0)("locationid")
                                        Dim locationname As String = .Rows(0)("locationname").ToString
                                        Dim locationpersonid = .Rows(0)("locationpersonid")
                                        Dim locationpersonname As String = .Rows(0)("locationpersonname").ToString
                                        Dim officeid = .Rows(0)("officeid")
                                        Dim officename As String = .Rows(0)("officename").ToString
                                        Dim officepersonid = .Rows(0)("officepersonid")
                                        Dim officepersonname As String = .Rows(0)("officepersonname").ToString

                                        ' Group heading and entries are added only if the company
                                        ' or main person exists; the suffixes match the EMail
                                        ' menu, so both menus send the same keys for these groups.
                                        If Not (IsDBNull(clientid) And IsDBNull(clientpersonid)) Then
                                            AddEMailLabel("Auftraggeber")
                                            If Not IsDBNull(clientid) Then
                                                Me.AddEMailCommand("mail_object:1", clientname, clientid.ToString & "|contact|" & clientname)
                                            End If
                                            If Not IsDBNull(clientpersonid) Then
                                                Me.AddEMailCommand("mail_object:2", clientpersonname, clientpersonid.ToString & "|contact|" & clientpersonname)
                                            End If
                                            If Not IsDBNull(clientid) Then
                                                Me.AddEMailCommand("mail_object_person:3", "Weitere Ansprechpartner von " & clientname, clientid.ToString & "|contact|" & clientname)
                                            End If
                                        End If
                                        If Not (IsDBNull(locationid) And IsDBNull(locationpersonid)) Then
                                            AddEMailLabel("Einsatzort")
                                            If Not IsDBNull(locationid) Then
                                                Me.AddEMailCommand("mail_object:10", locationname, locationid.ToString & "|contact|" & locationname)
                                            End If
                                            If Not IsDBNull(locationpersonid) Then
                                                Me.AddEMailCommand("mail_object:11", locationpersonname, locationpersonid.ToString & "|contact|" & locationpersonname)
                                            End If
                                            If Not IsDBNull(locationid) Then
                                                Me.AddEMailCommand("mail_object_person:12", "Weitere Ansprechpartner von " & locationname, locationid.ToString & "|contact|" & locationname)
                                            End If
                                        End If
                                        If Not (IsDBNull(officeid) And IsDBNull(officepersonid)) Then
                                            AddEMailLabel("Rechnungsstelle")
                                            If Not IsDBNull(officeid) Then
                                                Me.AddEMailCommand("mail_object:100", officename, officeid.ToString & "|contact|" & officename)
                                            End If
                                            If Not IsDBNull(officepersonid) Then
                                                Me.AddEMailCommand("mail_object:101", officepersonname, officepersonid.ToString & "|contact|" & officepersonname)
                                            End If
                                            If Not IsDBNull(officeid) Then
                                                Me.AddEMailCommand("mail_object_person:102", "Weitere Ansprechpartner von " & officename, officeid.ToString & "|contact|" & officename)
                                            End If
                                        End If
                                    End With
                                End If
                            End Using

                    End Select
                    ' Unlike the EMail menu, no blank spacer label comes before this heading.
                    AddEMailLabel("Personal")
                    AddEMailCommand("mail_job", "Personen aus Auftrag", "")
                    AddEMailSeparator()

                End If

                ' Same command keys as the EMail menu but with SMS texts; the difference reaches
                ' ActivityMemberSelect only through the selector mode.
                AddEMailCommand("mail_other", "SMS-Empfängerauswahl", "")
                AddEMailCommand("mail_manual", "Manuell eingegebene SMS-Nummer", "")

                AddEMailSeparator()

                AddEMailCommand("organize", "Ausgewählte Elemente verwalten", "")

                Me.ctxSelectEMails.Show(Me.cmdSelect.PointToScreen(New Point(0, Me.cmdSelect.Height + 2)))
            ElseIf m_selectormode = ActivityMemberSelector.SelectorModes.Phone Then
                Throw New NotImplementedException("Der SelectorMode 'Phone' ist nicht implementiert")
            Else
                Throw New NotImplementedException("Dieser SelectorMode ist nicht implementiert")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds a clickable entry whose Tag carries the tag data that the click handler forwards.
    ''' Without a parent command it goes on the top level of ctxSelectEMails.
    ''' </summary>
    Protected Sub AddEMailCommand(ByVal key As String, ByVal text As String, ByVal tagdata As String, Optional ByVal parentcmd As Janus.Windows.UI.CommandBars.UICommand = Nothing)
        Dim i As New Janus.Windows.UI.CommandBars.UICommand(key, text)
        i.Tag = tagdata
        If parentcmd IsNot Nothing Then
            parentcmd.Commands.Add(i)
        Else
            Me.ctxSelectEMails.Commands.Add(i)
        End If

    End Sub
    ''' <summary>
    ''' Each separator gets a random 8-character key suffix because a single menu receives many
    ''' separators.
    ''' </summary>
    Protected Sub AddEMailSeparator(Optional ByVal parentcmd As Janus.Windows.UI.CommandBars.UICommand = Nothing)
        Dim i As New Janus.Windows.UI.CommandBars.UICommand("sep" & StringHelper.GetRandomString(8))
        i.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        If parentcmd IsNot Nothing Then
            parentcmd.Commands.Add(i)
        Else
            Me.ctxSelectEMails.Commands.Add(i)
        End If

    End Sub
    ''' <summary>
    ''' Labels always go on the top level and are bold so they read as headings; there is no submenu
    ''' overload.
    ''' </summary>
    Protected Sub AddEMailLabel(ByVal text As String)
        Dim i As New Janus.Windows.UI.CommandBars.UICommand("lbl" & StringHelper.GetRandomString(8), text)
        i.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        i.StateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.ctxSelectEMails.Commands.Add(i)
    End Sub
    ''' <summary>
    ''' Adds a top-level menu item and returns it, so callers can pass it as parentcmd to fill a
    ''' submenu.
    ''' </summary>
    Protected Function AddEMailSub(ByVal text As String) As Janus.Windows.UI.CommandBars.UICommand
        Dim i As New Janus.Windows.UI.CommandBars.UICommand("sub" & StringHelper.GetRandomString(8), text)
        i.CommandType = Janus.Windows.UI.CommandBars.CommandType.MenuItem
        Me.ctxSelectEMails.Commands.Add(i)
        Return i
    End Function

    ''' <summary>
    ''' Central dispatcher for menu clicks and single-select mode. The key is cut at the first
    ''' colon, then trimmed and lower-cased: "mail_object:101" becomes "mail_object". Keys that are
    ''' not handled here go to ActivityMemberSelect.
    ''' </summary>
    Protected Sub ExecuteCommand(ByVal cmd As String, ByVal tagdata As String)
        If cmd.Contains(":") Then cmd = cmd.Substring(0, cmd.IndexOf(":"))
        Select Case cmd.ToLower.Trim
            Case "mail_manual"
                RaiseEvent ObjectExternalMailSelect()
            Case "organize"
                ' Avoids opening an empty dialog; an info message is shown instead.
                If Me.lstMembers.Items.Count = 0 Then
                    MessageBox.ShowInfo("Es sind keine Elemente in diesem Feld vorhanden.", "Information", Nothing)
                Else
                    ' Copies each list item's key, text and image key into the dialog grid, shows
                    ' it modally with the parent form as owner, and reads the dialog's Action
                    ' after it closes.
                    Dim w As New WinActivityMemberSelector
                    For Each li As ListViewItem In Me.lstMembers.Items
                        w.gridMembers.AddItem(New Object() {li.Tag, li.Text, li.ImageKey})
                    Next
                    w.ShowDialog(Me.ParentForm)

                    Select Case w.Action
                        Case "memberopen"
                            ' Raises one event per selected grid row, reading the value from the
                            ' "key" cell.
                            For Each gr As Janus.Windows.GridEX.GridEXRow In w.gridMembers.GetSelectedRecords
                                RaiseEvent ObjectOpen(Conv.ToStringT(gr.Cells("key").Value, ""))
                            Next
                        Case "memberdelete"
                            For Each gr As Janus.Windows.GridEX.GridEXRow In w.gridMembers.GetSelectedRecords
                                RaiseEvent MemberDelete(Conv.ToStringT(gr.Cells("key").Value, ""))
                            Next
                    End Select


                End If
            ' Every other key, including entries of ctxSelectMembers and SingleSelectType, is
            ' resolved by ActivityMemberSelect with the full selector state.
            Case Else
                ' The wait cursor is set only when the parent form is of this window type; other
                ' hosts get no cursor change.
                If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is CERPWindowOffice2016Base Then CType(Me.ParentForm, CERPWindowOffice2016Base).CursorSet(Cursors.WaitCursor)
                ' The (possibly suffix-stripped) key and the raw tag data are passed together with
                ' mode, parent fields and the multi-selection flag; the returned rows drive the
                ' events below.
                Dim ls As List(Of DataRow) = CERPApplication.Instance.ActivityMemberSelect(cmd, tagdata, Me.m_selectormode, Me.m_parentobjecttype, Me.m_parentobjectid, Me.m_parentobjectname, m_mode, Me.AllowMultipleObjectSelection, False)
                If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is CERPWindowOffice2016Base Then CType(Me.ParentForm, CERPWindowOffice2016Base).CursorRestore()

                ' A Nothing or empty result raises no event, which covers a cancelled selection.
                If ls IsNot Nothing AndAlso ls.Count > 0 Then
                    For Each r As DataRow In ls
                        Dim address As String = ""
                        ' "address" is optional in the result table; without it the event carries
                        ' an empty address.
                        If r.Table.Columns.Contains("address") Then address = r("address").ToString

                        ' Lower-cased, so the types in the result rows are matched in any case.
                        Dim ot As String = Conv.ToString(r("objecttype"), "").ToLower

                        Select Case ot
                            ' Both loan types are reported to the host as "article".
                            Case "loan", "loan_pg"
                                ot = "article"
                        End Select

                        ' "objectid" must convert to Integer and "fullname" must be present in
                        ' every row, or the conversion fails for that row.
                        RaiseEvent ObjectSelected(CInt(r("objectid")), ot, r("fullname").ToString, address)
                    Next
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Opens only the first selected item. It works in read-only mode as well, since opening
    ''' changes nothing.
    ''' </summary>
    Private Sub lstMembers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMembers.DoubleClick
        If Me.lstMembers.SelectedItems.Count > 0 Then
            Dim li As ListViewItem = Me.lstMembers.SelectedItems(0)
            Dim key As String = li.Tag.ToString
            RaiseEvent ObjectOpen(key)
        End If
    End Sub

    ''' <summary>
    ''' Delete removes only the first selected item and is ignored when the control is read-only.
    ''' </summary>
    Private Sub lstMembers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstMembers.KeyDown
        If e.KeyCode = Keys.Delete AndAlso Me.lstMembers.SelectedItems.Count > 0 AndAlso m_isreadonly = False Then
            Dim li As ListViewItem = Me.lstMembers.SelectedItems(0)
            Dim key As String = li.Tag.ToString
            RaiseEvent MemberDelete(key)

        End If
    End Sub
#End Region

End Class

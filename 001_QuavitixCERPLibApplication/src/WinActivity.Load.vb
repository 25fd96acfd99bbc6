' Sets up a window for viewing and editing one activity, held in m_activity through the Activity
' property. OnLoadInternal configures the text-field grid and the ribbon, then calls the
' overridable OnCustomLoad hook, which fills the editors from the activity, locks them according
' to the edit mode and refreshes the share state. It then writes the creator status line and
' rebuilds the parent-relation and notify menus from the activity's data. The loaded and
' change-detection flags are raised only as the very last steps, after every control has been
' filled.
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibSystem
Imports System.Data.SqlClient
Imports TwainDotNet
Imports TwainDotNet.Common


Partial Public Class WinActivity
    Inherits CERPWindowOffice2016ExRibbonPanel

    Public WithEvents rtgStartActions As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgStartInsert As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgStartFlags As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents PanelTextfields As Janus.Windows.UI.Dock.UIPanel
    Public WithEvents txtText As Quavitix.CERP.LibControls.CERPRichText
    Public WithEvents rtgCmdStartOrganizeArchive As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager

#Region "Declarations"
    ''' <summary>
    ''' Stays False until the end of OnLoadInternal, so anything reading it during load sees False
    ''' while OnCustomLoad and the menu builders fill the controls.
    ''' </summary>
    Protected m_changedetectionenabled As Boolean = False
    ''' <summary>
    ''' Set to True together with change detection as the last step of OnLoadInternal.
    ''' </summary>
    Protected m_isloaded As Boolean = False
    Protected m_isshown As Boolean = False
    Public Overridable Property AdjustSizeOnShown As Boolean = False
    Public Property AutoShowTextFieldPanel As Boolean = False

#End Region

    ''' <summary>
    ''' OnLoadInternal and the Update methods dereference m_activity without a null check, so this
    ''' must be assigned before the window loads.
    ''' </summary>
    Public Property Activity() As Activity
        Get
            Return m_activity
        End Get
        Set(ByVal value As Activity)
            m_activity = value
        End Set
    End Property

    Public Sub New()
        ' Assigned before InitializeComponent so the scale mode is already in place when the
        ' designer code lays out the controls.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Builds a rectangle inset by the padding from the client size. For example, a 200x40 client
    ''' area with 5 on every side gives left 5, top 5, right 195 and bottom 35. EM_SETRECT then uses
    ''' that rectangle as the edit control's formatting rectangle. If the paddings add up to more
    ''' than the client size, the width or height goes negative and Right ends up left of Left.
    ''' </summary>
    Public Sub SetPadding(ByVal textBox As TextBox, ByVal padding As Padding)
        Dim rect As New Rectangle(padding.Left, padding.Top, _
           textBox.ClientSize.Width - padding.Left - padding.Right, _
           textBox.ClientSize.Height - padding.Top - padding.Bottom)
        Dim rc As New NativeStructs.RECT()
        rc.Left = rect.Left
        rc.Bottom = rect.Bottom
        rc.Right = rect.Right
        rc.Top = rect.Top
        SendMessageRefRect(textBox.Handle, EM_SETRECT, 0, rc)

    End Sub

    ''' <summary>
    ''' setzt das Appearance der Ribbons
    ''' </summary>
    ''' <param name="bDontStyle"></param>
    ''' <remarks></remarks>
    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        ' The base appearance is applied first, then the CERP appearance is applied to this
        ' window's command manager.
        MyBase.OnSetAppearance(bDontStyle)
        CERPAppearance.Set(CommandManager)
    End Sub

    ''' <summary>
    ''' wird benötigt um die Größe des gesamtcontrols (activityexplorer richtig darzustellen
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        Me.CustomFadeInEnabled = True
        ' The text-field panel starts closed whenever the window loads.
        Me.PanelTextfields.Closed = True

        ' The grid is unbound and grouped by the category column. The empty group prefix makes
        ' group rows show only the category value, and column headers and filtering are switched
        ' off.
        With Me.gridTextfields
            .BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            Dim mColumn As Janus.Windows.GridEX.GridEXColumn
            mColumn = .AddColumn("category", My.Resources.GlobalStrings.category, 100)
            mColumn.DefaultGroupPrefix = ""
            .AddColumn("field", My.Resources.GlobalStrings.field, 100)
            .RootTable.Groups.Add(mColumn)
            .ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.False
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
        End With

        Me.Ribbon.TabStripHeight = 30
        ' Reads the ribbon height after the tab strip height has changed, so the panel is the
        ' ribbon plus 4 pixels.
        Me.PanelRibbon.Height = Me.Ribbon.Height + 4

        Me.rtgCmdStartActionsSaveCloseConfirmation.Visible = False

        ' The confirmations command is visible only when the activity reports that confirmations
        ' can be used.
        Me.rtgCmdStartConfirmations.Visible = m_activity.CanUseConfirmations

        Me.Ribbon.BackstageMenu.BackColor = CERPApplication.Instance.Customization.AccentColor

        Me.Icon = CERPApplication.Instance.Customization.MainIcon

        CERPApplication.Instance.SetRibbonTabStyle(Me.Ribbon)

        ' The same text is reused as the ribbon's document name below, so it must be set first.
        Me.Text = My.Resources.GlobalStrings.activity & " - " & Me.m_activity.ActivityTypeName

        Me.Ribbon.ApplicationName = CERPApplication.Instance.ApplicationShortName
        Me.Ribbon.DocumentName = Me.Text

        Me.Ribbon.Tabs(0).Text = Me.m_activity.ActivityTypeName

        ' Overridable hook that fills the editors; it runs after the ribbon setup and before the
        ' status and menus are built.
        OnCustomLoad()

        ' Hinweis wann Li gemacht  /erhalten
        Dim row As DataRow = CERPApplication.Instance.GetUserData(Me.m_activity.User_Created)

        ' Falls back to the raw creator id when no user row is found; otherwise the full user name
        ' is shown.
        Dim user As String = Me.m_activity.User_Created
        If Not row Is Nothing Then
            user = row.Item("username_full").ToString()
        End If

        ' Flag values from Received through Receiving, inclusive, get the "received on" text
        ' without a user name. Every other value names the creator.
        Select Case Me.m_activity.Flag_Sent
            Case Activity.FlagSent.Received To Activity.FlagSent.Receiving
                Me.StatusCreated.Text = LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.received_on_p1_at_p1_o_clock, Format(Me.m_activity.Date_Created, "d"), Format(Me.m_activity.Date_Created, "t"))
            Case Else
                Me.StatusCreated.Text = LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.created_by_on_at_parameter, user, Format(Me.m_activity.Date_Created, "d"), Format(Me.m_activity.Date_Created, "t"))
        End Select


        Me.StatusCreated.Visible = True

        Me.gridTextfields.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoDataToList) = My.Resources.GlobalStrings.no_text_blocks_available

        UpdateParent()
        UpdateNotify()

        ' Caches the three save icons in fields.
        m_ico_save = My.Resources.ico_save
        m_ico_save_tick = My.Resources.ico_save_tick
        m_ico_save_revert = My.Resources.ico_save_revert

        m_changedetectionenabled = True
        m_isloaded = True
    End Sub

#Region "Ribbon Stuff"

    ''' <summary>
    ''' Rebuilds the relation menu from scratch. A DBNull parent shows a "none assigned" label, a
    ''' missing parent row shows a "no access" label, and otherwise a button shows the parent's type
    ''' image, type name and subject. The separator and the select-parent button are always added at
    ''' the end.
    ''' </summary>
    Protected Overridable Sub UpdateParent()
        Me.rtgCmdStartRelations.Commands.Clear()

        If IsDBNull(Me.m_activity.ParentID) Then
            Me.rtgCmdStartRelations.Commands.Add(New Janus.Windows.Ribbon.LabelCommand("lbl01", "- " & My.Resources.GlobalStrings.there_are_no_superordinate_activities_assigned & " -"))
        Else
            Dim parentdata As DataRow
            parentdata = Me.m_activity.ParentActivityRow
            If parentdata Is Nothing Then
                Me.rtgCmdStartRelations.Commands.Add(New Janus.Windows.Ribbon.LabelCommand("lbl01", "- " & My.Resources.GlobalStrings.you_do_not_have_access_to_the_parent_activity & " -"))
            Else
                ' The parent's activitytype column is converted to Integer and taken as an
                ' ActivityTypes value, which selects the image and type name.
                Dim atype As Activity.ActivityTypes = CInt(parentdata("activitytype"))

                Dim it As New Janus.Windows.Ribbon.ButtonCommand
                it.Key = "startassignrelationparent"
                it.Image = ActivitiesHelper.GetActivityImage16(atype)
                it.Text = ActivitiesHelper.GetActivityTypeName(atype) & ":  " & Conv.ToString(parentdata("subject"))
                Me.rtgCmdStartRelations.Commands.Add(it)
            End If
        End If

        Me.rtgCmdStartRelations.Commands.Add(New Janus.Windows.Ribbon.SeparatorCommand("sep01"))
        Me.rtgCmdStartRelations.Commands.Add(New Janus.Windows.Ribbon.ButtonCommand("startassignparent", My.Resources.GlobalStrings.select_superordinate_activity))

    End Sub

    Protected Sub UpdateNotify()

        ' Only commands whose key starts with "notify_user:" are removed. They are collected first
        ' because removing items while a For Each runs over the same collection breaks the
        ' enumeration.
        Dim removecmd As New List(Of Janus.Windows.Ribbon.CommandBase)
        For Each it As Janus.Windows.Ribbon.CommandBase In Me.rtgCmdStartOrganizeNotify.Commands
            If it.Key.StartsWith("notify_user:") Then removecmd.Add(it)
        Next
        For Each it As Janus.Windows.Ribbon.CommandBase In removecmd
            Me.rtgCmdStartOrganizeNotify.Commands.Remove(it)
        Next

        ' Labels and check states are reset so that they reflect only the current activity values.
        Me.rtgLblStartOrganizeNotifyUsers.Visible = False
        Me.rtgLblStartOrganizeNotifyDivider.Visible = False
        Me.rtgCmdStartOrganizeNotifyClerks.Checked = False
        Me.rtgCmdStartOrganizeNotify.Checked = False

        Dim setstate As Boolean = False
        Dim setsubstate As Boolean = False

        If Me.m_activity.NotifyClerks Then
            Me.rtgCmdStartOrganizeNotifyClerks.Checked = True
            setstate = True
        End If

        ' NotifyUsers is split on semicolons, and blank pieces are skipped. For example, "u1; ;u2"
        ' gives two buttons. Each key uses the untrimmed piece, while the lookup uses the trimmed
        ' name.
        Dim ausers() As String = Me.m_activity.NotifyUsers.Split(";"c)
        For Each user As String In ausers
            If user.Trim.Length > 0 Then
                setstate = True
                setsubstate = True
                Dim username As String = user.Trim

                Dim urow As DataRow = CERPApplication.Instance.GetUserData(username)
                If Not urow Is Nothing Then
                    ' Shows the readable full name when a user row exists; otherwise the trimmed
                    ' id is shown.
                    username = Conv.ToString(urow("username_full_readable"), "")
                End If

                Dim it As New Janus.Windows.Ribbon.ButtonCommand("notify_user:" & user, username)
                it.Checked = True
                Me.rtgCmdStartOrganizeNotify.Commands.Add(it)
            End If
        Next

        ' The notify command is checked if clerks or any user are notified. The user labels appear
        ' only when at least one user was added.
        If setstate = True Then Me.rtgCmdStartOrganizeNotify.Checked = True
        If setsubstate = True Then
            Me.rtgLblStartOrganizeNotifyUsers.Visible = True
            Me.rtgLblStartOrganizeNotifyDivider.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Makes the owner, subject, text and date editors read-only.
    ''' </summary>
    Protected Overridable Sub LockActivity()
        lstOwner.IsReadOnly = True
        txtSubject.ReadOnly = True
        txtText.RichTextBox.ReadOnly = True
        cmbDate.ReadOnly = True
    End Sub

#End Region

    Protected Overridable Sub OnCustomLoad()
        Me.lstOwner.Mode = ActivityMemberSelector.ActivityMemberSelectorModes.SingleSelect
        Me.lstOwner.SingleSelectType = "user"


        Me.UpdateOwner()

        Me.txtSubject.Text = Me.m_activity.Subject.ToString()
        Me.txtText.Text = Me.m_activity.Text.ToString()
        Me.cmbDate.BindableValue = Me.m_activity.Date_Start

        Me.chkFlagClosed.Checked = Me.m_activity.Flag_Closed
        Me.chkFlagFollowup.Checked = Me.m_activity.Flag_Followup


        ' Locks the editors when the mode is OnlyOwner and the current user is not the owner, or
        ' when the mode is Complete.
        If Me.m_activity.LockEditMode = Activity.LockEditModes.OnlyOwner AndAlso Not Me.m_activity.CurrentUserIsOwner Then
            Me.LockActivity()
        ElseIf Me.m_activity.LockEditMode = Activity.LockEditModes.Complete Then
            Me.LockActivity()
        End If
        Me.UpdateShareState() 'Flag_Share_Staff
        Me.UpdatePoll()
        Me.UpdateConfirmations()
    End Sub

    Protected Sub UpdateShareState()

        ' Uses the non-short-circuit And, so both properties are read. The share-group visibility
        ' is changed only in the Else branch.
        If Me.m_activity.PublishingCanShare And Me.m_activity.PublishingEnabled Then 'erst anzeigen wenn mailing aktiv ist

            Me.rtgCmdStartShareDispoCloud.Visible = True
            ' The command is checked when sharing with any of customers, staff, applicants or
            ' vendors is set.
            If Me.m_activity.Flag_Share_Customers Or Me.m_activity.Flag_Share_Staff Or Me.m_activity.Flag_Share_Applicants Or Me.m_activity.Flag_Share_Vendors Then
                Me.rtgCmdStartShareDispoCloud.Checked = True
            Else
                Me.rtgCmdStartShareDispoCloud.Checked = False
            End If
        Else
            Me.rtgStartShare.Visible = False
            Me.rtgCmdStartShareDispoCloud.Visible = False
        End If

    End Sub
End Class

''' <summary>
''' Turns a tab control into a step-by-step wizard with hidden tabs, where page 0 is an optional
''' start page and up to four buttons do Back, Next/Finish, Cancel and Help. A click reads the
''' button's Tag and passes it to ExecuteCommand. ExecuteCommand calls the overridable hooks in a
''' fixed order (OnBeforePage*, OnPageChanging, the tab selection, OnPageChanged, or OnFinish on the
''' last page) and, in BackStack mode, records visited pages on a stack. A timer tick recomputes
''' which buttons are enabled and stores the result in m_canback/m_cannext, which PageBack and
''' PageNext then check. RefreshNavStyle and RefreshPageDisplay end by calling OnResize, so button
''' layout always follows the style and debug state.
''' </summary>
Public Class CERPWizard
    Inherits CERPDialog

#Region "Events"

    ''' <summary>
    ''' Raised from OnShowHelp with the page that was current when Help was chosen; an override of
    ''' OnShowHelp that does not call the base suppresses it.
    ''' </summary>
    Public Event ShowHelp(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage)

#End Region

#Region "Member Fields"
    Protected m_wizardname As String = "cerpwizard"
    Protected m_regkey As String = "Wizards"
    Protected m_CurrentPage As Janus.Windows.UI.Tab.UITabPage = Nothing
    
    ' Navigation styles
    Protected m_WizardNavStyle As WizardNavStyles = WizardNavStyles.BackNextCancel

    ' Text for the buttons : --- <<Back --- & Next>>
    Protected m_buttontextback As String = "<< &Zurück"
    ''' <summary>
    ''' Overwritten on every timer tick with either the Next or the Finish caption, depending on
    ''' whether the current page is the last one.
    ''' </summary>
    Protected m_buttontextnext As String = "&Weiter >>"

    ' Should the wizard update the title during Next and Back key events ?
    Protected m_wizardtitleupdate As Boolean = False
    ' The original Text Title of the dialog form
    Protected m_wizardtitle As String
    ' Show the current page number and in addition a debug information
    Protected m_debug As Boolean = False
    ' Page Stack of visited pages in the wizard
    Protected m_pagestack As New Stack(Of Janus.Windows.UI.Tab.UITabPage)
    ' Should the wizard have a start page or is the first page the start page ?
    Protected m_showstartpage As Boolean = True
    ' The amount of space to leave below the tab control
    Protected m_borderbottom As Integer = 30
    ' List of navigation buttons
    Protected m_navbuttonlist As New List(Of Janus.Windows.EditControls.UIButton)
    ' Navigation mode
    Protected m_backnavmode As WizardBackNavModes = WizardBackNavModes.BackStack
    ' Force-disable the Nav-Buttons, overriding the values determined by default
    Protected m_button_forcedisabled(4) As Boolean
    ''' <summary>
    ''' Snapshot from the last Timer_Tick; both stay False until the first tick, so PageNext and
    ''' PageBack do nothing before then.
    ''' </summary>
    Protected m_cannext As Boolean = False
    Protected m_canback As Boolean = False

#End Region

    ''' <summary>
    ''' Values start at 1, so an unset value of 0 falls into the Case Else of RefreshNavStyle and
    ''' hides every button.
    ''' </summary>
    Public Enum WizardNavStyles
        BackNextCancel = 1
        BackNextCancelHelp = 2
        BackNextOnly = 3
    End Enum

    Public Enum WizardBackNavModes
        BackStack = 1
        BackManual = 2
    End Enum

    Public Property WizardName() As String
        Get
            Return (m_wizardname)
        End Get
        Set(ByVal value As String)
            m_wizardname = value
        End Set
    End Property

    Public Property NavigationStyle() As WizardNavStyles
        Get
            Return (m_WizardNavStyle)
        End Get
        Set(ByVal value As WizardNavStyles)
            m_WizardNavStyle = value
            ' Re-tags, re-labels and re-lays out the buttons at once, so the style can be changed
            ' while the form is shown.
            RefreshNavStyle()
        End Set
    End Property

    Public Property DebugMode() As Boolean
        Get
            Return (m_debug)
        End Get
        Set(ByVal value As Boolean)
            m_debug = value
            ' Shows or hides the "Seite n" label immediately rather than waiting for a page
            ' change.
            RefreshPageDisplay()
        End Set
    End Property

    Public Property NavigationMode() As WizardBackNavModes
        Get
            Return (m_backnavmode)
        End Get
        Set(ByVal value As WizardBackNavModes)
            ' Switching mode discards the visited-page history, so the first Back afterwards goes
            ' to the page at index - 1.
            m_backnavmode = value
            ' Clear the Nav stack
            m_pagestack.Clear()
        End Set
    End Property

    Public Property ShowStartPage() As Boolean
        Get
            Return (m_showstartpage)
        End Get

        Set(ByVal value As Boolean)
            ' Only read in Load and during navigation, so changing it after the form has loaded
            ' does not move the current page.
            m_showstartpage = value
        End Set
    End Property

    ' Text des Startpage Text-Feld.
    Public Property StartPageText() As String
        Get
            Return (Me.lblStartPageText.Text)
        End Get
        Set(ByVal value As String)
            ' Turns the literal two-character sequences \n and \r into real line feed and carriage
            ' return, so a single-line source can carry line breaks; a Nothing value throws when
            ' Replace is called on it.
            Me.lblStartPageText.Text = value.Replace("\n", vbLf).Replace("\r", vbCr)
        End Set
    End Property

    ' Textbezeichnung der Startpage-Feld
    Public Property StartPageTitle() As String
        Get
            Return (Me.lblStartpageTitle.Text)
        End Get
        Set(ByVal value As String)
            Me.lblStartpageTitle.Text = value.Replace("\n", vbLf).Replace("\r", vbCr)
        End Set
    End Property


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CERPWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add the buttons into the NavigationButtonList
        m_navbuttonlist.Add(Me.cmdButton1)
        ' List order defines the order in which Timer_Tick evaluates the buttons.
        m_navbuttonlist.Add(Me.cmdButton2)
        m_navbuttonlist.Add(Me.cmdButton3)
        m_navbuttonlist.Add(Me.cmdButton4)

        ' Refresh original wizard title (to be used only when m_wizardtitleupdate = true
        m_wizardtitle = Me.Text

        ' Select initial page
        If Me.Tab.TabPages.Count > 0 Then
            ' Page 0 is the start page; with no pages at all m_CurrentPage stays Nothing and no
            ' tab is selected.
            m_CurrentPage = Me.Tab.TabPages.Item(0)
        End If
        If Not m_showstartpage AndAlso Me.Tab.TabPages.Count > 1 Then
            ' Example: with three pages and ShowStartPage False, the wizard opens on index 1; with
            ' a single page it stays on index 0 even though the start page is meant to be hidden.
            m_CurrentPage = Me.Tab.TabPages.Item(1)
        End If
        Me.Tab.SelectedTab = m_CurrentPage

        ' Force recalculation of navbuttons and show current page
        Me.RefreshNavStyle()
        ' Both refreshes end in OnResize, so the first layout uses the style and debug state set
        ' before Load.
        Me.RefreshPageDisplay()


    End Sub

    Public Overrides Sub OnSetAppearanceFinished()
        MyBase.OnSetAppearanceFinished()

        Dim paneldefaultcolor As Color = CERPAppearance.GetPanelBackgroundColor(Me.PanelManager)

        ' Hiding the tab headers leaves the navigation buttons as the only way to change pages,
        ' which keeps the stack and the hooks in step with the visible page.
        Me.Tab.VisualStyle = CType(4, Janus.Windows.UI.Tab.TabVisualStyle)
        Me.Tab.UseThemes = False
        Me.Tab.ShowTabs = False
        Me.Tab.PageBorder = Janus.Windows.UI.Tab.PageBorder.ThemedBorder
        ' The larger bottom margin applies from the next OnResize onward, leaving more room below
        ' the themed page border for the buttons.
        m_borderbottom = 50

        For Each page As Janus.Windows.UI.Tab.UITabPage In Me.Tab.TabPages
            page.PanelFormatStyle.BackColor = paneldefaultcolor
        Next

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Resize the tab to refit the screen
        If Not Me.Tab Is Nothing Then
            ' Example: a container client height of 400 with the default margin of 30 gives a tab
            ' height of 370.
            Me.Tab.Height = Me.PanelContentContainer.ClientSize.Height - m_borderbottom
        End If

        ' Move the Nav-Buttons
        If Not Me.cmdButton1 Is Nothing Then
            If Me.cmdButton1.Visible Then
                ' The Nothing checks let this run before the designer has created the controls;
                ' hidden buttons keep their old Top.
                Me.cmdButton1.Top = Me.PanelContentContainer.ClientSize.Height - Me.cmdButton1.Height - 10
            End If
            If Me.cmdButton2.Visible Then
                Me.cmdButton2.Top = Me.cmdButton1.Top
            End If
            If Me.cmdButton3.Visible Then
                Me.cmdButton3.Top = Me.cmdButton1.Top
            End If
            If Me.cmdButton4.Visible Then
                Me.cmdButton4.Top = Me.cmdButton1.Top
            End If

            ' Set the Left of buttons
            Select Case m_WizardNavStyle
                Case WizardNavStyles.BackNextCancel
                    ' Buttons are placed right to left with 12 px gaps and only 4 px between Back
                    ' and Next. Example: client width 500 and buttons 75 wide give Lefts of 413,
                    ' 326 and 247.
                    Me.cmdButton3.Left = Me.ClientSize.Width - Me.cmdButton3.Width - 12
                    Me.cmdButton2.Left = Me.cmdButton3.Left - Me.cmdButton2.Width - 12
                    Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 4
                Case WizardNavStyles.BackNextCancelHelp
                    Me.cmdButton4.Left = Me.ClientSize.Width - Me.cmdButton3.Width - 12
                    Me.cmdButton3.Left = Me.cmdButton4.Left - Me.cmdButton3.Width - 12
                    Me.cmdButton2.Left = Me.cmdButton3.Left - Me.cmdButton2.Width - 12
                    Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 4
                Case WizardNavStyles.BackNextOnly
                    Me.cmdButton2.Left = Me.ClientSize.Width - Me.cmdButton3.Width - 12
                    Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 4
            End Select
        End If

        If Not Me.lblPageDisplay Is Nothing Then
            Me.lblPageDisplay.Top = Me.PanelContentContainer.ClientSize.Height - Me.lblPageDisplay.Height - 2
        End If

        Debug.Print("Resize")

        ' The base is called after the children are laid out.
        MyBase.OnResize(e)
    End Sub

    Protected Sub RefreshNavStyle()
        Select Case m_WizardNavStyle
            Case WizardNavStyles.BackNextCancel
                ' These Tag strings are the command keys that NavButton_Click passes to
                ' ExecuteCommand and that Timer_Tick matches for enabling.
                Me.cmdButton1.Tag = "wizard_back"
                Me.cmdButton2.Tag = "wizard_next"
                Me.cmdButton3.Tag = "wizard_cancel"
                Me.cmdButton1.Text = m_buttontextback
                Me.cmdButton2.Text = m_buttontextnext
                Me.cmdButton3.Text = "&Abbrechen"
                ' Besides the Tag command, a Cancel DialogResult makes a click close the dialog
                ' with Cancel through standard Windows Forms button handling.
                Me.cmdButton3.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.cmdButton1.Show()
                Me.cmdButton2.Show()
                Me.cmdButton3.Show()
                Me.cmdButton4.Hide()
            Case WizardNavStyles.BackNextCancelHelp
                Me.cmdButton1.Tag = "wizard_back"
                Me.cmdButton2.Tag = "wizard_next"
                Me.cmdButton3.Tag = "wizard_cancel"
                Me.cmdButton4.Tag = "wizard_help"
                Me.cmdButton1.Text = m_buttontextback
                Me.cmdButton2.Text = m_buttontextnext
                Me.cmdButton3.Text = "&Abbrechen"
                Me.cmdButton4.Text = "&Hilfe"
                Me.cmdButton3.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.cmdButton1.Show()
                Me.cmdButton2.Show()
                Me.cmdButton3.Show()
                Me.cmdButton4.Show()
            Case WizardNavStyles.BackNextOnly
                Me.cmdButton1.Tag = "wizard_back"
                Me.cmdButton2.Tag = "wizard_next"
                Me.cmdButton1.Text = m_buttontextback
                Me.cmdButton2.Text = m_buttontextnext
                Me.cmdButton1.Show()
                Me.cmdButton2.Show()
                ' Buttons 3 and 4 keep any Tag from an earlier style; they are only hidden.
                Me.cmdButton3.Hide()
                Me.cmdButton4.Hide()
            Case Else
                Me.cmdButton1.Hide()
                Me.cmdButton2.Hide()
                Me.cmdButton3.Hide()
                Me.cmdButton4.Hide()
        End Select

        Me.OnResize(New EventArgs)
    End Sub

    Protected Sub RefreshPageDisplay()
        If Not m_CurrentPage Is Nothing Then
            ' Page numbers are zero-based, so the start page shows as "Seite 0".
            Me.lblPageDisplay.Text = "Seite " & m_CurrentPage.Index.ToString
        End If
        If m_debug Then
            Me.lblPageDisplay.Show()
        Else
            Me.lblPageDisplay.Hide()
        End If
        ' The label may have just become visible, so its Top is recomputed.
        Me.OnResize(New EventArgs)
    End Sub

    Private Sub Tab_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles Tab.SelectedTabChanged
        ' Runs on every change of the selected tab, including the ones made by ExecuteCommand, so
        ' m_CurrentPage is assigned a second time there with the same page.
        m_CurrentPage = e.Page
        Me.RefreshPageDisplay()
    End Sub

    Protected Sub ExecuteCommand(ByVal key As String)
        ' Keys are compared lower-cased and trimmed, so " Wizard_Next " is accepted; any other key
        ' throws a CERPException.
        Select Case key.ToLower.Trim
            Case "wizard_cancel"
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case "wizard_help"
                OnShowHelp(m_CurrentPage)
            Case "wizard_back"
                ' Back is ignored on the start page, and also on page 1 when the start page is
                ' hidden, because that is then the first page.
                If m_CurrentPage.Index > 0 AndAlso (m_showstartpage OrElse m_CurrentPage.Index > 1) Then
                    Dim iscancel As Boolean = False
                    If m_backnavmode = WizardBackNavModes.BackStack AndAlso m_pagestack.Count > 0 Then
                        ' Peek, not Pop, so a cancelled Back leaves the history untouched. The
                        ' target is the popped page, so a NewPage replaced by the override has no
                        ' effect on this path.
                        Dim newpage As Janus.Windows.UI.Tab.UITabPage = m_pagestack.Peek()
                        Dim oldpage As Janus.Windows.UI.Tab.UITabPage = m_CurrentPage
                        OnBeforePageBack(m_CurrentPage, newpage, iscancel)
                        If Not iscancel Then
                            newpage = m_pagestack.Pop()
                            m_CurrentPage = newpage
                            OnPageChanging(oldpage, newpage)
                            ' OnPageChanging runs after m_CurrentPage already points at the new
                            ' page but before the tab shows it.
                            Me.Tab.SelectedTab = m_CurrentPage
                            OnPageChanged(oldpage, newpage)
                        End If
                    Else
                        ' Back click without using the stack - just go normally to the previous page without modifying the stack
                        Dim newpage As Janus.Windows.UI.Tab.UITabPage = Me.Tab.TabPages.Item(m_CurrentPage.Index - 1)
                        Dim oldpage As Janus.Windows.UI.Tab.UITabPage = m_CurrentPage
                        OnBeforePageBack(m_CurrentPage, newpage, iscancel)
                        ' The override may redirect NewPage; returning the current page makes the
                        ' step a no-op.
                        If Not iscancel AndAlso Not newpage Is m_CurrentPage Then
                            m_CurrentPage = newpage
                            OnPageChanging(oldpage, newpage)
                            Me.Tab.SelectedTab = m_CurrentPage
                            OnPageChanged(oldpage, newpage)
                        End If
                    End If

                End If
            Case "wizard_next"
                Dim iscancel As Boolean = False
                ' On any page but the last, Next moves forward; on the last page it finishes
                ' instead.
                If m_CurrentPage.Index < Me.Tab.TabPages.Count - 1 Then
                    Dim newpage As Janus.Windows.UI.Tab.UITabPage = Me.Tab.TabPages.Item(m_CurrentPage.Index + 1)
                    Dim oldpage As Janus.Windows.UI.Tab.UITabPage = m_CurrentPage
                    ' The override may cancel the step or replace NewPage to skip pages. The page
                    ' that was left is still pushed, so Back returns to it and not to the skipped
                    ' pages.
                    OnBeforePageNext(m_CurrentPage, newpage, iscancel)
                    If Not iscancel AndAlso Not newpage Is m_CurrentPage Then
                        ' Add the current page to the visited pages stack, for back navigation ...
                        If m_backnavmode = WizardBackNavModes.BackStack Then
                            m_pagestack.Push(m_CurrentPage)
                        End If
                        m_CurrentPage = newpage
                        OnPageChanging(oldpage, newpage)
                        Me.Tab.SelectedTab = m_CurrentPage
                        OnPageChanged(oldpage, newpage)
                    End If
                Else
                    ' Is a complete wizard finish nessessary ?
                    OnFinish(m_CurrentPage, iscancel)
                    If Not iscancel Then
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                End If
            Case Else
                Throw New CERPException(0, "Der angegebene Wizard-Befehl '" & key & "' ist unbekannt.", Nothing, False)
        End Select
    End Sub

    Private Sub NavButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdButton2.Click, cmdButton1.Click, cmdButton4.Click, cmdButton3.Click
        ' The Tag set by RefreshNavStyle selects the command.
        Me.ExecuteCommand(Conv.ToString(CType(sender, Janus.Windows.EditControls.UIButton).Tag, "").ToLower)
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Runs before the button evaluation so that an override can call SetButtonDisabled and see
        ' the effect in the same tick.
        Me.OnUpdateWizard()

        ' Update the navigation buttons

        Dim button As Janus.Windows.EditControls.UIButton
        Dim can_back As Boolean = True
        Dim can_next As Boolean = True


        If Not m_CurrentPage Is Nothing Then
            ' First page cannot have 'Back' button
            If m_CurrentPage.Index = 0 Or (m_CurrentPage.Index = 1 And Not m_showstartpage) Then
                ' Start page cannot have 'Back' button
                can_back = False
            End If

            ' The Next button's caption becomes the Finish caption on the last page, matching
            ' ExecuteCommand's finish branch.
            If m_CurrentPage.Index < Me.Tab.TabPages.Count - 1 Then
                m_buttontextnext = "&Weiter >>"
            Else
                m_buttontextnext = "&Fertigstellen"
            End If
        End If

        ' Update the Navigation buttons
        For Each button In m_navbuttonlist
            If Not button.Tag Is Nothing Then
                If Conv.ToString(button.Tag, "") = "wizard_back" Then
                    If button.Enabled <> can_back Then
                        button.Enabled = can_back
                    End If
                End If
                If Conv.ToString(button.Tag, "") = "wizard_next" Then
                    ' Catch the force disable pages
                    If button Is cmdButton1 AndAlso m_button_forcedisabled(1) Then can_next = False
                    If button Is cmdButton2 AndAlso m_button_forcedisabled(2) Then can_next = False
                    If button Is cmdButton3 AndAlso m_button_forcedisabled(3) Then can_next = False
                    If button Is cmdButton4 AndAlso m_button_forcedisabled(4) Then can_next = False
                    ' Set the Button
                    If button.Enabled <> can_next Then
                        button.Enabled = can_next
                    End If
                    If button.Text <> m_buttontextnext Then
                        button.Text = m_buttontextnext
                    End If
                End If
            Else
                ' A button without a Tag is always disabled.
                button.Enabled = False
            End If
        Next

        ' Cached for PageNext and PageBack, so programmatic navigation obeys the same rules as the
        ' buttons.
        m_cannext = can_next
        m_canback = can_back

        ' Padding for each page
        Dim page As Janus.Windows.UI.Tab.UITabPage
        For Each page In Me.Tab.TabPages
            If page.Index > 0 Then
                ' Every page except the start page gets a 5 px top padding, reapplied on each
                ' tick.
                page.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
            End If
        Next

    End Sub

    Protected Function GetPage(ByVal index As Integer) As Janus.Windows.UI.Tab.UITabPage
        Dim i_from As Integer = 0
        Dim i_to As Integer = Me.Tab.TabPages.Count - 1
        ' With the start page hidden, index 0 is out of range. Example: four pages give a valid
        ' range of 1..3, and anything else returns Nothing.
        If Not m_showstartpage Then i_from = 1

        If index >= i_from And index <= i_to Then
            Return (Me.Tab.TabPages.Item(index))
        Else
            Return (Nothing)
        End If

    End Function

    Protected Sub NextPage()
    End Sub

    Protected Sub PageNext()
        If m_cannext Then
            ' Goes through ExecuteCommand, so the same hooks and the finish handling apply as for
            ' a click.
            Me.ExecuteCommand("wizard_next")
        End If
    End Sub

    Protected Sub PageBack()
        If m_canback Then
            Me.ExecuteCommand("wizard_back")
        End If
    End Sub

    ''' <summary>
    ''' Numbers 1 to 4 match the indices used by SetButtonDisabled; any other number returns
    ''' Nothing.
    ''' </summary>
    Protected Function GetButton(ByVal num As Integer) As Janus.Windows.EditControls.UIButton
        Select Case num
            Case 1
                Return (Me.cmdButton1)
            Case 2
                Return (Me.cmdButton2)
            Case 3
                Return (Me.cmdButton3)
            Case 4
                Return (Me.cmdButton4)
            Case Else
                Return (Nothing)
        End Select
    End Function

    Protected Sub SetButtonDisabled(ByVal num As Integer, ByVal state As Boolean)
        ' Valid numbers are 0 to 4; others throw IndexOutOfRangeException. The flag stays set
        ' until cleared and only affects the button tagged as Next.
        m_button_forcedisabled(num) = state
    End Sub

#Region "Overrideable Events"

    Protected Overridable Sub OnUpdateWizard()
        ' Do nothing in base class. This procedure is called during @Timer.Tick event. Can be used to enable/disable/hide buttons on the navigation buttons etc.
    End Sub

    Protected Overridable Sub OnShowHelp(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage)
        ' The base implementation only raises ShowHelp.
        RaiseEvent ShowHelp(CurrentPage)
    End Sub

    ''' <summary>
    ''' Called before navigation is committed; set IsCancel to stay on the current page. NewPage may
    ''' be replaced, but only on the non-stack path.
    ''' </summary>
    Protected Overridable Sub OnBeforePageBack(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage _
                                , ByRef NewPage As Janus.Windows.UI.Tab.UITabPage _
                                , ByRef IsCancel As Boolean)
        'CurrentPage = is the current visible page that is not yet changed.'
        'NewPge = is the new page that would be visible after change.'
        'If IsCancel = True then thr change is cancelled and the screen stays at the currentpage.
    End Sub

    Protected Overridable Sub OnBeforePageNext(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage _
                                , ByRef NewPage As Janus.Windows.UI.Tab.UITabPage _
                                , ByRef IsCancel As Boolean)
        'CurrentPage = is the current visible page that is not yet changed.'
        'NewPge = is the new page that would be visible after change.'
        'If IsCancel = True then thr change is cancelled and the screen stays at the currentpage.
    End Sub

    ''' <summary>
    ''' Called with m_CurrentPage already updated but before the tab is selected.
    ''' </summary>
    Protected Overridable Sub OnPageChanging(ByVal oldpage As Janus.Windows.UI.Tab.UITabPage, ByVal newpage As Janus.Windows.UI.Tab.UITabPage)
    End Sub

    ''' <summary>
    ''' Called after the new tab is selected and the page label is refreshed.
    ''' </summary>
    Protected Overridable Sub OnPageChanged(ByVal oldpage As Janus.Windows.UI.Tab.UITabPage, ByVal newpage As Janus.Windows.UI.Tab.UITabPage)
    End Sub

    ''' <summary>
    ''' Called when Next is used on the last page; setting iscancel keeps the dialog open.
    ''' </summary>
    Protected Overridable Sub OnFinish(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage, ByRef iscancel As Boolean)

    End Sub

#End Region

#Region "Overrides"

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The base runs first, so any handler that sets e.Cancel is seen before the timer is
        ' disposed.
        MyBase.OnFormClosing(e)


        ' Stop the timer ...
        If Not e.Cancel AndAlso Not Me.Timer Is Nothing Then
            ' If closing was vetoed, the timer keeps running so button state keeps updating.
            Me.Timer.Dispose()
        End If

    End Sub

#End Region

#Region "Detach old Dialog Methods and Events"

    Public Overloads Function ShowDialog(ByVal regkey As String, Optional ByVal owner As System.Windows.Forms.Form = Nothing) As System.Windows.Forms.DialogResult
        ' regkey plays no part here; the call goes straight to the base ShowDialog with only the
        ' owner.
        Return (MyBase.ShowDialog(owner))
    End Function

    Public Overloads Sub Show(ByVal regkey As String, Optional ByVal owner As System.Windows.Forms.Form = Nothing)
        ' As with ShowDialog, regkey is not used and only the owner is passed on.
        MyBase.Show(owner)
    End Sub

#End Region

    Private Sub chkStartPageDontShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartPageDontShow.CheckedChanged

    End Sub


End Class

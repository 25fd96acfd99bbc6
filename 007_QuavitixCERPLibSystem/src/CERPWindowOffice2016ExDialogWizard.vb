' Turns a tab control into a step-by-step wizard dialog: each tab page is one step, the tabs are
' hidden, and up to four buttons at the bottom move between pages. A button's Tag string names its
' command, and ExecuteCommand carries it out. A move changes m_CurrentPage first, then calls the
' overridable hooks, then selects the tab, and the selection handler refreshes the page label and
' the buttons. In BackStack mode each forward step pushes the page it left, and Back pops it. The
' last page's Next button finishes the wizard and closes the dialog with OK.
Imports System.Windows.Forms
Imports System.Drawing


Public Class CERPWindowOffice2016ExDialogWizard
    Inherits CERPWindowOffice2016ExDialog

    Protected m_wizardname As String = "cerpwizard"
    Protected m_regkey As String = "Wizards"
    Protected m_CurrentPage As Janus.Windows.UI.Tab.UITabPage = Nothing

    Public Enum WizardNavStyles
        BackNextCancel = 1
        BackNextCancelHelp = 2
        BackNextOnly = 3
    End Enum

    Public Enum WizardBackNavModes
        BackStack = 1
        BackManual = 2
    End Enum


    ''' <summary>
    ''' Raised by OnShowHelp when the help command runs, with the page shown at that moment; Shadows
    ''' hides any base member of the same name.
    ''' </summary>
    Public Shadows Event ShowHelp(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage)


    Protected m_WizardNavStyle As WizardNavStyles = WizardNavStyles.BackNextCancel
    Protected m_buttontextback As String = "<< &Zurück"
    Protected m_buttontextnext As String = "&Weiter >>"
    Protected m_buttontextfinish As String = "&Fertig stellen"
    Protected m_wizardtitleupdate As Boolean = False
    Protected m_wizardtitle As String
    Protected m_debug As Boolean = False
  

    ''' <summary>
    ''' Pages already visited in BackStack mode, newest on top. Pushed by wizard_next and popped by
    ''' wizard_back. It stays empty in BackManual mode.
    ''' </summary>
    Protected m_pagestack As New Stack(Of Janus.Windows.UI.Tab.UITabPage)
    Protected m_borderbottom As Integer = 30


    ''' <summary>
    ''' Filled at Load in the order cmdButton1 to cmdButton4.
    ''' </summary>
    Protected m_navbuttonlist As New List(Of Janus.Windows.EditControls.UIButton)

    Public Property WizardName() As String
        Get
            Return m_wizardname
        End Get
        Set(ByVal value As String)
            m_wizardname = value
        End Set
    End Property

    Public Property NavigationStyle() As WizardNavStyles
        Get
            Return m_WizardNavStyle
        End Get
        Set(ByVal value As WizardNavStyles)
            m_WizardNavStyle = value
            ' Re-applies tags, texts and visibility so the new style takes effect at once, since
            ' button placement and text depend on m_WizardNavStyle.
            RefreshNavStyle()
        End Set
    End Property

    Public Property DebugMode() As Boolean
        Get
            Return Me.m_debug
        End Get
        Set(ByVal value As Boolean)
            m_debug = value
            ' Refreshing shows or hides the zero-based page label right away.
            RefreshPageDisplay()
        End Set
    End Property
    Protected m_backnavmode As WizardBackNavModes = WizardBackNavModes.BackStack
    Public Property NavigationMode() As WizardBackNavModes
        Get
            Return m_backnavmode
        End Get
        Set(ByVal value As WizardBackNavModes)
            m_backnavmode = value
            ' Cleared so a stack built under the other mode can't be popped later. After switching
            ' back to BackStack, Back first falls back to the previous index until new pages are
            ' pushed.
            m_pagestack.Clear()
        End Set
    End Property
    ''' <summary>
    ''' Index of the first wizard page. On it the Back button is hidden, and GetPage returns Nothing
    ''' for lower indexes.
    ''' </summary>
    Public Property StartPage() As Integer = 0


    Public Property StartPageText() As String
        Get
            Return Me.lblStartPageText.Text
        End Get
        Set(ByVal value As String)
            ' Turns the two-character sequences backslash-n and backslash-r into real line feed
            ' and carriage return characters, so "Line1\nLine2" shows as two lines. A Nothing
            ' value would fail on Replace.
            Me.lblStartPageText.Text = value.Replace("\n", Chr(10)).Replace("\r", Chr(13))
        End Set
    End Property

    Public Property StartPageTitle() As String
        Get
            Return Me.lblStartpageTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblStartpageTitle.Text = value.Replace("\n", Chr(10)).Replace("\r", Chr(13))
        End Set
    End Property




    Public Property PanelBottomHeight() As Integer
        Get
            Return Me.PanelBottom.Height
        End Get
        Set(ByVal value As Integer)
            Me.PanelBottom.Height = value
        End Set
    End Property


    ''' <summary>
    ''' The three button texts are read only by RefreshNavStyle, so a new value shows after the next
    ''' page change or style refresh.
    ''' </summary>
    Public Property ButtonTextBack() As String
        Get
            Return m_buttontextback
        End Get
        Set(ByVal value As String)
            m_buttontextback = value
        End Set
    End Property

    Public Property ButtonTextNext() As String
        Get
            Return m_buttontextnext
        End Get
        Set(ByVal value As String)
            m_buttontextnext = value
        End Set
    End Property

    Public Property ButtonTextFinish() As String
        Get
            Return m_buttontextfinish
        End Get
        Set(ByVal value As String)
            m_buttontextfinish = value
        End Set
    End Property

    Public Sub New()
        ' The scale mode comes from FrameWork.GetAutoScaleMode before the designer builds the
        ' controls.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()

    End Sub

    Private Sub CERPWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_navbuttonlist.Add(Me.cmdButton1)
        m_navbuttonlist.Add(Me.cmdButton2)
        m_navbuttonlist.Add(Me.cmdButton3)
        m_navbuttonlist.Add(Me.cmdButton4)


        m_wizardtitle = Me.Text

        ' With StartPage at its default of 0 and at least one page, both checks end on page 0. A
        ' larger StartPage overrides the first choice when the second check passes.
        If Tab.TabPages.Count > 0 Then
                m_CurrentPage = Tab.TabPages(0)
        End If

        If Tab.TabPages.Count > StartPage - 1 Then
            m_CurrentPage = Tab.TabPages(StartPage)
        End If

        ' Selecting the page lets the tab raise its selection change, and RefreshPageDisplay then
        ' sets the label and the buttons for the chosen page.
        Tab.SelectedTab = m_CurrentPage

        RefreshPageDisplay()

    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
    End Sub


    Public Overrides Sub OnSetAppearanceFinished()
        MyBase.OnSetAppearanceFinished()

        ' Every page takes the panel background colour, and the tab headers are hidden, so the
        ' pages look like one surface and only the buttons change the step.
        Dim bgColor As Color = CERPAppearance.GetPanelBackgroundColor(Me.PanelManager)
        Tab.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.FlatBorderless
        Tab.UseThemes = False
        Tab.ShowTabs = False
        Tab.PageBorder = Janus.Windows.UI.Tab.PageBorder.Flat

        m_borderbottom = 50

        Dim page As Janus.Windows.UI.Tab.UITabPage
        For Each page In Tab.TabPages
            page.PanelFormatStyle.BackColor = bgColor
        Next

        ' Lays out the buttons again after the appearance settings change.
        OnResize(Nothing)

    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)

        ' cmdButton1 is checked because OnResize can run before InitializeComponent has created
        ' the buttons.
        If Me.cmdButton1 IsNot Nothing Then

            ' Buttons sit 10 pixels above the bottom of the content panel. Every visible style
            ' lines them up on the same Top.
            Me.cmdButton1.Top = PanelContentContainer.ClientSize.Height - Me.cmdButton1.Height - 10
            Me.cmdButton2.Top = Me.cmdButton1.Top
            Me.cmdButton3.Top = Me.cmdButton1.Top
            Me.cmdButton4.Top = Me.cmdButton1.Top

            Select Case m_WizardNavStyle
                Case WizardNavStyles.BackNextCancel
                ' Laid out right to left from the right edge. With ClientSize.Width 500 and
                ' 75-pixel buttons, cmdButton3 goes to 409, cmdButton2 to 409-75-12=322 and
                ' cmdButton1 to 322-75-4=243. Back and Next sit 4 pixels apart, with a 12-pixel
                ' gap before Cancel.
                Me.cmdButton3.Left = Me.ClientSize.Width - Me.cmdButton3.Width - 16
                Me.cmdButton2.Left = Me.cmdButton3.Left - Me.cmdButton2.Width - 12
                Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 4
                Case WizardNavStyles.BackNextCancelHelp
                ' The rightmost button is placed using cmdButton3's width, here and in the
                ' BackNextOnly case below.
                Me.cmdButton4.Left = Me.ClientSize.Width - Me.cmdButton3.Width - 16
                Me.cmdButton3.Left = Me.cmdButton4.Left - Me.cmdButton3.Width - 12
                Me.cmdButton2.Left = Me.cmdButton3.Left - Me.cmdButton2.Width - 12
                Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 4
                Case WizardNavStyles.BackNextOnly
                Me.cmdButton2.Left = Me.ClientSize.Width - Me.cmdButton3.Width - 16
                Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 4
            End Select
        End If

        If Me.LineBottom IsNot Nothing Then
            ' The separator line sits 20 pixels above the buttons.
            Me.LineBottom.Top = Me.cmdButton1.Top - 20
        End If

        If Me.lblPageDisplay IsNot Nothing Then
            Me.lblPageDisplay.Top = PanelContentContainer.ClientSize.Height - Me.lblPageDisplay.Height - 2
        End If


        MyBase.OnResize(e)

    End Sub

    Protected Sub RefreshNavStyle()

        ' Each button's Tag is what NavButton_Click hands to ExecuteCommand, so a Tag change here
        ' changes what the button does. The code reads the last tab page and m_CurrentPage, so it
        ' needs at least one page and a current page.
        Select Case m_WizardNavStyle
            Case WizardNavStyles.BackNextCancel
                ' Aktiviere alle nötigen Buttons
                Me.cmdButton1.Tag = "wizard_back"
                Me.cmdButton2.Tag = "wizard_next"
                Me.cmdButton3.Tag = "wizard_cancel"
                Me.cmdButton1.Text = m_buttontextback
                ' On the last page Next shows the finish text. ExecuteCommand then calls OnFinish
                ' instead of moving on.
                Me.cmdButton2.Text = If(Me.m_CurrentPage Is Me.Tab.TabPages(Me.Tab.TabPages.Count - 1), m_buttontextfinish, m_buttontextnext)
                Me.cmdButton3.Text = "&Abbrechen"
                ' Setting the button's DialogResult lets the form close as Cancel when this button
                ' is clicked, besides the wizard_cancel command it runs.
                Me.cmdButton3.DialogResult = System.Windows.Forms.DialogResult.Cancel
                ' Back is hidden on the start page. It stays visible on any later page, even when
                ' the back stack is empty.
                Me.cmdButton1.Visible = Not Me.m_CurrentPage Is Me.Tab.TabPages(Me.StartPage)
                Me.cmdButton2.Show()
                Me.cmdButton3.Show()
                Me.cmdButton4.Hide()

            Case WizardNavStyles.BackNextCancelHelp
                ' Aktiviere alle nötigen Buttons
                Me.cmdButton1.Tag = "wizard_back"
                Me.cmdButton2.Tag = "wizard_next"
                Me.cmdButton3.Tag = "wizard_cancel"
                Me.cmdButton4.Tag = "wizard_help"
                Me.cmdButton1.Text = m_buttontextback
                Me.cmdButton2.Text = If(Me.m_CurrentPage Is Me.Tab.TabPages(Me.Tab.TabPages.Count - 1), m_buttontextfinish, m_buttontextnext)
                Me.cmdButton3.Text = "&Abbrechen"
                Me.cmdButton4.Text = "&Hilfe"
                Me.cmdButton3.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.cmdButton1.Visible = Not Me.m_CurrentPage Is Me.Tab.TabPages(Me.StartPage)
                Me.cmdButton2.Show()
                Me.cmdButton3.Show()
                Me.cmdButton4.Show()

            Case WizardNavStyles.BackNextOnly
                ' Aktiviere alle nötigen Buttons
                Me.cmdButton1.Tag = "wizard_back"
                Me.cmdButton2.Tag = "wizard_next"
                Me.cmdButton1.Text = m_buttontextback
                Me.cmdButton2.Text = If(Me.m_CurrentPage Is Me.Tab.TabPages(Me.Tab.TabPages.Count - 1), m_buttontextfinish, m_buttontextnext)
                Me.cmdButton1.Visible = Not Me.m_CurrentPage Is Me.Tab.TabPages(Me.StartPage)
                Me.cmdButton2.Show()
                Me.cmdButton3.Hide()
                Me.cmdButton4.Hide()

            ' Reached only by an enum value outside the three defined styles, for example one cast
            ' from an integer.
            Case Else
                ' Blende alle Buttons aus
                Me.cmdButton1.Hide()
                Me.cmdButton2.Hide()
                Me.cmdButton3.Hide()
                Me.cmdButton4.Hide()

        End Select

        OnResize(New EventArgs)

    End Sub


    Protected Sub RefreshPageDisplay()

        ' The label shows the zero-based index, so the first page reads "Seite 0". m_CurrentPage
        ' is Nothing until Load has chosen a page, for example when DebugMode is set earlier.
        If m_CurrentPage IsNot Nothing Then lblPageDisplay.Text = "Seite " & m_CurrentPage.Index.ToString

        If m_debug Then
            lblPageDisplay.Show()
        Else
            lblPageDisplay.Hide()
        End If

        ' RefreshNavStyle lays out the buttons again at its end, so OnResize runs twice on this
        ' path.
        OnResize(New EventArgs)

        RefreshNavStyle()

    End Sub

    Private Sub Tab_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles Tab.SelectedTabChanged
        ' e.Page becomes the current page, so a page chosen in code also updates the label and the
        ' buttons.
        m_CurrentPage = e.Page
        RefreshPageDisplay()
    End Sub

    Protected Overridable Sub ExecuteCommand(key As String)

        ' Keys are compared in lower case after trimming, so "Wizard_Next " also matches.
        Select Case key.ToLower.Trim

            Case "wizard_cancel"
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()

            Case "wizard_help"
                OnShowHelp(m_CurrentPage)

            Case "wizard_back"

                ' No Back from page 0. Above it, BackStack mode with a filled stack returns to the
                ' page that was left last; otherwise it goes to the previous index.
                If m_CurrentPage.Index > 0 Then
                    Dim IsCancel As Boolean = False

                    If Me.m_backnavmode = WizardBackNavModes.BackStack AndAlso m_pagestack.Count > 0 Then

                        ' Peek comes before Pop, so a hook that cancels leaves the stack
                        ' unchanged. The page finally taken is the popped one.
                        Dim NewPage As Janus.Windows.UI.Tab.UITabPage = m_pagestack.Peek
                        Dim OldPage As Janus.Windows.UI.Tab.UITabPage = m_CurrentPage
                        OnBeforePageBack(m_CurrentPage, NewPage, IsCancel)

                        If Not IsCancel Then

                            NewPage = m_pagestack.Pop
                            m_CurrentPage = NewPage

                            OnPageChanging(OldPage, NewPage)
                            Tab.SelectedTab = m_CurrentPage
                            OnPageChanged(OldPage, NewPage)
                        End If
                    Else

                        ' BackManual mode, or an empty stack, steps back by one index.
                        Dim newpage As Janus.Windows.UI.Tab.UITabPage = Tab.TabPages(m_CurrentPage.Index - 1)
                        Dim oldpage As Janus.Windows.UI.Tab.UITabPage = m_CurrentPage
                        OnBeforePageBack(m_CurrentPage, newpage, IsCancel)

                        ' A hook that sets NewPage to the current page, or sets IsCancel, stops
                        ' the move without any page-change calls.
                        If Not IsCancel AndAlso newpage IsNot m_CurrentPage Then

                            m_CurrentPage = newpage

                            OnPageChanging(oldpage, newpage)
                            Tab.SelectedTab = m_CurrentPage
                            OnPageChanged(oldpage, newpage)
                        End If
                    End If
                End If

            Case "wizard_next"
                Dim IsCancel As Boolean = False
                ' Not on the last page, so move forward. The hook may swap newpage to jump ahead:
                ' if page 0 jumps to 2, the stack holds 0, and Back from 2 returns to 0.
                ' BackManual mode would go to 1.
                If m_CurrentPage.Index < Tab.TabPages.Count - 1 Then
                    Dim newpage As Janus.Windows.UI.Tab.UITabPage = Tab.TabPages(m_CurrentPage.Index + 1)
                    Dim oldpage As Janus.Windows.UI.Tab.UITabPage = m_CurrentPage
                    OnBeforePageNext(m_CurrentPage, newpage, IsCancel)
                    If Not IsCancel AndAlso newpage IsNot m_CurrentPage Then
                        If m_backnavmode = WizardBackNavModes.BackStack Then

                            ' Only BackStack mode remembers the page being left.
                            Me.m_pagestack.Push(m_CurrentPage)
                        End If

                        m_CurrentPage = newpage

                        ' m_CurrentPage already points at the new page when OnPageChanging runs,
                        ' and OnPageChanged runs after the tab selection has refreshed the
                        ' buttons.
                        OnPageChanging(oldpage, newpage)
                        Tab.SelectedTab = m_CurrentPage
                        OnPageChanged(oldpage, newpage)
                    End If
                Else
                    ' On the last page Next finishes. An OnFinish override that sets iscancel
                    ' keeps the dialog open on that page.
                    OnFinish(m_CurrentPage, IsCancel)
                    If Not IsCancel Then
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                End If

            Case Else
                ' Any other key, such as a button whose Tag is empty, raises a CERPException.
                Throw New CERPException(0, "Der angegebene Wizard-Befehl '" & key & "' ist unbekannt.", Nothing, False)

        End Select

    End Sub

    Private Sub NavButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdButton2.Click, cmdButton1.Click, cmdButton3.Click, cmdButton4.Click

        ' The clicked button's Tag, in lower case, selects the command. Conv.ToString gets "" as
        ' its second argument.
        ExecuteCommand(Conv.ToString(DirectCast(sender, Janus.Windows.EditControls.UIButton).Tag, "").ToLower)

    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

    End Sub



    Protected Function GetPage(ByVal index As Integer) As Janus.Windows.UI.Tab.UITabPage
        ' Returns Nothing below StartPage or past the last page. With StartPage 1, GetPage(0)
        ' gives Nothing.
        If index >= StartPage And index <= Tab.TabPages.Count - 1 Then
            Return Tab.TabPages(index)
        End If
        Return Nothing
    End Function

    Protected Sub PageNext()
        ExecuteCommand("wizard_next")
    End Sub

    Protected Sub PageBack()
        ExecuteCommand("wizard_back")
    End Sub

    ''' <summary>
    ''' Button numbers 1 to 4 match cmdButton1 to cmdButton4. Any other number gives Nothing.
    ''' </summary>
    Protected Function GetButton(ByVal num As Integer) As Janus.Windows.EditControls.UIButton
        Select Case num
            Case 1
                Return cmdButton1
            Case 2
                Return cmdButton2
            Case 3
                Return cmdButton3
            Case 4
                Return cmdButton4
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The array's upper bound is 4, giving five slots (0 to 4), so button numbers 1 to 4 can index
    ''' it directly. A number above 4 throws an IndexOutOfRangeException in SetButtonDisabled.
    ''' </summary>
    Protected m_button_forcedisabled(4) As Boolean

    Protected Sub SetButtonDisabled(ByVal num As Integer, ByVal state As Boolean)
        m_button_forcedisabled(num) = state
    End Sub

    Protected m_cannext As Boolean = False
    Protected m_canback As Boolean = False

    Protected Overridable Sub OnUpdateWizard()

    End Sub

    Protected Overridable Sub OnShowHelp(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage)
        RaiseEvent ShowHelp(CurrentPage)
    End Sub

    ''' <summary>
    ''' Setting IsCancel to True keeps the current page. In BackStack mode with a filled stack, the
    ''' popped page is taken and NewPage is not used.
    ''' </summary>
    Protected Overridable Sub OnBeforePageBack(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage, ByRef NewPage As Janus.Windows.UI.Tab.UITabPage, ByRef IsCancel As Boolean)

    End Sub

    ''' <summary>
    ''' Overrides can set IsCancel to stop the step, or replace NewPage to go to another page. In
    ''' BackStack mode the page being left is still pushed.
    ''' </summary>
    Protected Overridable Sub OnBeforePageNext(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage, ByRef NewPage As Janus.Windows.UI.Tab.UITabPage, ByRef IsCancel As Boolean)

    End Sub

    Protected Overridable Sub OnPageChanging(ByVal oldpage As Janus.Windows.UI.Tab.UITabPage, ByVal newpage As Janus.Windows.UI.Tab.UITabPage)

    End Sub

    Protected Overridable Sub OnPageChanged(ByVal oldpage As Janus.Windows.UI.Tab.UITabPage, ByVal newpage As Janus.Windows.UI.Tab.UITabPage)

    End Sub

    Protected Overridable Sub OnFinish(ByVal CurrentPage As Janus.Windows.UI.Tab.UITabPage, ByRef iscancel As Boolean)

    End Sub
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' The Timer is disposed only when the close goes ahead, so a cancelled close keeps it
        ' alive.
        If Not e.Cancel AndAlso Timer IsNot Nothing Then
            Timer.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' Shows the dialog modally through the base ShowDialog with the given owner, which may be
    ''' Nothing.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal regkey As String, Optional Owner As Form = Nothing) As System.Windows.Forms.DialogResult
        Return MyBase.ShowDialog(Owner)
    End Function

    ''' <summary>
    ''' Shows the dialog without blocking through the base Show with the given owner.
    ''' </summary>
    Public Overloads Sub Show(ByVal regkey As String, Optional ByVal owner As Form = Nothing)
        MyBase.Show(owner)
    End Sub

    Private Sub chkStartPageDontShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartPageDontShow.CheckedChanged

    End Sub
End Class

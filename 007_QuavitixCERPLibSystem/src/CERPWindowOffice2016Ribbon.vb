''' <summary>
''' Ribbon-based form that adds persisted view settings, backstage handling and status-bar helpers
''' to its base form. At run-time load, the keyboard-status and status-bar flags are read from the
''' registry under a key built from the form name. They are applied through their own property
''' setters, which write back to the registry only outside loading and design mode. The four
''' backstage events pair a suspend of drawing on FormContainer with a later resume, and each event
''' calls an overridable hook for derived forms. A timer polls lock-key state into named status
''' panels, and ribbon command clicks reach OnExecuteCommand as trimmed lower-case keys.
''' </summary>
Public Class CERPWindowOffice2016Ribbon
    Inherits CERPWindowOffice2016


    ''' <summary>
    ''' Set True only after the backstage has finished opening. It is cleared on the first
    ''' BackstageClosedTimer tick, not when the backstage closes.
    ''' </summary>
    Private m_isBackstageVisible As Boolean = False
    ''' <summary>
    ''' Both flags default to True, and True is also the registry fallback in OnLoadInternal.
    ''' </summary>
    Private m_ShowKeyboardStatus As Boolean = True
    Private m_ShowStatusBar As Boolean = True

    ''' <summary>
    ''' Read only in OnLoadInternal. When it is False at that point, the ribbon's tab strip height
    ''' is set to zero.
    ''' </summary>
    Public Property ShowRibbonTabs As Boolean = True
   
    Public Property ShowKeyboardStatus() As Boolean
        Get
            Return m_ShowKeyboardStatus
        End Get
        Set(ByVal value As Boolean)
            m_ShowKeyboardStatus = value

            ' The registry write is skipped while m_isloading is set and in the designer, but the
            ' field still takes the new value. Keyboard panels pick up the change at the next
            ' StatusBarTimer tick.
            If m_isloading = False Then
                ' Stored as DWord 1 or 0 under UserInterface\ plus the form name, the same key and
                ' value that GetBoolValue reads back during load.
                If Not DesignMode And Not (System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime) Then CERPRegistry.SetValue("UserInterface\" & Me.Name, "ShowKeyboardState", If(m_ShowKeyboardStatus, 1, 0), Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
            End If
        End Set
    End Property
    Public Property ShowStatusBar() As Boolean
        Get
            Return m_ShowStatusBar
        End Get
        Set(ByVal value As Boolean)
            m_ShowStatusBar = value

            If m_isloading = False Then

                If Not DesignMode And Not (System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime) Then CERPRegistry.SetValue("UserInterface\" & Me.Name, "ShowStatusBar", If(m_ShowStatusBar, 1, 0), Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
            End If


            ' The status bar's visibility is applied right away, even during load.
            ' Ribbon_BackstageClosing and a cancelled opening restore the bar from this field.
            StatusBar.Visible = m_ShowStatusBar
        End Set
    End Property

    Public ReadOnly Property IsBackstageVisible As Boolean
        Get
            Return m_isBackstageVisible

        End Get
    End Property

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' Runs only outside design time: padding is updated, then the stored flags are restored
        ' with True as the fallback when no value exists.
        If Not System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then
            UpdatePadding()

            ShowKeyboardStatus = CERPRegistry.GetBoolValue("UserInterface\" & Me.Name, "ShowKeyboardState", True, CERPRegistry.Hives.UsePredefined)
            ShowStatusBar = CERPRegistry.GetBoolValue("UserInterface\" & Me.Name, "ShowStatusBar", True, CERPRegistry.Hives.UsePredefined)
        End If
        If ShowRibbonTabs = False Then
            Ribbon.TabStripHeight = 0
        End If
        ' The ribbon does not handle the title bar. When DWM composition is on, OnPaint draws the
        ' caption itself.
        Ribbon.HandlesTitleBar = False


        Ribbon.BackstageMenu.Text = My.Resources.GlobalStrings.file
    End Sub
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Assigning a temporary tab and then the original one makes the selection change twice, so
        ' the selected tab is applied again at the new size. Using disposes the temporary tab
        ' afterwards.
        If Ribbon IsNot Nothing AndAlso Ribbon.BackstageMenu.SelectedTab IsNot Nothing Then
            Dim selectedTab As Janus.Windows.Ribbon.BackstageTab = Ribbon.BackstageMenu.SelectedTab
            Using tab As New Janus.Windows.Ribbon.BackstageTab
                Ribbon.BackstageMenu.SelectedTab = tab
                Ribbon.BackstageMenu.SelectedTab = selectedTab
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Drawing suspended here is normally resumed by Ribbon_BackstageOpened. If a derived hook
    ''' cancels, the status bar and drawing are restored here instead. The wait cursor is restored
    ''' in both cases.
    ''' </summary>
    Private Sub Ribbon_BackstageOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ribbon.BackstageOpening
        CursorSet(Cursors.WaitCursor)
        Me.SuspendDrawing(FormContainer.Handle)
        ' The status bar stays hidden while the backstage is open. A non-cancelled close restores
        ' it from m_ShowStatusBar.
        StatusBar.Hide()
        Me.OnBackstageOpening(sender, e)
        If e.Cancel Then
            StatusBar.Visible = m_ShowStatusBar
            Me.ResumeDrawing(FormContainer.Handle, True)
        End If
        CursorRestore()
    End Sub
    ''' <summary>
    ''' Setting e.Cancel aborts the opening and undoes the hidden status bar and suspended drawing.
    ''' </summary>
    Protected Overridable Sub OnBackstageOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
    Private Sub Ribbon_BackstageOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ribbon.BackstageOpened
        Me.OnBackstageOpened(sender, e)
        ' Pending messages are processed before drawing resumes, so work done in the hook is
        ' handled first.
        Application.DoEvents()
        Me.ResumeDrawing(FormContainer.Handle, True)
        m_isBackstageVisible = True
    End Sub
    Protected Overridable Sub OnBackstageOpened(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Mirrors the opening sequence. Drawing is resumed here only on cancel; otherwise
    ''' Ribbon_BackstageClosed resumes it, and the status bar gets back the user's chosen
    ''' visibility.
    ''' </summary>
    Private Sub Ribbon_BackstageClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ribbon.BackstageClosing
        Me.SuspendDrawing(FormContainer.Handle)
        Me.OnBackstageClosing(sender, e)
        If e.Cancel Then
            Me.ResumeDrawing(FormContainer.Handle, True)
        Else
            StatusBar.Visible = m_ShowStatusBar
        End If
    End Sub
    Protected Overridable Sub OnBackstageClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub Ribbon_BackstageClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ribbon.BackstageClosed
        Me.OnBackstageClosed(sender, e)
        Application.DoEvents()
        Me.ResumeDrawing(FormContainer.Handle, True)

        ' IsBackstageVisible stays True until this timer ticks.
        BackstageClosedTimer.Start()
       

    End Sub
    Protected Overridable Sub OnBackstageClosed(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' With DWM composition on, the client area is painted as a title bar. It is cleared to
    ''' TitleBarBackColor, outlined with a pen at 0.75 of that colour's brightness, and the caption
    ''' is centred horizontally.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.Clear(Me.TitleBarBackColor)
        If m_dwmcompositionenabled Then
            Dim i As Integer
            Using windowOuterBordersPen As New Pen(RGBHSL.ModifyBrightness(Me.TitleBarBackColor, 0.75))
                e.Graphics.DrawRectangle(windowOuterBordersPen, New Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 2))
            End Using

            ' use default system caption font to write title
            ' set color to black if TitleBarBackColor is light or white if it is dark then draw caption
            ' start with setting up text font and brush

            Dim width As Integer = Me.ClientSize.Width
            Dim capBrush As Brush
            ' A perceived brightness above 130 gives black text; otherwise the text is white. For
            ' example, a colour scoring 200 gets black and one scoring 90 gets white.
            If Me.PerceivedBrightness(Me.TitleBarBackColor) > 130 Then capBrush = Brushes.Black Else capBrush = Brushes.White
            ' Maximized draws the caption 13 pixels down instead of 8. The horizontal position is
            ' computed the same way in both branches.
            If Me.WindowState = FormWindowState.Maximized Then
                ' center the title over the whole form when it is maximized
                Dim fontSize As SizeF = e.Graphics.MeasureString(Me.Text, SystemFonts.CaptionFont)
                ' Example: a width of 800 and a text width of 120 give x = 400 - 60 = 340. CInt
                ' rounds a .5 result to the nearest even integer.
                i = CInt(width / 2 - fontSize.Width / 2)
                e.Graphics.DrawString(Me.Text, SystemFonts.CaptionFont, capBrush, New Point(i, 13))
            Else
                Dim fontSize As SizeF = e.Graphics.MeasureString(Me.Text, SystemFonts.CaptionFont)
                i = CInt(width / 2 - fontSize.Width / 2)
                e.Graphics.DrawString(Me.Text, SystemFonts.CaptionFont, capBrush, New Point(i, 8))
            End If
        Else
            MyBase.OnPaint(e)
        End If
    End Sub

  
    ''' <summary>
    ''' Any mouse-up on the status bar is passed on as the end of a resize.
    ''' </summary>
    Private Sub StatusBar_MouseUp(sender As Object, e As MouseEventArgs) Handles StatusBar.MouseUp
        Me.OnResizeEnd(New EventArgs)
    End Sub

    ''' <summary>
    ''' Every status helper looks up a panel by key in RightPanelCommands or LeftPanelCommands. The
    ''' Text, Icon and Image helpers also cast it to StatusBarPanel, so the key must name an
    ''' existing StatusBarPanel.
    ''' </summary>
    Public Overloads Sub SetRightStatusText(key As String, txt As String)
        CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Text = txt
    End Sub
    Public Sub AddRightStatusText(key As String, txt As String)
        ' Appends to the current text. For example, "Rows: " plus "12" gives "Rows: 12".
        CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Text += txt
    End Sub
    Public Overloads Sub SetRightStatusVisible(ByVal key As String, ByVal visibility As Boolean)
        ' No cast is needed, so this works for any command kind in the panel collection.
        StatusBar.RightPanelCommands(key).Visible = visibility
    End Sub

    Public Overloads Sub SetRightStatusIcon(ByVal key As String, ByVal ico As System.Drawing.Icon)
        CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Icon = ico
    End Sub
    ''' <summary>
    ''' Clears both the icon and the image, because each of the other overloads sets only one of the
    ''' two.
    ''' </summary>
    Public Overloads Sub SetRightStatusIcon(ByVal key As String)
        CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Icon = Nothing
        CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Image = Nothing

    End Sub

    Public Overloads Sub SetRightStatusIcon(ByVal key As String, ByVal img As System.Drawing.Image)
        CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Image = img
    End Sub

    Public Overloads Function GetRightStatusText(key As String) As String
        Return CType(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Text
    End Function

    Public Overloads Sub SetLeftStatusText(key As String, txt As String)
        CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Text = txt
    End Sub
    ''' <summary>
    ''' Same append behaviour as AddRightStatusText, on the left panels.
    ''' </summary>
    Public Sub AddLeftStatusText(key As String, txt As String)
        CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Text += txt
    End Sub

    Public Overloads Sub SetLeftStatusVisible(ByVal key As String, ByVal visibility As Boolean)
        StatusBar.LeftPanelCommands(key).Visible = visibility
    End Sub

    Public Overloads Sub SetLeftStatusIcon(ByVal key As String, ByVal ico As System.Drawing.Icon)
        CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Icon = ico
    End Sub

    Public Overloads Sub SetLeftStatusIcon(ByVal key As String, ByVal img As System.Drawing.Image)
        CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Image = img
    End Sub
    ''' <summary>
    ''' Left-side counterpart of the clearing overload: both the icon and the image are removed.
    ''' </summary>
    Public Overloads Sub SetLeftStatusIcon(ByVal key As String)
        CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Icon = Nothing
        CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Image = Nothing

    End Sub


    Public Overloads Function GetLeftStatusText(key As String) As String
        Return CType(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.StatusBarPanel).Text
    End Function


    Sub New()


        MyBase.New()
        ' The scale mode is set before InitializeComponent runs, so it is already in place when
        ' the designer code sizes the controls.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode()

        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Windows virtual-key code for the Insert key, passed to GetKeyState.
    ''' </summary>
    Private VK_INSERT As Integer = &H2D
    ''' <summary>
    ''' The low bit of the returned value holds the key's toggle state.
    ''' </summary>
    <Runtime.InteropServices.DllImport("User32.dll")>
    Friend Shared Function GetKeyState(ByVal KeyCode As Integer) As Short
    End Function

    ''' <summary>
    ''' Each of status_num, status_caps and status_ins is handled separately on the right and left
    ''' sides. Missing keys are skipped, so a form may place a panel on either side or on both.
    ''' </summary>
    Private Sub StatusBarTimer_Tick(sender As System.Object, e As System.EventArgs) Handles StatusBarTimer.Tick

        If StatusBar.RightPanelCommands.Contains("status_num") Then SetStatusBarKeyboardLockState(Keys.NumLock, StatusBar.RightPanelCommands("status_num"))
        If StatusBar.LeftPanelCommands.Contains("status_num") Then SetStatusBarKeyboardLockState(Keys.NumLock, StatusBar.LeftPanelCommands("status_num"))
        If StatusBar.RightPanelCommands.Contains("status_caps") Then SetStatusBarKeyboardLockState(Keys.CapsLock, StatusBar.RightPanelCommands("status_caps"))
        If StatusBar.LeftPanelCommands.Contains("status_caps") Then SetStatusBarKeyboardLockState(Keys.CapsLock, StatusBar.LeftPanelCommands("status_caps"))


        If StatusBar.RightPanelCommands.Contains("status_ins") Then


            If Me.ShowKeyboardStatus Then
                ' A toggle bit of 0 shows the resource string; a toggle bit of 1 shows the literal
                ' text. The panel is shown only while ShowKeyboardStatus is True.
                If (Me.GetKeyState(VK_INSERT) And 1) = 0 Then
                    CType(StatusBar.RightPanelCommands("status_ins"), Janus.Windows.Ribbon.StatusBarPanel).Text = My.Resources.GlobalStrings.insert_schortcut_caps
                Else
                    CType(StatusBar.RightPanelCommands("status_ins"), Janus.Windows.Ribbon.StatusBarPanel).Text = "ÜB"
                End If
                Me.SetRightStatusVisible("status_ins", True)
            Else
                Me.SetRightStatusVisible("status_ins", False)
            End If
        End If
        If StatusBar.LeftPanelCommands.Contains("status_ins") Then

            If Me.ShowKeyboardStatus Then
                If (Me.GetKeyState(VK_INSERT) And 1) = 0 Then
                    CType(StatusBar.LeftPanelCommands("status_ins"), Janus.Windows.Ribbon.StatusBarPanel).Text = My.Resources.GlobalStrings.insert_schortcut_caps
                Else
                    CType(StatusBar.LeftPanelCommands("status_ins"), Janus.Windows.Ribbon.StatusBarPanel).Text = "ÜB"
                End If

                Me.SetLeftStatusVisible("status_ins", True)
            Else

                Me.SetLeftStatusVisible("status_ins", False)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The panel is visible only when keyboard status is shown and the given lock key is on;
    ''' otherwise it is hidden.
    ''' </summary>
    Private Sub SetStatusBarKeyboardLockState(k As System.Windows.Forms.Keys, p As Janus.Windows.Ribbon.CommandBase)

        If Me.ShowKeyboardStatus Then
            If System.Windows.Forms.Control.IsKeyLocked(k) Then
                p.Visible = True
            Else
                p.Visible = False
            End If
        Else
            p.Visible = False
        End If
    End Sub
    Private Sub Ribbon_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick

        ' Keys are trimmed and lower-cased, so a command keyed " Save " arrives as "save".
        OnExecuteCommand(e.Command.Key.Trim.ToLower)

    End Sub
    Protected Overridable Sub OnExecuteCommand(cmd As String)

    End Sub

    ''' <summary>
    ''' Additions and removals both call the same hook, and neither passes the command along.
    ''' </summary>
    Private Sub Ribbon_QuickAccessCommandAdded(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.QuickAccessCommandAdded
        OnQuickAccessChanged()
    End Sub

    Private Sub Ribbon_QuickAccessCommandRemoved(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.QuickAccessCommandRemoved
        OnQuickAccessChanged()
    End Sub

    Protected Overridable Sub OnQuickAccessChanged()

    End Sub
    ''' <summary>
    ''' A single timestamp shared by all drop-downs, updated each time any of them starts to open.
    ''' </summary>
    Private DropDownOpeningTimeStamp As DateTime
    Private Sub Ribbon_CommandDropDownOpening(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles Ribbon.CommandDropDownOpening

        DropDownOpeningTimeStamp = DateTime.Now

    End Sub

    Private Sub Ribbon_CommandDropDownClosing(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles Ribbon.CommandDropDownClosing

        ' A close requested within 200 ms of opening is cancelled. For example, opening at t and
        ' closing at t+150 ms keeps the drop-down open, while a close at t+250 ms goes through.
        If (DateTime.Now - DropDownOpeningTimeStamp).TotalMilliseconds < 200 Then e.Cancel = True


    End Sub

    Private Sub BackstageClosedTimer_Tick(sender As System.Object, e As System.EventArgs) Handles BackstageClosedTimer.Tick
        ' The timer is stopped first, so the flag is cleared once per close.
        BackstageClosedTimer.Stop()
        m_isBackstageVisible = False

    End Sub
End Class

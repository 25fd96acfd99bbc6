' Part of the IDE window that handles the direct-command console, the context menus of the object
' explorer and codeunit grid, the left and right status bar panels, and a deferred codeunit sync.
' Each entered console line is matched case-insensitively against a few built-in commands, and
' anything else is compiled as the body of a throwaway ACPL program whose output goes to the
' direct window. Run and break are allowed or refused by Environment.IsRunning, and most actions
' are passed to ExecuteCommand by name. A polling timer keeps the Num, Caps and Insert indicators
' in step with the keyboard, looking each one up by key in either panel.
Imports Quavitix.CERP.LibSystem.Logging
Imports Quavitix.CERP.LibSystem.MetaData
Imports Quavitix.CERP.LibApplication.Languages
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibControls.ShellControl
Imports Quavitix.CERP.LibDatabase
Imports Janus.Windows.UI

Namespace ACPL

    Partial Public Class WinIDE
        Inherits LibSystem.CERPWindowOffice2016Ex


#Region "'Run' and 'Cls' Command Handling"

        ''' <summary>
        ''' Every entered line is stored in Data with mReadData raised before any matching, so
        ''' built-in commands such as cls are recorded the same way as code.
        ''' </summary>
        Private Sub ShellDirect_CommandEntered(sender As Object, e As CommandEnteredEventArgs) Handles ShellDirect.CommandEntered

            Data = e.Command
            mReadData = True

            ' Matching uses the whole lowercased line, so "RUN" and "Run" reach the run case, but
            ' "cls  output" with two spaces falls through to the code case.
            Select Case e.Command.ToLower

                Case "run"
                    ' Starting needs an open program window and no program already running in this
                    ' environment; the prompt is written back before runprogram is dispatched.
                    If GetCurrentProgramWindow() IsNot Nothing Then
                        If (Environment.IsRunning) Then
                            ShellDirect.WriteText("Es wird bereits ein Programm in dieser Umgebung ausgeführt." + vbCrLf + vbCrLf)
                        Else
                            ShellDirect.WriteText("Program '" + GetCurrentProgram.Name + "' started." + vbCrLf + vbCrLf)
                            ShellDirect.WriteText(ShellDirect.Prompt)
                            ExecuteCommand("runprogram")
                        End If
                    Else
                        ShellDirect.WriteText("Es ist aktuell kein Programm geöffnet." + vbCrLf + vbCrLf)
                    End If

                Case "cls", "clear"
                    ShellDirect.Clear()

                Case "cls output", "clear output"
                    ShellOutput.Clear()

                ' Break passes runprogrambreak on only while Environment.IsRunning is true;
                ' otherwise it just reports that nothing is running.
                Case "break", "stop"
                    If Environment.IsRunning Then
                        ShellDirect.WriteText("Das laufende Programm wird unterbrochen." + vbCrLf + vbCrLf)
                        ExecuteCommand("runprogrambreak")
                    Else
                        ShellDirect.WriteText("Es wird aktuell kein Programm ausgeführt." + vbCrLf + vbCrLf)
                    End If

                Case Else

                    ' Free-form code is refused while a program runs, so a direct command never
                    ' starts alongside it.
                    If Environment.IsRunning Then
                        ShellDirect.WriteText("Während der Programmausführung kann dieser Direktbefehl nicht ausgewertet werden." + vbCrLf + vbCrLf)
                        Return
                    End If

                    Dim p As New Program(Me.Environment, Program.ProgramTypes.ACPL)

                    ' The line is wrapped as a complete program body; for example "x := 1" becomes
                    ' "PROGRAM Direct; BEGIN x := 1 END." and runs in the current Environment,
                    ' with its IDE output redirected to the direct window.
                    p.ProgramCode = "PROGRAM Direct; BEGIN " + e.Command + " END."
                    p.RedirectIDEOutputToDirectWindow = True
                    p.Run()

                    ' Only the first error is echoed, even when Run collected several.
                    If p.Errors.Count > 0 Then

                        ShellDirect.WriteText("Error: " + p.Errors(0).Message + vbCrLf + vbCrLf)

                    End If

            End Select


        End Sub

#End Region

#Region "Object Explorer"

        Private Sub treeObjectExplorer_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeObjectExplorer.NodeMouseClick

            ' A right click selects the node first, so the context menu's commands act on the
            ' clicked node rather than the previous selection; folder and none nodes get no menu.
            If e.Button = Windows.Forms.MouseButtons.Right Then

                treeObjectExplorer.SelectedNode = e.Node

                If e.Node.ImageKey = "folder" Or e.Node.ImageKey = "none" Then

                Else
                    ctxObjectExplorer.Show()
                End If

            End If

        End Sub

        Private Sub treeObjectExplorer_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeObjectExplorer.NodeMouseDoubleClick

            ' A double click on any node is passed to object_addgetobject.
            ExecuteCommand("object_addgetobject")

        End Sub

#End Region

#Region "Status Bar"

        Private Sub StatusBar_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles StatusBar.MouseUp

            ' Releasing the mouse on the status bar replays the form's resize-end handling with
            ' empty event arguments.
            OnResizeEnd(New EventArgs())
        End Sub

        ''' <summary>
        ''' Each status helper finds the command by key and casts it to ButtonCommand, so a key that
        ''' maps to another command type fails the cast with InvalidCastException.
        ''' </summary>
        Public Sub SetRightStatusText(key As String, txt As String)
            DirectCast(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text = txt
        End Sub

        Public Sub AddRightStatusText(key As String, txt As String)
            ' The append is skipped only when the whole current text already equals txt: "A" plus
            ' "A" stays "A", but "AB" plus "B" becomes "ABB".
            If DirectCast(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text <> txt Then
                DirectCast(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text += txt
            End If
        End Sub

        Public Sub SetRightStatusVisible(key As String, visibility As Boolean)
            StatusBar.RightPanelCommands(key).Visible = visibility
        End Sub

        ''' <summary>
        ''' The two overloads differ in target: an Icon sets the command's Icon property, and an
        ''' Image sets its Image property.
        ''' </summary>
        Public Sub SetRightStatusIcon(key As String, ico As System.Drawing.Icon)
            DirectCast(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Icon = ico

        End Sub

        Public Sub SetRightStatusIcon(key As String, img As System.Drawing.Image)
            DirectCast(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Image = img

        End Sub

        Public Function GetRightStatusText(key As String) As String
            Return DirectCast(StatusBar.RightPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text
        End Function

        Public Sub SetLeftStatusText(key As String, txt As String)
            ' Unlike the right-panel setter, the text is assigned only when it differs.
            If txt <> DirectCast(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text Then
                DirectCast(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text = txt
            End If
        End Sub

        Public Sub AddLeftStatusText(key As String, txt As String)

            ' Appends every time, without the equality check that AddRightStatusText makes.
            DirectCast(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text += txt

        End Sub

        Public Sub SetLeftStatusVisible(key As String, visibility As Boolean)
            StatusBar.LeftPanelCommands(key).Visible = visibility
        End Sub

        Public Sub SetLeftStatusIcon(key As String, ico As System.Drawing.Icon)
            DirectCast(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Icon = ico

        End Sub

        Public Sub SetLeftStatusIcon(key As String, img As System.Drawing.Image)
            DirectCast(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Image = img

        End Sub


        Public Function GetLeftStatusText(key As String) As String
            Return DirectCast(StatusBar.LeftPanelCommands(key), Janus.Windows.Ribbon.ButtonCommand).Text
        End Function

        ''' <summary>
        ''' The panels get no keyboard notification, so each tick polls the lock keys; each
        ''' indicator is looked up in both panels and skipped where its key is absent, so one key
        ''' may be shown in either panel or both.
        ''' </summary>
        Private Sub StatusBarTimer_Tick(sender As Object, e As EventArgs) Handles StatusBarTimer.Tick

            ' NumLock
            If StatusBar.RightPanelCommands.Contains("status_num") Then
                SetStatusBarKeyboardLockState(System.Windows.Forms.Keys.NumLock, StatusBar.RightPanelCommands("status_num"))
            End If

            If StatusBar.LeftPanelCommands.Contains("status_num") Then
                SetStatusBarKeyboardLockState(System.Windows.Forms.Keys.NumLock, StatusBar.LeftPanelCommands("status_num"))
            End If

            ' Caps Lock
            If StatusBar.RightPanelCommands.Contains("status_caps") Then
                SetStatusBarKeyboardLockState(System.Windows.Forms.Keys.Capital, StatusBar.RightPanelCommands("status_caps"))
            End If

            If StatusBar.LeftPanelCommands.Contains("status_caps") Then
                SetStatusBarKeyboardLockState(System.Windows.Forms.Keys.Capital, StatusBar.LeftPanelCommands("status_caps"))
            End If

            ' Insert
            If StatusBar.RightPanelCommands.Contains("status_ins") Then

                ' The low bit of GetKeyState is the toggle state of Insert: 0 shows EINF and 1
                ' shows ÜB, and the indicator is made visible either way.
                If (GetKeyState(VK_INSERT) And 1) = 0 Then
                    DirectCast(StatusBar.RightPanelCommands("status_ins"), Janus.Windows.Ribbon.ButtonCommand).Text = "EINF"
                Else
                    DirectCast(StatusBar.RightPanelCommands("status_ins"), Janus.Windows.Ribbon.ButtonCommand).Text = "ÜB"
                End If

                SetRightStatusVisible("status_ins", True)

            End If

            If StatusBar.LeftPanelCommands.Contains("status_ins") Then

                If (GetKeyState(VK_INSERT) And 1) = 0 Then
                    DirectCast(StatusBar.LeftPanelCommands("status_ins"), Janus.Windows.Ribbon.ButtonCommand).Text = "EINF"
                Else
                    DirectCast(StatusBar.LeftPanelCommands("status_ins"), Janus.Windows.Ribbon.ButtonCommand).Text = "ÜB"
                End If

                SetLeftStatusVisible("status_ins", True)

            End If

        End Sub

        ''' <summary>
        ''' Visibility mirrors the lock state: shown while k is locked, hidden otherwise.
        ''' </summary>
        Private Sub SetStatusBarKeyboardLockState(k As System.Windows.Forms.Keys, p As Janus.Windows.Ribbon.CommandBase)

            If System.Windows.Forms.Control.IsKeyLocked(k) Then
                p.Visible = True
            Else
                p.Visible = False
            End If

        End Sub


#End Region


#Region "Sync Codeunits with external Editor"
        Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick

            ' Stopping before syncing makes each Start of mTimer lead to exactly one
            ' SyncOpenCodeunits call, and the tick cannot fire again while a slow sync is still
            ' running.
            mTimer.Stop()
            SyncOpenCodeunits()

        End Sub

#End Region

#Region "Codeunit Grid"

        Private Sub GridCodeunits_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridCodeunits.FormattingRow

        End Sub

        Private Sub gridCodeunits_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gridCodeunits.MouseUp

            ' The codeunit menu opens only on a right-button release, and only when
            ' gridCodeunits.IsRecord() returns true.
            If e.Button = Windows.Forms.MouseButtons.Right Then

                If gridCodeunits.IsRecord() Then

                    ctxOpenCodeunits.Show()

                End If

            End If

        End Sub

#End Region

        Private Sub treeObjectExplorer_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeObjectExplorer.AfterSelect

        End Sub

    End Class

End Namespace

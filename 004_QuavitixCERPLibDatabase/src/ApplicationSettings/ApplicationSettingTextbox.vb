' Binds an ApplicationSettingObject to a text box and shows its value, rights, source and path in
' the text box's context menu. Attach must run first: it stores the object, sets the value,
' read-only state and menu texts, and enables the control that the constructor left disabled.
' Every text change is copied into the object's NewValue, and Save writes the text once more
' before asking the object to persist itself. When the setting is in Warn lock mode and writable,
' the box is read-only and its value can only be changed through the ellipsis button's
' confirmation dialog. A right-click sets which menu commands are enabled and then opens the menu.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibDatabase.ApplicationSettings

Namespace ApplicationSettings
	Partial Public Class ApplicationSettingTextbox
		Implements IAppearanceCustom

		''' <summary>
		''' The bound setting, read by every handler; Attach, Save and OnButtonClick dereference it
		''' without a check, so they need an object attached first.
		''' </summary>
		Protected m_aso As ApplicationSettingObject
		Protected m_autoappearance As Boolean = True

		Public Property ApplicationSettingObject As ApplicationSettingObject
			Get
				Return m_aso
			End Get
			Set(ByVal value As ApplicationSettingObject)
				m_aso = value
			End Set
		End Property

		''' <summary>
		''' Binds an ApplicationSettingObject to a control
		''' </summary>
		''' <param name="aso">The ApplicationSettingObject to bind</param>
		''' <remarks>Sets the properties of the control according to the given aso</remarks>
		Public Sub Attach(aso As ApplicationSettingObject)

			m_aso = aso

            'Rights
            If m_aso.Rights And ApplicationSettingObject.SettingRights.CanWrite Then
                CommandManager.Commands("TextboxInfoRights").Text = "Diese Einstellung kann geändert werden"
				CommandManager.Commands("TextboxInfoSource").Visible = Janus.Windows.UI.InheritableBoolean.True
                CommandManager.Commands("TextboxResetDefault").Visible = Janus.Windows.UI.InheritableBoolean.True
			Else
                Me.ReadOnly = True
                Me.ForeColor = Drawing.SystemColors.GrayText

                CommandManager.Commands("TextboxInfoRights").Text = "Diese Einstellung ist schreibgeschützt"
				CommandManager.Commands("TextboxInfoSource").Visible = Janus.Windows.UI.InheritableBoolean.False
                CommandManager.Commands("TextboxResetDefault").Visible = Janus.Windows.UI.InheritableBoolean.False
            End If

            'Source
            Select Case m_aso.Source
				Case ApplicationSettingObject.SettingSources.AppGlobalSettings
                    CommandManager.Commands("TextboxInfoSource").Text = "Das Ändern dieser Einstellung betrifft alle Benutzer."

                Case ApplicationSettingObject.SettingSources.AppUserSettings, ApplicationSettingObject.SettingSources.RegistryUserSettings
                    CommandManager.Commands("TextboxInfoSource").Text = "Das Ändern dieser Einstellung betrifft nur Sie."

                ' An unreadable setting also hides the rights and original-value entries and tints
                ' the background light red (ARGB 255, 255, 212, 212).
                Case ApplicationSettingObject.SettingSources.Error
                    CommandManager.Commands("TextboxInfoSource").Text = "Fehler: Einstellung kann nicht gelesen werden."
                    CommandManager.Commands("TextboxInfoRights").Visible = Janus.Windows.UI.InheritableBoolean.False
                    CommandManager.Commands("TextboxInfoDefaultvalue").Visible = Janus.Windows.UI.InheritableBoolean.False
                    Me.BackColor = Drawing.Color.FromArgb(255, 255, 212, 212)

                Case Else
                    CommandManager.Commands("TextboxInfoSource").Text = "Unbekannte Einstellung."
            End Select

            ' The path is shown lower-cased, so it may not match the stored key's exact casing.
            CommandManager.Commands("TextboxInfoPath").Text = "Einstellungspfad: " & m_aso.PathAndKey.ToLower

            ' The original-value entry keeps its previous text when CurrentValue is Nothing.
            If m_aso.CurrentValue IsNot Nothing Then
                CommandManager.Commands("TextboxInfoDefaultvalue").Text = "Ursprünglicher Wert: " & m_aso.CurrentValue.ToString
            End If

            'Value
            Me.Text = m_aso.CurrentValue

            ' Warn lock with write rights makes the box read-only but turns on the ellipsis
            ' button, so edits go only through OnButtonClick's confirmation dialog.
            If ((m_aso.LockedMode = ApplicationSettingObject.LockModes.Warn)) AndAlso (m_aso.Rights And ApplicationSettingObject.SettingRights.CanWrite) Then
                Me.ReadOnly = True
                Me.ButtonEnabled = True
                Me.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
            End If

            ' Balances the constructor, which keeps the control disabled until a setting is
            ' attached.
            Me.Enabled = True

        End Sub

        ''' <summary> Saves the contents of the control into its ApplicationSettingObject </summary>
        Public Function Save(Optional ByVal sc As SharedConnection = Nothing) As Boolean
			' Pushes the text into NewValue and refreshes the original-value entry before the save
			' call. The sc argument is passed straight through, and the result is whatever the
			' object's Save returns.
			m_aso.NewValue = Me.Text
			If m_aso.CurrentValue IsNot Nothing Then CommandManager.Commands("TextboxInfoDefaultvalue").Text = "Ursprünglicher Wert: " & m_aso.CurrentValue.ToString
			Return m_aso.Save(sc)
		End Function

		Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
			' Keys are lower-cased before matching, so a command key such as "TextboxCopy" matches
			' "textboxcopy".
			Select Case e.Command.Key.ToLower
				Case "textboxresetdefault"
					m_aso.Reset()
                    ' Assigning Text fires OnTextChanged, which writes the reset value back into
                    ' NewValue.
                    Me.Text = m_aso.NewValue.ToString
				Case "textboxcopy"
					Copy()
				Case "textboxselectall"
					SelectAll()
				Case "textboxpaste"
					Paste()
				Case "textboxcut"
					Cut()
				Case "textboxdelete"
                    ' Clears the whole text, not just the selection.
                    Me.Text = ""
                Case "textboxundo"
					Undo()
			End Select
		End Sub

		Private Sub ApplicationSettingTextbox_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
            ' Command states are recomputed on every right-click. Copy needs a selection. Cut,
            ' Delete and Paste also need the box to be writable, and Delete needs some text while
            ' Paste needs text on the clipboard.
            If e.Button = MouseButtons.Right Then

                ' Make Cut... known
                If SelectionLength > 0 Then
                    CommandManager.Commands("TextboxCopy").Enabled = Janus.Windows.UI.InheritableBoolean.True
                    If Me.ReadOnly Then
                        CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.False
                    Else
                        CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.True
                    End If
                Else
                    CommandManager.Commands("TextboxCopy").Enabled = Janus.Windows.UI.InheritableBoolean.False
                    CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If

                ' Make Delete... known
                If Me.Text.Length > 0 AndAlso Not Me.ReadOnly Then
                    CommandManager.Commands("TextboxDelete").Enabled = Janus.Windows.UI.InheritableBoolean.True
                Else
                    CommandManager.Commands("TextboxDelete").Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If

                ' Is Undo possible?
                If CanUndo Then
                    CommandManager.Commands("TextboxUndo").Enabled = Janus.Windows.UI.InheritableBoolean.True
                Else
                    CommandManager.Commands("TextboxUndo").Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If

                ' Is Paste possible?
                If Clipboard.ContainsText AndAlso Not Me.ReadOnly Then
                    CommandManager.Commands("TextboxPaste").Enabled = Janus.Windows.UI.InheritableBoolean.True
                Else
                    CommandManager.Commands("TextboxPaste").Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If

                ' Show ContextMenu
				ctxTextbox.Show(Me)
			End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
			' The null check lets text changes before Attach, such as during construction, pass
			' without touching a setting.
			If m_aso IsNot Nothing Then m_aso.NewValue = Me.Text
			MyBase.OnTextChanged(e)
		End Sub

		Protected Overrides Sub OnButtonClick(editButton As Janus.Windows.GridEX.EditControls.EditButton)
			' Only Warn mode opens the dialog. It starts with the lock message and the current
			' text, and falls back to an all-users warning when the message is empty. Only an OK
			' result copies the edited value back, and the base handler runs in every case.
			If (m_aso.LockedMode = ApplicationSettingObject.LockModes.Warn) Then
				'We open a textbox for the setting

				Dim dlg As New WinApplicationSettingTextboxLock()
				dlg.lblLockedMsg.Text = m_aso.LockedMsg
				dlg.txtValue.Text = Me.Text
				If dlg.lblLockedMsg.Text = "" Then dlg.lblLockedMsg.Text = "Achtung! Das Ändern dieser Einstellung betrifft alle Benutzer dieser Anwendung."
				If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Me.Text = dlg.txtValue.Text
                End If

            End If

			MyBase.OnButtonClick(editButton)
		End Sub

        Public Sub New()
            InitializeComponent()
            ' An empty ContextMenu replaces the default one, so right-clicks go to the MouseDown
            ' handler, which shows ctxTextbox.
            MyBase.ContextMenu = New ContextMenu
            Me.Enabled = False
        End Sub

        Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
            ' Styles the context menu's command manager.
            CERPAppearance.Set(Me.CommandManager, False)
        End Sub

        Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
        End Sub

    End Class
End Namespace

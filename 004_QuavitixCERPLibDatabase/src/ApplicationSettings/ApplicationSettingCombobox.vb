' Binds a combo box to one ApplicationSettingObject and keeps the object's NewValue in step with
' what the box shows. Attach loads the setting's value. It also sets the read-only look and the
' context-menu texts from the setting's rights and source, then enables the control. After that,
' every text change copies SelectedValue into NewValue, and Save writes the setting back. A
' right-click refreshes which menu commands are enabled before the menu is shown.
Imports Quavitix.CERP.LibSystem

Namespace ApplicationSettings
Public Class ApplicationSettingCombobox

    ''' <summary>
    ''' Stays Nothing until Attach or the property setter fills it; Save then returns False and
    ''' OnTextChanged does nothing with it.
    ''' </summary>
    Protected m_aso As ApplicationSettingObject
    ''' <summary>
    ''' True only while Attach runs, so text changes caused by loading the value show no
    ''' locked-setting warning.
    ''' </summary>
    Protected m_isattaching As Boolean = False

    Public Sub New()
        MyBase.New()

        ' Initialisierungen durchführen
        Call InitializeComponent()


        ' An empty menu replaces the default one; the custom menu ctxTextbox is shown from the
        ' MouseDown handler instead.
        Me.ContextMenu = New ContextMenu()
        ' The control stays disabled until Attach finishes.
        Me.Enabled = False

    End Sub

    ''' <summary>
    ''' The setter only stores the object; the rights, source texts and displayed value are applied
    ''' by Attach alone.
    ''' </summary>
    Public Property ApplicationSettingObject() As ApplicationSettingObject
        Get
            Return m_aso
        End Get
        Set(ByVal Value As ApplicationSettingObject)
            m_aso = Value
        End Set
    End Property

    Public Property isAttaching() As Boolean
        Get
            isAttaching = m_isattaching
        End Get
        Set(ByVal Value As Boolean)
            m_isattaching = Value
        End Set
    End Property

    Public Sub Attach(ByVal aso As ApplicationSettingObject)

        m_isattaching = True

        m_aso = aso

        ' Rights is a bit set. If the CanWrite bit is clear, the box turns read-only and grey, and
        ' the source info and reset-to-default entries are hidden.
        If (m_aso.Rights And ApplicationSettingObject.SettingRights.CanWrite) = 0 Then
            [ReadOnly] = True
            ForeColor = System.Drawing.SystemColors.GrayText

            CommandManager.Commands("TextboxInfoRights").Text = "Diese Einstellung ist schreibgeschützt"
            CommandManager.Commands("TextboxInfoSource").Visible = Janus.Windows.UI.InheritableBoolean.False
            CommandManager.Commands("TextboxResetDefault").Visible = Janus.Windows.UI.InheritableBoolean.False
        Else
            CommandManager.Commands("TextboxInfoRights").Text = "Diese Einstellung kann geändert werden"
            CommandManager.Commands("TextboxInfoSource").Visible = Janus.Windows.UI.InheritableBoolean.True
            CommandManager.Commands("TextboxResetDefault").Visible = Janus.Windows.UI.InheritableBoolean.True
        End If

        ' For the Error source, the rights and default-value entries are also hidden and the
        ' background is tinted light red (255, 212, 212).
        Select Case m_aso.Source
            Case ApplicationSettingObject.SettingSources.AppGlobalSettings
                CommandManager.Commands("TextboxInfoSource").Text = "Das Ändern dieser Einstellung betrifft alle Benutzer."
            Case ApplicationSettingObject.SettingSources.AppUserSettings, ApplicationSettingObject.SettingSources.RegistryUserSettings
                CommandManager.Commands("TextboxInfoSource").Text = "Das Ändern dieser Einstellung betrifft nur Sie."
            Case ApplicationSettingObject.SettingSources.Error
                CommandManager.Commands("TextboxInfoSource").Text = "Fehler: Einstellung kann nicht gelesen werden."
                CommandManager.Commands("TextboxInfoRights").Visible = Janus.Windows.UI.InheritableBoolean.False
                CommandManager.Commands("TextboxInfoDefaultvalue").Visible = Janus.Windows.UI.InheritableBoolean.False
                BackColor = System.Drawing.Color.FromArgb(255, 255, 212, 212)
            Case Else
                CommandManager.Commands("TextboxInfoSource").Text = "Unbekannte Einstellung."
        End Select

        ' This runs while m_isattaching is True, so any TextChanged it raises copies the value
        ' into NewValue without warning.
        SelectedValue = CStr(m_aso.CurrentValue)
        CommandManager.Commands("TextboxInfoPath").Text = "Einstellungspfad: " & m_aso.PathAndKey.ToLower()
        ' This guard avoids calling ToString on Nothing; without a value, the default-value entry
        ' keeps its previous text.
        If (Not (m_aso.CurrentValue Is Nothing)) Then
            CommandManager.Commands("TextboxInfoDefaultvalue").Text = "Ursprünglicher Wert: " & m_aso.CurrentValue.ToString()
        End If

        If m_aso.LockedMode = ApplicationSettingObject.LockModes.Warn AndAlso ((m_aso.Rights And ApplicationSettingObject.SettingRights.CanWrite) <> 0) Then
        End If

        m_isattaching = False

        ' Enabling comes last, so the user cannot edit before the value and menu are set up.
        Enabled = True

    End Sub

    ''' <summary>
    ''' This copies the shown value into NewValue before saving, so edits are saved even without a
    ''' prior TextChanged. The optional connection is passed through unchanged, and the result is
    ''' False when nothing is attached.
    ''' </summary>
    Public Function Save(Optional ByVal sc As Quavitix.CERP.LibDatabase.Sql.SharedConnection = Nothing) As Boolean

        If m_aso Is Nothing Then Return False
        m_aso.NewValue = SelectedValue

        Return m_aso.Save(sc)
    End Function

    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ' Keys are compared in lower case, so "TextboxResetDefault" matches "textboxresetdefault".
        Select Case e.Command.Key.ToLower
            Case "textboxresetdefault"
                Call m_aso.Reset()
                ' Shows the NewValue left by Reset, which in turn raises OnTextChanged and may
                ' show the locked warning.
                SelectedValue = m_aso.NewValue.ToString()
            Case "textboxcopy"
                TextBox.Copy()
            Case "textboxselectall"
                TextBox.SelectAll()
            Case "textboxpaste"
                Call TextBox.Paste()
            Case "textboxcut"
                TextBox.Cut()
            Case "textboxdelete"
                ' Delete clears the whole text, not only the selection.
                Text = ""
            Case "textboxundo"
                TextBox.Undo()
        End Select
    End Sub

    Private Sub ApplicationSettingCombobox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Enabled states are recomputed on each right-click, just before the menu opens, so they
        ' match the current selection, undo state and clipboard.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            ' Kopieren
            If Not TextBox Is Nothing Then
                ' Copy needs a selection. Cut also needs the box to be writable.
                If TextBox.SelectionLength > 0 Then
                    CommandManager.Commands("TextboxCopy").Enabled = Janus.Windows.UI.InheritableBoolean.True
                    If [ReadOnly] Then
                        CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.False
                    Else
                        CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.True
                    End If

                Else
                    CommandManager.Commands("TextboxCopy").Enabled = Janus.Windows.UI.InheritableBoolean.False
                    CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If
            Else
                CommandManager.Commands("TextboxCopy").Enabled = Janus.Windows.UI.InheritableBoolean.False
                CommandManager.Commands("TextboxCut").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' Löschen
            If Not Text.Length = 0 AndAlso Not [ReadOnly] Then
                CommandManager.Commands("TextboxDelete").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Else
                CommandManager.Commands("TextboxDelete").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' Undo
            If Not TextBox Is Nothing AndAlso TextBox.CanUndo() Then
                CommandManager.Commands("TextboxUndo").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Else
                CommandManager.Commands("TextboxUndo").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' Einfügen
            If Clipboard.ContainsText() AndAlso Not [ReadOnly] Then
                CommandManager.Commands("TextboxPaste").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Else
                CommandManager.Commands("TextboxPaste").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ctxTextbox.Show(Me)
        End If

    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)

        ' With LockModes.Warn, each user edit after Attach shows LockedMsg, but the edit is still
        ' copied into NewValue.
        If Not m_aso Is Nothing Then
            If m_isattaching = False Then
                If m_aso.LockedMode = ApplicationSettingObject.LockModes.Warn Then MessageBox.Show(m_aso.LockedMsg, MsgBoxStyle.Exclamation, "Achtung!", Nothing)
            End If

            m_aso.NewValue = SelectedValue
        End If


        ' The base call comes last, so TextChanged subscribers already see the updated NewValue.
        MyBase.OnTextChanged(e)
    End Sub

End Class
End Namespace

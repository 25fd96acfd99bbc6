' Binds a checkbox to one ApplicationSettingObject and keeps the two in step. Attach must run
' first: it loads the setting, fills the right-click menu texts from its rights and source, sets
' the box from CurrentValue and then enables the control. Every later change of the check state
' writes NewValue as 1 or 0. Save and the reset menu command both work on the attached object, and
' Save passes an optional connection on to the object's Save.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Janus.Windows.UI
Imports Janus.Windows.UI.CommandBars

Namespace ApplicationSettings
Public Class ApplicationSettingCheckbox
	Inherits Janus.Windows.EditControls.UICheckBox

	Protected m_aso As ApplicationSettingObject
	''' <summary>
	''' True only while Attach runs, so loading the value shows no lock warning.
	''' </summary>
	Protected m_isattaching As Boolean = False
	Protected m_autoappearance As Boolean = True


	''' <summary>
	''' Stays disabled until Attach has loaded a setting.
	''' </summary>
	Public Sub New()
		MyBase.New()

		Me.InitializeComponent()
		Me.ContextMenu = New ContextMenu()
		Me.Enabled = False
	End Sub


	Public Property ApplicationSettingObject As ApplicationSettingObject
		Get
			Return m_aso
		End Get
		Set
			m_aso = Value
		End Set
	End Property


	Public Sub Attach(aso As ApplicationSettingObject)
		m_isattaching = True

		m_aso = aso
		'Datentyp überschreiben (kann zur Laufzeit geschehen)
		m_aso.DataType = ApplicationSettingObject.SettingDataTypes.Bigint
		' A setting without the CanWrite bit gets greyed text and loses the source and reset menu
		' entries.
		If (m_aso.Rights And ApplicationSettingObject.SettingRights.CanWrite) = 0 Then
			Me.Enabled = True
			Me.ForeColor = SystemColors.GrayText

			Me.CommandManager.Commands("CheckboxInfoRights").Text = "Diese Einstellung ist schreibgeschützt"

			Me.CommandManager.Commands("CheckboxInfoSource").Visible = InheritableBoolean.False
			Me.CommandManager.Commands("CheckboxResetDefault").Visible = InheritableBoolean.False

		Else
			Me.CommandManager.Commands("CheckboxInfoRights").Text = "Diese Einstellung kann geändert werden"

			Me.CommandManager.Commands("CheckboxInfoSource").Visible = InheritableBoolean.True
			Me.CommandManager.Commands("CheckboxResetDefault").Visible = InheritableBoolean.True
		End If
		Select Case m_aso.Source
			Case ApplicationSettingObject.SettingSources.AppGlobalSettings
				Me.CommandManager.Commands("CheckboxInfoSource").Text = "Das Ändern dieser Einstellung betrifft alle Benutzer."
			Case ApplicationSettingObject.SettingSources.AppUserSettings, ApplicationSettingObject.SettingSources.RegistryUserSettings
				Me.CommandManager.Commands("CheckboxInfoSource").Text = "Das Ändern dieser Einstellung betrifft nur Sie."
			Case ApplicationSettingObject.SettingSources.Error
				Me.CommandManager.Commands("CheckboxInfoSource").Text = "Fehler: Einstellung kann nicht gelesen werden."
				Me.CommandManager.Commands("CheckboxInfoRights").Visible = InheritableBoolean.False
				Me.CommandManager.Commands("CheckboxInfoDefaultvalue").Visible = InheritableBoolean.False
			Case Else
				Me.CommandManager.Commands("CheckboxInfoSource").Text = ("Unbekannte Einstellung.")
		End Select

		Me.CommandManager.Commands("CheckboxInfoPath").Text = "Einstellungspfad: " & m_aso.PathAndKey.ToLower

		If Not m_aso.CurrentValue Is Nothing Then
			' CInt turns any nonzero value into checked, so 1 checks the box and 0 clears it.
			Me.Checked = CInt(m_aso.CurrentValue)
			If CInt(m_aso.CurrentValue) Then
				Me.CommandManager.Commands("CheckboxInfoDefaultvalue").Text = "Ursprünglicher Wert: Aktiviert"
			Else
				Me.CommandManager.Commands("CheckboxInfoDefaultvalue").Text = "Ursprünglicher Wert: Deaktiviert"
			End If
		End If

		' Setting Checked to its current state raises no event, so this call copies the state into
		' NewValue anyway. No warning appears here because m_isattaching is still True.
		Me.OnCheckedChanged(Nothing)
		m_isattaching = False
		MyBase.Enabled = True
	End Sub
	

	Public Function Save(Optional sc As SharedConnection = Nothing) As Boolean
		'NewValue aktualisieren
		m_aso.NewValue = Math.Abs(CInt(Me.Checked))

		'PreviousValue aktualisieren
		If (Not m_aso.CurrentValue Is Nothing) Then
			Me.CommandManager.Commands("CheckBoxInfoDefaultvalue").Text = "Ursprünglicher Wert: " & m_aso.CurrentValue.ToString
		End If

		Return m_aso.Save(sc)
	End Function
	

	Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
		' Keys are lowercased first, so the match ignores case.
		Select Case e.Command.Key.ToLower
			Case "checkboxresetdefault"
				m_aso.Reset()
				' Changing Checked here goes through OnCheckedChanged, which writes NewValue back
				' as 1 or 0.
				If CInt(m_aso.NewValue) Then
					Me.Checked = True
				Else
					Me.Checked = False
				End If
		End Select
	End Sub
	

	Private Sub ApplicationSettingCheckbox_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
		If e.Button = MouseButtons.Right Then
			ctxCheckbox.Show(Me)
		End If
	End Sub
	

	Protected Overrides Sub OnCheckedChanged(e As EventArgs)
		If m_aso IsNot Nothing Then
			' A locked setting in Warn mode still takes the change, but the user sees its message
			' first.
			If Not m_isattaching AndAlso m_aso.LockedMode = ApplicationSettingObject.LockModes.Warn Then
				Quavitix.CERP.LibSystem.MessageBox.Show(m_aso.LockedMsg, MsgBoxStyle.Exclamation, "Achtung!", Nothing)
			End If
			If MyBase.Checked Then
				m_aso.NewValue = 1
			Else
				m_aso.NewValue = 0
			End If
		End If
		MyBase.OnCheckedChanged(e)
	End Sub


End Class
End Namespace

' Binds a checkbox to one database-backed global setting. When the control is created outside the
' designer, it builds a CERPDatabaseSetting from the key, database, connection and table
' properties, loads it, and shows the value, write rights and an info context menu. AutoCheck is
' off, so OnMouseClick toggles Checked itself. The CheckedChanged handler then either reverts the
' toggle when writing is not allowed, or stores the value as 1/0 and saves if SaveOnChange is set.
' m_IsChangeDetection gates that handler so that value changes made by code during load, revert
' and reset are never written back.
Imports System.Drawing
Imports System.Windows.Forms
Imports Quavitix.CERP.LibDatabase

''' <summary>
''' Mit Hilfe dieser Checkbox kann ein Wert aus globalen Einstellungen bearbeitet werden
''' (muss die entsprechende Checkboxvariable nicht noch über eine Custom-Anweisung on Check-/Uncheck-Events abfragen)
''' </summary>
Public Class CERPDatabaseSettingsCheckBox : Inherits Janus.Windows.EditControls.UICheckBox
    Implements ICERPApplicationSettingsControl
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    ''' <summary>
    ''' Stays False until OnCreateControl has loaded the setting, so the Checked assignment in
    ''' UpdateControl does not count as a user change.
    ''' </summary>
    Private m_IsChangeDetection As Boolean = False

    ''' <summary>
    ''' Only created in OnCreateControl when not in design mode. UpdateControl, the CheckedChanged
    ''' handler, Save and the reset command all rely on it being created first.
    ''' </summary>
    Private m_setting As CERPDatabaseSetting
    ''' <summary>
    ''' Only controls whether the separator and reset entries appear in the context menu. The
    ''' control's Enabled property is never changed, so right-click still works on read-only
    ''' settings.
    ''' </summary>
    Private m_enabled As Boolean = True

    ' These properties must be specified in the designer
    Public Property SettingsKey As String = ""

    ''' <summary>
    ''' Passed to Conv.ToBool as the default when converting the loaded CurrentValue.
    ''' </summary>
    Public Property SettingsValueDefault As Boolean = False

    ''' <summary>
    ''' When False, the CheckedChanged handler only sets NewValue, and the caller must call Save
    ''' through the interface.
    ''' </summary>
    Public Property SaveOnChange As Boolean = True

    ''' <summary>
    ''' When Nothing, OnCreateControl falls back to the application's ContentDatabase.
    ''' </summary>
    Public Property Database As Sql.CERPSqlDatabase = Nothing

    Public Property DatabaseConnection As Sql.SharedConnection = Nothing

    ''' <summary>
    ''' Handed unchanged to m_setting.Load.
    ''' </summary>
    Public Property SettingsTable As Sql.CERPSqlDataObject = Nothing

    ' Constructors
    Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' Clicks are toggled manually in OnMouseClick, so a right-click can open the menu without
        ' changing the value.
        Me.AutoCheck = False

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Constructor for creating the control in code; the connection may stay Nothing.
    ''' </summary>
    Sub New(db As Sql.CERPSqlDatabase, Optional conn As Sql.SharedConnection = Nothing)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Me.Database = db
        Me.DatabaseConnection = conn
        Me.AutoCheck = False

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub OnCreateControl()

        MyBase.OnCreateControl()

        ' Loading is skipped in the designer, where no database or application instance exists to
        ' read from.
        If Not Me.DesignMode AndAlso Not System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then

            ' Evt. Event-Callbacks sperren
            m_IsChangeDetection = False

            ' Unterstuetzen noch nicht angeben der Datenbank
            Dim db As Sql.CERPSqlDatabase = Me.Database
            ' The fallback applies only when a running application instance exists; otherwise db
            ' stays Nothing and is passed on as is.
            If db Is Nothing AndAlso CERPApplication.Instance IsNot Nothing Then
                db = CERPApplication.Instance.ContentDatabase
            End If

            ' Engine bauen (Lesen kein sofortiges Laden minfestens diese Settings ueber Anwendungsstart gecacht!)
            m_setting = New CERPDatabaseSetting With {.Database = db, .DatabaseConnection = Me.DatabaseConnection, .SettingKey = Me.SettingsKey}

            ' Setting laden
            m_setting.Load(Me.SettingsTable)

            ' GUI anpassen
            Me.UpdateControl()

            ' Evt. Event-Callbacks freigeben
            m_IsChangeDetection = True

        End If
    End Sub


    ''' <summary>
    ''' Passt die GUI an
    ''' </summary>
    Protected Sub UpdateControl()

        ' Wert and GUI setzen
        Me.Checked = Quavitix.CERP.LibSystem.Conv.ToBool(m_setting.CurrentValue, Me.SettingsValueDefault)

        ' Rechte
        If m_setting.IsError = False AndAlso (m_setting.Rights And CERPDatabaseSetting.SettingRights.CanWrite) > 0 Then
            ' With write rights the text is drawn normally. Without them, or on a load error, it
            ' is drawn gray, but clicks still reach the handler, which reverts them.
            Me.ForeColor = System.Drawing.SystemColors.ControlText
            m_enabled = True
        Else
            Me.ForeColor = System.Drawing.SystemColors.GrayText
            m_enabled = False
        End If

        ' Kontextmenü
        Dim info1 As String = ""
        Dim info2 As String = ""
        ' A load error wins over the rights checks and shows the error message instead of a rights
        ' text.
        If m_setting.IsError Then
            info1 = "Diese Einstellung ist nicht verfügbar (" & m_setting.ErrorMsg & ")"
        Else
            If (m_setting.Rights And CERPDatabaseSetting.SettingRights.CanWrite) > 0 Then
                info1 = "Diese Einstellung kann von Ihnen verändert werden"
                If m_setting.IsPreload Then
                    info2 = "Das Ändern dieser Einstellung erfordert einen Neustart der Anwendung"
                End If
            ElseIf (m_setting.Rights And CERPDatabaseSetting.SettingRights.CanRead) > 0 Then
                info1 = "Diese Einstellung ist schreibgeschützt"
            Else
                info1 = "Diese Einstellung ist nicht verfügbar"
            End If

        End If

        ' Kontextmenü
        Me.m_ctx.Commands.Clear()
        ' The menu is rebuilt on every call: a fixed global-setting note, the rights line, and the
        ' restart note only for preloaded writable settings.
        Dim info As New Janus.Windows.UI.CommandBars.UICommand("info_setting", "Dies ist eine globale Einstellung für alle Benutzer")
        info.CommandType = CType(0, Janus.Windows.UI.CommandBars.CommandType)
        Me.m_ctx.Commands.Add(info)

        info = New Janus.Windows.UI.CommandBars.UICommand("info_rights", info1)
        info.CommandType = CType(0, Janus.Windows.UI.CommandBars.CommandType)
        Me.m_ctx.Commands.Add(info)

        If info2.Length > 0 Then
            info = New Janus.Windows.UI.CommandBars.UICommand("info_preload", info2)
            info.CommandType = CType(0, Janus.Windows.UI.CommandBars.CommandType)
            Me.m_ctx.Commands.Add(info)
        End If

        ' Separator and reset entries are added only when the user may write the setting.
        If m_enabled Then
            Dim cmd As Janus.Windows.UI.CommandBars.UICommand = New Janus.Windows.UI.CommandBars.UICommand("sep01", "")
            cmd.CommandType = CType(10, Janus.Windows.UI.CommandBars.CommandType)
            Me.m_ctx.Commands.Add(cmd)

            cmd = New Janus.Windows.UI.CommandBars.UICommand("reset", "Einstellung zurücksetzen")
            cmd.CommandType = CType(1, Janus.Windows.UI.CommandBars.CommandType)
            Me.m_ctx.Commands.Add(cmd)
        End If

    End Sub

    ''' <summary>
    ''' A right-click opens the menu without toggling. Any other button toggles Checked, which
    ''' raises CheckedChanged.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            m_ctx.Show()
        Else
            MyBase.OnMouseClick(e)
            Me.Checked = Not Me.Checked
        End If
    End Sub

    Private Sub CERPDatabaseSettingsCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.CheckedChanged
        If Not Me.DesignMode AndAlso Not System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then
            If m_IsChangeDetection = False Then Exit Sub

            ' Revert example: the box is unchecked and the user clicks, so Checked becomes True.
            ' Without write rights, oldCheck is False, and the gate is closed so the revert does
            ' not re-enter this check.
            If m_setting.IsError OrElse (m_setting.Rights And CERPDatabaseSetting.SettingRights.CanWrite) = 0 Then
                Dim oldCheck As Boolean = Not Me.Checked
                m_IsChangeDetection = False

                Me.Checked = oldCheck

                m_IsChangeDetection = True
                Exit Sub
            End If

            ' Set New Value
            m_setting.NewValue = If(Me.Checked = True, 1, 0)
            If Me.SaveOnChange = True Then
                Me.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Interface-Implementierung: Einstellung speichern
    ''' </summary>
    Public Function Save() As ApplicationSettingsTypes.SaveResult Implements ICERPApplicationSettingsControl.Save
        ' The result of the setting's own Save is returned, so callers see whether the write
        ' succeeded.
        Return m_setting.Save(Nothing)
    End Function

    ''' <summary>
    ''' Interface-Implementierung: Neue Appearance setzen
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
        ' Styles the command manager behind the context menu; bDontStyle is not used.
        LibSystem.CERPAppearance.Set(Me.CommandManager, False)
    End Sub

    ''' <summary>
    ''' Interface-Implementierung: Abschluss der Appearance (keine Aktion)
    ''' </summary>
    Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Private Sub m_ctx_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles m_ctx.CommandClick
        ' Keys are compared in lower case, and only "reset" has an action; the info entries do
        ' nothing when clicked.
        Select Case e.Command.Key.ToLower
            Case "reset"
                ' Reset auf no Value
                m_setting.Reset()
                ' The gate is closed while UpdateControl shows the reset value, so showing it does
                ' not store it again as NewValue.
                m_IsChangeDetection = False
                Me.UpdateControl()
                m_IsChangeDetection = True
        End Select
    End Sub


End Class

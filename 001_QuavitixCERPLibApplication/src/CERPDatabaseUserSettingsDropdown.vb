' Dropdown that shows and edits one per-user database setting, named by SettingsKey and matched to
' item keys. When the control is created it loads the setting, selects the stored value, and sets
' the read-only state and the right-click menu through UpdateControl. Later selection changes
' become the setting's pending value and, with SaveOnChange, are written at once. The
' m_IsChangeDetection flag is switched off around every selection the code makes itself, so only
' user choices reach the setting. SettingsKey, the default and any database must be set before the
' control is created.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql

Public Class CERPDatabaseUserSettingsDropdown
    Inherits Janus.Windows.EditControls.UIComboBox
    Implements ICERPApplicationSettingsControl
    Implements IAppearanceCustom


    '#####################################################################
    '#####################################################################
    '#####################################################################
    'ICERPApplicationSettingsControl


    Private m_IsChangeDetection As Boolean = False
    ''' <summary>
    ''' Created in OnCreateControl; it stays Nothing before that and at design time, which the
    ''' change handler checks for.
    ''' </summary>
    Private m_setting As CERPDatabaseUserSetting



    Public Property SettingsKey As String = ""
    ''' <summary>
    ''' Sent to the server as the default and also given to Conv.ToString as the fallback when
    ''' selecting the loaded value.
    ''' </summary>
    Public Property SettingsValueDefault As Object = ""
    Public Property SaveOnChange As Boolean = True


    'Online-Datenbankverbindung (optional, sonst wird die Content-Datenbank von CERPApplication.Instance verwendet)
    Public Property Database As CERPSqlDatabase = Nothing
    Public Property DatabaseConnection As SharedConnection = Nothing


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(db As CERPSqlDatabase, Optional conn As SharedConnection = Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Database = db
        DatabaseConnection = conn

    End Sub

    Protected Overrides Sub OnCreateControl()

        MyBase.OnCreateControl()

        ' Stops here in the designer, so opening a form in the designer never queries the
        ' database.
        If Me.DesignMode = True OrElse System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then Exit Sub

        ' Detection stays off while the loaded value is being selected, so loading is not taken
        ' for an edit.
        m_IsChangeDetection = False

        ' An explicitly supplied database wins; otherwise the application's content database is
        ' used. With neither, Load records an error instead of throwing.
        Dim db As CERPSqlDatabase = Database
        If db Is Nothing AndAlso CERPApplication.Instance IsNot Nothing Then db = CERPApplication.Instance.ContentDatabase

        m_setting = New CERPDatabaseUserSetting() With {
            .Database = db,
            .DatabaseConnection = Me.DatabaseConnection,
            .SettingKey = Me.SettingsKey,
            .SettingDefaultValue = SettingsValueDefault
        }
        m_setting.Load()

        UpdateControl()

        m_IsChangeDetection = True
    End Sub


    Public Sub UpdateControl()

        ' Selection is by item key, so a value that matches no item yet is picked up later when
        ' AddItem re-applies it.
        MyBase.SelectedValue = Conv.ToString(m_setting.CurrentValue, Conv.ToString(SettingsValueDefault, ""))

        ' Editable only if Load succeeded. Because a successful Load grants write together with
        ' read, a failed Load is what makes the control read-only and gray.
        If m_setting.IsError = False AndAlso (m_setting.Rights And CERPDatabaseUserSetting.SettingRights.CanWrite) > 0 Then
            MyBase.ReadOnly = False
        Else
            MyBase.ReadOnly = True
            MyBase.ForeColor = SystemColors.GrayText
        End If


        Dim ttip1 As String = ""
        Dim ttip2 As String = ""

        ' The chosen text becomes a label in the right-click menu rather than a tooltip.
        If m_setting.IsError = True Then
            ttip1 = "Diese Einstellung ist nicht verfügbar (" & m_setting.ErrorMsg & ")"
        Else
            If (m_setting.Rights And CERPDatabaseUserSetting.SettingRights.CanWrite) > 0 Then
                ttip1 = "Diese Einstellung kann von Ihnen verändert werden"
            Else
                If (m_setting.Rights And CERPDatabaseUserSetting.SettingRights.CanRead) > 0 Then
                    ttip1 = "Diese Einstellung ist schreibgeschützt"
                Else
                    ttip1 = "Diese Einstellung ist nicht verfügbar"
                End If
            End If
        End If


        ' The menu is rebuilt on every call, so the reset action appears only while the control is
        ' editable.
        m_ctx.Commands.Clear()

        Dim itm1 As New Janus.Windows.UI.CommandBars.UICommand("info_setting", "Dies ist eine benutzerspezifische datenbankbasierte Einstellung für Ihren Benutzer")
        itm1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        m_ctx.Commands.Add(itm1)

        Dim itm3 As New Janus.Windows.UI.CommandBars.UICommand("info_rights", ttip1)
        itm3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        m_ctx.Commands.Add(itm3)

        If ttip2.Length > 0 Then
            Dim itm4 As New Janus.Windows.UI.CommandBars.UICommand("info_preload", ttip2)
            itm4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
            m_ctx.Commands.Add(itm4)
        End If

        If MyBase.ReadOnly = False Then
            Dim itmSep01 As New Janus.Windows.UI.CommandBars.UICommand("sep01", "")
            itmSep01.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
            m_ctx.Commands.Add(itmSep01)

            Dim itm2reset As New Janus.Windows.UI.CommandBars.UICommand("reset", "Einstellung zurücksetzen")
            itm2reset.CommandType = Janus.Windows.UI.CommandBars.CommandType.Action
            m_ctx.Commands.Add(itm2reset)
        End If

    End Sub

    ''' <summary>
    ''' A right click opens the info menu instead of the normal click handling.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            m_ctx.Show()
        Else
            MyBase.OnMouseClick(e)
        End If
    End Sub

    Private Sub CERPDatabaseSettingsDropdown_SelectedValueChanged(sender As Object, e As EventArgs) Handles MyBase.SelectedValueChanged

        If Me.DesignMode = True OrElse System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then Exit Sub

        If m_IsChangeDetection = False Then Exit Sub
        If m_setting Is Nothing Then Exit Sub


        ' Stored as pending. With SaveOnChange off, the caller must call Save later; the result of
        ' the immediate save is discarded here.
        m_setting.NewValue = MyBase.SelectedValue
        If SaveOnChange = True Then Save()
    End Sub

    Public Function Save() As ApplicationSettingsTypes.SaveResult Implements ICERPApplicationSettingsControl.Save

        Return m_setting.Save()

    End Function

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(CommandManager, False)

    End Sub
    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    ''' <summary>
    ''' Reset restores the loaded value in the setting, then re-selects it with detection off, so
    ''' the re-selection is not recorded as a new edit.
    ''' </summary>
    Private Sub m_ctx_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles m_ctx.CommandClick

        Select Case e.Command.Key.ToLower
            Case "reset"
                m_setting.Reset()
                m_IsChangeDetection = False
                UpdateControl()
                m_IsChangeDetection = True
        End Select

    End Sub

    ''' <summary>
    ''' Wheel events are marked handled and not passed to the base class, so scrolling over the
    ''' control cannot change the setting.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        CType(e, Global.System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

    Public Sub AddItem(key As Object, text As String)

        Me.Items.Add(text, key)

        ' Setting the value to Nothing and back forces the combo to match the current value
        ' against the grown list. For example, a stored key "B" loaded before item "B" existed is
        ' selected once that item is added, and this does not count as an edit.
        m_IsChangeDetection = False
        Dim v As Object = Me.SelectedValue
        Me.SelectedValue = Nothing
        Me.SelectedValue = v
        m_IsChangeDetection = True

    End Sub


End Class

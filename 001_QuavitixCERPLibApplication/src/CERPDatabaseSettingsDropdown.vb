' A Janus combo box that shows and edits one global database setting. When the control is created
' outside design mode, it builds a CERPDatabaseSetting from the key, database and connection,
' loads it, and shows its value. After that, each selection the user makes becomes the setting's
' NewValue. The new value is saved at once when SaveOnChange is set. The shared flag
' m_IsChangeDetection is switched off around every selection change made in code, so only user
' choices reach the setting. A right-click context menu reports access rights and offers a reset.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.ComponentModel
Imports Janus.Windows.UI.CommandBars

Public Class CERPDatabaseSettingsDropdown
    Inherits Janus.Windows.EditControls.UIComboBox
    Implements ICERPApplicationSettingsControl, Quavitix.CERP.LibSystem.IAppearanceCustom

    ''' <summary>
    ''' Starts false, so SelectedValueChanged ignores changes until OnCreateControl has created and
    ''' loaded m_setting.
    ''' </summary>
    Private m_IsChangeDetection As Boolean = False


#Region "Properties"
    Public Property SettingsKey As String = ""
    Public Property SettingsValueDefault As Object = ""
    Public Property SaveOnChange As Boolean = True

    Public Property Database() As Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase = Nothing
    Public Property DatabaseConnection() As SharedConnection = Nothing
    Public Property SettingsTable() As CERPSqlDataObject = Nothing
#End Region

    ''' <summary>
    ''' Kontruktor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Kontruktor
    ''' </summary>
    ''' <param name="db">Datenbank</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal db As CERPSqlDatabase, Optional ByVal conn As SharedConnection = Nothing)
        InitializeComponent()
        Me.Database = db
        Me.DatabaseConnection = conn

    End Sub

#Region "Initialisation"
    ''' <summary>
    ''' Handle loading
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        If Not Me.DesignMode Then
            If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
                Return
            End If

            m_IsChangeDetection = False
            Dim db = Me.Database
            ' A database given through the constructor or property takes priority over the
            ' application's content database.
            If db Is Nothing AndAlso CERPApplication.Instance IsNot Nothing Then db = CERPApplication.Instance.ContentDatabase

            m_setting = New CERPDatabaseSetting With {
                .Database = db,
                .DatabaseConnection = Me.DatabaseConnection,
                .SettingKey = Me.SettingsKey
            }
            m_setting.Load(Me.SettingsTable)
            UpdateControl()
            ' Detection is enabled only after UpdateControl has set the loaded value, so loading
            ' never writes the setting back.
            m_IsChangeDetection = True
        End If
    End Sub

    ''' <summary>
    ''' Aktualisiert das UI.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub UpdateControl()
        ' The text of the current value is used, with the text of SettingsValueDefault passed as
        ' the second argument to the conversion.
        Me.SelectedValue = Conv.ToString(m_setting.CurrentValue, Conv.ToString(Me.SettingsValueDefault, ""))
        ' Rights is tested as a bit mask. The control is editable only when loading succeeded and
        ' the RIGHT_WRITE bit is set; otherwise it is read-only and greyed.
        If Not m_setting.IsError AndAlso (m_setting.Rights And CERPDatabaseSetting.RIGHT_WRITE) > 0 Then
            Me.ReadOnly = False
        Else
            Me.ReadOnly = True
            Me.ForeColor = SystemColors.GrayText
        End If

        'Kontextmenu aufbauen

        Dim rightmessage As String = ""
        Dim preloadMessage As String = ""
        If m_setting.IsError Then
            rightmessage = "Diese Einstellung ist nicht verfügbar (" & m_setting.ErrorMsg & ")"
        Else
            If (m_setting.Rights And CERPDatabaseSetting.RIGHT_WRITE) > 0 Then
                rightmessage = "Diese Einstellung kann von Ihnen verändert werden"
                If m_setting.IsPreload Then preloadMessage = "Das Ändern dieser Einstellung erfordert einen Neustart der Anwendung"
            ElseIf (m_setting.Rights And CERPDatabaseSetting.RIGHT_READ) > 0 Then
                rightmessage = "Diese Einstellung ist schreibgeschützt"
            Else
                rightmessage = "Diese Einstellung ist nicht verfügbar"
            End If
        End If

        ' The menu is rebuilt on every call, so after a reset it shows the current rights again.
        m_ctx.Commands.Clear()
        Dim info As New UICommand("info_setting", "Dies ist eine globale Einstellung für alle Benutzer") With {.CommandType = CommandType.Label}
        m_ctx.Commands.Add(info)
        Dim infoR As New UICommand("info_rights", rightmessage) With {.CommandType = CommandType.Label}
        m_ctx.Commands.Add(infoR)
        If preloadMessage.Length > 0 Then
            Dim infoP As New UICommand("info_preload", preloadMessage) With {.CommandType = CommandType.Label}
            m_ctx.Commands.Add(infoP)
        End If

        ' Reset is offered only when the control is editable, so read-only settings cannot be
        ' reset from here.
        If Not Me.ReadOnly Then
            Dim sep As New UICommand("sep01", "") With {.CommandType = CommandType.Separator}
            m_ctx.Commands.Add(sep)
            Dim reset As New UICommand("reset", "Einstellung zurücksetzen") With {.CommandType = CommandType.Action}
            m_ctx.Commands.Add(reset)
        End If
    End Sub

    ''' <summary>
    ''' A right click opens the custom menu and skips the base handling; other buttons behave
    ''' normally.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            m_ctx.Show()
        Else
            MyBase.OnMouseClick(e)
        End If
    End Sub
#End Region

#Region "Change"
    Private Sub CERPDatabaseSettingsDropdown_SelectedValueChanged(sender As Object, e As EventArgs) Handles Me.SelectedValueChanged
        If Me.DesignMode Then
            Return
        End If
        If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
            Return
        End If

        ' Changes made in code during load, reset or AddItem arrive here with the flag off and are
        ' ignored.
        If Not m_IsChangeDetection Then Return
        m_setting.NewValue = Me.SelectedValue
        ' Without SaveOnChange, the new value stays pending until the owner calls Save.
        If SaveOnChange Then Save()
    End Sub

    Public Function Save() As ApplicationSettingsTypes.SaveResult Implements ICERPApplicationSettingsControl.Save
        Return m_setting.Save(Nothing)
    End Function
#End Region

#Region "Appearance"
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(CommandManager, False)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub
#End Region

#Region "Setting Manament"
    ''' <summary>
    ''' Stays Nothing until OnCreateControl runs, so methods that use it need the control to have
    ''' been created.
    ''' </summary>
    Dim m_setting As CERPDatabaseSetting
    Private Sub m_ctx_CommandClick(sender As Object, e As CommandEventArgs) Handles m_ctx.CommandClick
        Select Case e.Command.Key.ToLower
            Case "reset"
                ' After the reset, the display is refreshed with detection off, so the restored
                ' value is not saved again as a user change.
                m_setting.Reset()
                m_IsChangeDetection = False
                UpdateControl()
                m_IsChangeDetection = True
        End Select
    End Sub


#End Region
    Protected Overrides Sub OnMouseWheel(e As System.Windows.Forms.MouseEventArgs)
        ' Marks every wheel event as handled and skips the base call, so scrolling over the box
        ' never changes the selection.
        DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' The text is shown and the key is the item's value. Clearing and then restoring SelectedValue
    ''' makes the control apply a previously set value that may only now have a matching item.
    ''' Detection is off meanwhile, so this does not save.
    ''' </summary>
    Public Sub AddItem(key As Object, text As String)
        Me.Items.Add(text, key)
        m_IsChangeDetection = False
        Dim selval = Me.SelectedValue
        Me.SelectedValue = Nothing
        Me.SelectedValue = selval
        m_IsChangeDetection = True

    End Sub
End Class

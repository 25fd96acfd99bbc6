' User control that shows an integer user setting as a multi-select dropdown of bit flags and
' writes the checked combination back to that database setting. Callers add items with AddItem
' before the control is created, because the highest item value limits which flag bits
' UpdateControl scans. At runtime creation it loads the setting, fills the checks through
' UpdateControl and only then turns on change detection. A user's check change sums the checked
' flags into the setting's new value, saves it when SaveOnChange is set and rebuilds the display,
' with m_isUpdating stopping that rebuild from re-entering the change handler.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports Janus.Windows.GridEX

Public Class CERPDatabaseUserSettingsFlagsDropdown
    Implements Quavitix.CERP.LibApplication.ICERPApplicationSettingsControl, Quavitix.CERP.LibSystem.IAppearanceCustom

#Region "Member"
    ''' <summary>
    ''' Stays False until the first UpdateControl in OnCreateControl has run, so the initial filling
    ''' of checks is not taken as a user change.
    ''' </summary>
    Private m_isChangeDetection As Boolean = False

    ''' <summary>
    ''' Set while UpdateControl rewrites the checks, which can raise CheckedValuesChanged.
    ''' </summary>
    Private m_isUpdating As Boolean = False
    Private m_setting As CERPDatabaseUserSetting
    ''' <summary>
    ''' Largest value passed to AddItem; UpdateControl tests flag bits only up to it.
    ''' </summary>
    Private m_maxItemValue As Integer = 0
#End Region

#Region "Properties"
    Public Property MessageIfNone() As String = "Keine"
    Public Property SettingsKey() As String = ""
    Public Property SettingsValueDefault() As Object = ""
    Public Property SaveOnChange() As Boolean = True

    Public Property Database() As CERPSqlDatabase = Nothing
    Public Property DatabaseConnection() As SharedConnection = Nothing
#End Region

#Region "Control Eventhandlers"
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        If Not Me.DesignMode AndAlso Not System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then
            m_isUpdating = False

            Dim db As CERPSqlDatabase = Me.Database
            ' Falls back to the application's content database when no Database was assigned.
            If db Is Nothing AndAlso Not CERPApplication.Instance Is Nothing Then db = CERPApplication.Instance.ContentDatabase
            m_setting = New CERPDatabaseUserSetting With {.Database = db, .DatabaseConnection = Me.DatabaseConnection, .SettingKey = Me.SettingsKey, .SettingDefaultValue = Me.SettingsValueDefault}
            m_setting.Load()

            Me.cmbFlags.DropDownList.GridLines = GridLines.Horizontal
            Me.cmbFlags.DropDownList.SelectedFormatStyle.BackColor = System.Drawing.Color.Empty
            Me.cmbFlags.DropDownList.SelectedInactiveFormatStyle.BackColor = System.Drawing.Color.Empty

            UpdateControl()

            m_isChangeDetection = True
        End If
    End Sub
#End Region

#Region "Methods"
    Public Sub UpdateControl()
        If m_isUpdating Then Return
        m_isUpdating = True

        ' Get current user settings value
        Dim value As Integer = CERP.LibSystem.Conv.ToInteger(If(m_setting.IsChanged = True, m_setting.NewValue, m_setting.CurrentValue), CERP.LibSystem.Conv.ToInteger(SettingsValueDefault, 0))

        ' Editable only when the setting loaded without error and its rights include
        ' AllowToChange; otherwise read-only and grayed.
        If Not m_setting.IsError AndAlso (m_setting.Rights And ApplicationSettingsTypes.Rights.AllowToChange) > 0 Then
            Me.cmbFlags.ReadOnly = False
        Else
            Me.cmbFlags.ReadOnly = True
            ' No Permission so gray out control
            Me.ForeColor = System.Drawing.SystemColors.GrayText
        End If

        Me.cmbFlags.Text = ""
        Me.cmbFlags.ForeColor = SystemColors.ControlText
        If Not Me.cmbFlags.Values Is Nothing Then Me.cmbFlags.Values.Clear()

        Dim tmpFlag As Integer = 0
        Dim tmpAny As Boolean = False
        Me.cmbFlags.CheckedValues = New Object() {}
        Dim tmpCheckedValues As New List(Of Object)
        ' Walks 0, 1, 2, 4, ... up to m_maxItemValue, collecting each bit set in value; e.g. items
        ' 1, 2, 4 and value 5 give checks 1 and 4, while 0 never matches.
        Do Until tmpFlag > m_maxItemValue
            If (value And tmpFlag) > 0 Then
                tmpCheckedValues.Add(tmpFlag)
                tmpAny = True
            End If
            If tmpFlag = 0 Then
                tmpFlag = 1
            Else
                tmpFlag *= 2
            End If
            ' Runs on every pass, so after the loop the text and colour show whether any bit
            ' matched, with MessageIfNone grayed when none did.
            If tmpAny = False Then
                Me.cmbFlags.Text = Me.MessageIfNone
                Me.cmbFlags.ForeColor = System.Drawing.SystemColors.GrayText
            Else
                Me.cmbFlags.ForeColor = SystemColors.ControlText
            End If
        Loop

        ' CheckedValues was already reset to an empty array above, so it is replaced only when
        ' something matched.
        If tmpCheckedValues.Count > 0 Then
            Me.cmbFlags.CheckedValues = tmpCheckedValues.ToArray()
        End If

        m_isUpdating = False
    End Sub

    Public Function Save() As ApplicationSettingsTypes.SaveResult Implements Quavitix.CERP.LibApplication.ICERPApplicationSettingsControl.Save
        Return m_setting.Save(Nothing)
    End Function

    Public Sub AddItem(ByVal value As Integer, ByVal text As String)
        ' The row's first cell is left DBNull, followed by the value and the display text.
        Me.cmbFlags.DropDownList.AddItem(New Object() {DBNull.Value, value, text})
        If value > m_maxItemValue Then m_maxItemValue = value
    End Sub
#End Region

#Region "Interface"
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
    End Sub
    Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub
#End Region

#Region "Flags Dropdown Eventhandlers"
    Private Sub cmbFlags_CheckedValuesChanged(sender As Object, e As EventArgs) Handles cmbFlags.CheckedValuesChanged
        If m_isUpdating Then Return
        If Not m_isChangeDetection Then Return

        ' Sum up the choices of the selection
        Dim tmpValue As Integer = 0
        If Not Me.cmbFlags.CheckedValues Is Nothing Then
            ' For single-bit items the sum equals their combined flags, e.g. checks 1 and 4 give
            ' 5; no checks give 0.
            For Each tmpStep As Integer In Me.cmbFlags.CheckedValues
                tmpValue += tmpStep
            Next
        End If
        m_setting.NewValue = tmpValue

        ' Save new value
        If SaveOnChange = True Then
            Me.Save()
        End If

        ' Redisplays from the setting, so the checks match the stored or pending value.
        UpdateControl()
    End Sub
#End Region

End Class

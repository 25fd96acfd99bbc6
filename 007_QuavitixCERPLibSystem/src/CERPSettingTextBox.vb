' Shows one application setting in a text box, with a status picture next to it. Load fetches the
' setting from the settings singleton, and ChangeDisplay renders it. Typing moves the setting's
' source to Registry and writes the typed text into it. Clicking the picture puts back the XML
' value, deletes the registry value and redraws. A flag raised during ChangeDisplay stops its own
' text writes from counting as user edits. Load has to run before the user types or clicks,
' because those handlers use the loaded setting.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

Public Class CERPSettingTextBox

#Region "Properties"

    Public Property OfficeColorScheme() As OfficeColorScheme
        Get
            Return txtTextbox.OfficeColorScheme
        End Get
        Set(ByVal value As OfficeColorScheme)
            txtTextbox.OfficeColorScheme = value
        End Set
    End Property

    Public Property OfficeCustomColor() As Color
        Get
            Return txtTextbox.OfficeCustomColor
        End Get
        Set(ByVal value As Color)
            txtTextbox.OfficeCustomColor = value
        End Set
    End Property

#End Region

#Region "Member Variables"

    ''' <summary>
    ''' True while ChangeDisplay writes to the controls, so the KeyDown and TextChanged handlers
    ''' ignore those writes.
    ''' </summary>
    Private m_ischangedetectiondisabled As Boolean
    Private m_data As CERPApplicationSetting

#End Region

#Region "Methods"

    Public Sub Load(ByVal key As String, ByVal valuename As String, ByVal defaultvalue As Object)

        m_data = CERPApplicationSettings.GetInstance().GetSetting(key, valuename, defaultvalue)

        ChangeDisplay()

    End Sub

    Private Sub ChangeDisplay()

        m_ischangedetectiondisabled = True

        txtTextbox.Font = New Font("Tahoma", 8, FontStyle.Regular)

        ' Registry and database values show a lit picture and normal text. XML values show a dark
        ' picture and gray text, and stay editable only when they are user settings.
        Select Case m_data.SettingsSource

            Case CERPApplicationSetting.SettingsSources.Registry, CERPApplicationSetting.SettingsSources.DatabaseTable

                picState.Image = My.Resources.Resources.ico_16_led_on

                txtTextbox.ForeColor = SystemColors.ControlText
                ' IIf returns Object, so a Nothing value is shown as an empty box.
                txtTextbox.Text = IIf(m_data.Value Is Nothing, "", m_data.Value)

                txtTextbox.Enabled = True
                txtTextbox.BackColor = SystemColors.Control
                picState.Enabled = True

            Case CERPApplicationSetting.SettingsSources.XMLAppSettings

                picState.Image = My.Resources.Resources.ico_16_led_off

                txtTextbox.ForeColor = SystemColors.GrayText
                txtTextbox.Text = IIf(m_data.Value Is Nothing, "", m_data.Value)

                If m_data.IsUserSetting Then
                    txtTextbox.Enabled = True
                    txtTextbox.BackColor = SystemColors.Control
                    picState.Enabled = True
                Else
                    txtTextbox.Enabled = False
                    picState.Enabled = False
                    txtTextbox.BackColor = Color.WhiteSmoke
                End If

        End Select

        ' The tooltip joins key and value name with a backslash; for example, key "App" and name
        ' "Width" give "App\Width".
        JanusSuperTip.GetSuperTip(txtTextbox).Text = m_data.Key & "\" & m_data.Valuename

        m_ischangedetectiondisabled = False

    End Sub

    Private Sub txtTextbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTextbox.KeyDown

        If m_ischangedetectiondisabled Then Exit Sub

        ' The first keystroke on an XML-backed value empties the box so the user starts fresh. The
        ' source then becomes Registry, so later keys do not clear it again.
        If m_data.SettingsSource = CERPApplicationSetting.SettingsSources.XMLAppSettings Then txtTextbox.Text = ""
        m_data.SettingsSource = CERPApplicationSetting.SettingsSources.Registry
        m_data.Value = txtTextbox.Text
        picState.Enabled = True
        picState.Image = My.Resources.Resources.ico_16_led_on

    End Sub

    Private Sub txtTextbox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTextbox.TextChanged

        If m_ischangedetectiondisabled OrElse m_data Is Nothing Then Exit Sub

        ' KeyDown runs before the text changes; store the text once the change has happened.
        If m_data.SettingsSource = CERPApplicationSetting.SettingsSources.Registry Then m_data.Value = txtTextbox.Text

    End Sub

    ''' <summary>
    ''' Handles clicks on the status picture.
    ''' </summary>
    Private Sub picReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picState.Click

        ' Reverts the value and source to the XML ones and removes the registry override.
        ' ChangeDisplay then redraws with change detection off, so the reset text is not stored as
        ' an edit.
        m_data.Value = m_data.XMLValue
        m_data.SettingsSource = CERPApplicationSetting.SettingsSources.XMLAppSettings
        CERPRegistry.DeleteValue(m_data.Key, m_data.Valuename, CERPRegistry.Hives.UsePredefined)
        ChangeDisplay()

    End Sub

#End Region

End Class

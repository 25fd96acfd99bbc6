''' <summary>
''' Shows a Boolean registry setting as a check box and writes it back as a DWord of 1 or 0. At run
''' time, OnCreateControl reads the stored value into Checked while m_IsChangeDetection is False, so
''' loading does not immediately write the value back. Any later CheckedChanged calls Save when
''' SaveOnChange is set. AutoCheck is turned off, so only OnMouseClick toggles the box, on the left
''' button. The right button shows m_ctx instead, whose entries UpdateControl rebuilds.
''' </summary>
Public Class CERPRegistrySettingsCheckBox
  Inherits Janus.Windows.EditControls.UICheckBox
  Implements ICERPApplicationSettingsControl, Quavitix.CERP.LibSystem.IAppearanceCustom

#Region "Control Initialization"
  Public Sub New()
    ' This call is required by the Component Designer.
    InitializeComponent()
    ' Without this the base control would also toggle on click, and together with OnMouseClick's
    ' own toggle a left click would flip the box twice.
    Me.AutoCheck = False
  End Sub

#End Region

#Region "Properties"
  ''' <summary>
  ''' While False, the CheckedChanged handler returns before saving. OnCreateControl clears it
  ''' around the initial load.
  ''' </summary>
  Private m_IsChangeDetection As Boolean = True

  Public Property RegistryHive() As Quavitix.CERP.LibSystem.CERPRegistry.Hives = Quavitix.CERP.LibSystem.CERPRegistry.Hives.HiveCurrentUser
  Public Property RegistryPath() As String = ""
  Public Property RegistryValueKey() As String = ""
  Public Property RegistrySettingDefault() As Boolean = False
  Public Property SaveOnChange() As Boolean = True
#End Region

#Region "Control Events"
  Protected Overrides Sub OnCreateControl()
    MyBase.OnCreateControl()

    ' Both checks are needed so that the designer neither reads the registry nor shows a run-time
    ' value.
    If Me.DesignMode = False AndAlso ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime Then
      m_IsChangeDetection = False
      ' Assigning Checked raises CheckedChanged, which the cleared flag turns into a no-op.
      Me.Checked = (Quavitix.CERP.LibSystem.CERPRegistry.GetBoolValue(RegistryPath, RegistryValueKey, RegistrySettingDefault, RegistryHive))
      UpdateControl()
      m_IsChangeDetection = True
    End If
  End Sub

  Private Sub CERPRegistrySettingsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CheckedChanged
    If Me.DesignMode = False AndAlso ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime Then
      If Not m_IsChangeDetection Then Exit Sub

      If SaveOnChange Then
        Save()
      End If
    End If
  End Sub

  Public Function Save() As ApplicationSettingsTypes.SaveResult Implements ICERPApplicationSettingsControl.Save
    ' True is stored as 1 and False as 0.
    Quavitix.CERP.LibSystem.CERPRegistry.SetValue(RegistryPath, RegistryValueKey, If(Me.Checked, 1, 0), Microsoft.Win32.RegistryValueKind.DWord, RegistryHive)
    Return ApplicationSettingsTypes.SaveResult.Save_OK
  End Function

#End Region

#Region "UI-Management"
  Private Sub UpdateControl()
    ' Clearing first keeps repeated calls from piling up duplicate entries.
    m_ctx.Commands.Clear()

    ' Setting info (user specific?)
    Dim cmd As New Janus.Windows.UI.CommandBars.UICommand("info_setting", "Dies ist eine benutzerspezifische Einstellung für Ihren Benutzer")
    cmd.CommandType = Janus.Windows.UI.CommandBars.CommandType.Command
    m_ctx.Commands.Add(cmd)

    ' Setting info (rights?)
    cmd = New Janus.Windows.UI.CommandBars.UICommand("info_rights", "Diese Einstellung kann von Ihnen verändert werden")
    cmd.CommandType = Janus.Windows.UI.CommandBars.CommandType.Command
    m_ctx.Commands.Add(cmd)
  End Sub

  Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = Windows.Forms.MouseButtons.Right Then
      m_ctx.Show()
    Else
      MyBase.OnMouseClick(e)

      If e.Button = Windows.Forms.MouseButtons.Left Then
        ' The toggle raises CheckedChanged, so a left click saves at once when SaveOnChange is
        ' set.
        Me.Checked = Not Me.Checked
      End If
    End If
  End Sub
#End Region

#Region "Appearance"

  Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
    ' bDontStyle is ignored, and styling goes through the CommandManager.
    Quavitix.CERP.LibSystem.CERPAppearance.Set(Me.CommandManager, False)
  End Sub

  Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished

  End Sub
#End Region

End Class

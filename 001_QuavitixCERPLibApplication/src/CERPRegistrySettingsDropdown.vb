' Ties a drop-down list to one registry value of a configurable RegistryValueKind. Callers fill it
' through AddItem with key/text pairs, where the key is the value stored in the registry. At run
' time, OnCreateControl selects the stored value while m_IsChangeDetection is False, so the load
' is not written back. After that, each SelectedValueChanged saves through Save if SaveOnChange is
' set. A right click shows m_ctx, and the mouse wheel is swallowed.
Imports System.ComponentModel

Public Class CERPRegistrySettingsDropdown
  Inherits Janus.Windows.EditControls.UIComboBox
  Implements ICERPApplicationSettingsControl, Quavitix.CERP.LibSystem.IAppearanceCustom

#Region "Control Initialization"
  Public Sub New()
    ' This call is required by the Component Designer.
    InitializeComponent()
    ' DropDownList allows only listed items. ComboStyle is shadowed below and hidden from the
    ' designer and serialization, so this setting is not overridden there.
    Me.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
  End Sub
#End Region

#Region "Properties"
  ''' <summary>
  ''' While False, the SelectedValueChanged handler returns without saving.
  ''' </summary>
  Private m_IsChangeDetection As Boolean = True

  ''' <summary>
  ''' Used only when writing. Item keys should match it, for example Integer keys with DWord, or the
  ''' loaded value will not select an item.
  ''' </summary>
  Public Property RegistryValueKind() As Microsoft.Win32.RegistryValueKind = Microsoft.Win32.RegistryValueKind.String
  Public Property RegistryHive() As Quavitix.CERP.LibSystem.CERPRegistry.Hives = Quavitix.CERP.LibSystem.CERPRegistry.Hives.HiveCurrentUser
  Public Property RegistryPath() As String = ""
  Public Property RegistryValueKey() As String = ""
  ''' <summary>
  ''' Passed to GetValue as the fallback. Its type should match the item keys for the same reason.
  ''' </summary>
  Public Property RegistrySettingDefault() As Object = ""
  Public Property SaveOnChange() As Boolean = True

  ' Hide some properties
  <Browsable(False), EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Shadows Property ComboStyle() As Janus.Windows.EditControls.ComboStyle
    Get
      Return MyBase.ComboStyle
    End Get
    Set(ByVal Value As Janus.Windows.EditControls.ComboStyle)
      MyBase.ComboStyle = Value
    End Set
  End Property
#End Region

#Region "Control Events"

  Protected Overrides Sub OnCreateControl()
    MyBase.OnCreateControl()

    If Me.DesignMode = False AndAlso ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime Then
      m_IsChangeDetection = False
      ' The stored value is handed over with the type it was read as, so integer keys match DWord values.
      Me.SelectedValue = Quavitix.CERP.LibSystem.CERPRegistry.GetValue(RegistryPath, RegistryValueKey, RegistrySettingDefault, RegistryHive)
      ' This runs only after the value is set, so the flag is restored last.
      UpdateControl()
      m_IsChangeDetection = True
    End If
  End Sub

  Private Sub CERPRegistrySettingsComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedValueChanged
    If Me.DesignMode = False AndAlso ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime Then
      ' This also suppresses the changes made by AddItem while the flag is False.
      If Not m_IsChangeDetection Then Exit Sub

      If SaveOnChange Then
        Save()
      End If
    End If
  End Sub

  Public Function Save() As ApplicationSettingsTypes.SaveResult Implements ICERPApplicationSettingsControl.Save
    ' The selected item's key, not its text, is written with RegistryValueKind.
    Quavitix.CERP.LibSystem.CERPRegistry.SetValue(RegistryPath, RegistryValueKey, Me.SelectedValue, RegistryValueKind, RegistryHive)
    Return ApplicationSettingsTypes.SaveResult.Save_OK
  End Function


  ''' <summary>
  ''' Add an item to the dropdown-menu
  ''' </summary>
  ''' <param name="key">key of the object (entry)</param>
  ''' <param name="text">text of the object (entry)</param>
  ''' <remarks></remarks>
  Public Sub AddItem(ByVal key As Object, ByVal text As String)
    ' The text is shown and the key becomes the item's value.
    Me.Items.Add(text, key)

    ' Update the control
    Dim key_current As Object = Me.SelectedValue
    ' Resetting to Nothing makes the next assignment a real change, so the current value is
    ' matched again against the list, which now includes the new item. This lets a value loaded
    ' before its item existed appear. Outside loading, the events raised here can trigger Save.
    Me.SelectedValue = Nothing
    Me.SelectedValue = key_current
  End Sub
#End Region

#Region "UI-Management"

  Private Sub UpdateControl()
    ' Cleared first so that repeated calls do not duplicate entries.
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

#End Region

#Region "Appearance"

  Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
    Quavitix.CERP.LibSystem.CERPAppearance.Set(Me.CommandManager, False)
  End Sub

  Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished

  End Sub

  Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = Windows.Forms.MouseButtons.Right Then
      ' m_ctx is shown instead of the base click handling.
      m_ctx.Show()
    Else
      MyBase.OnMouseClick(e)
    End If
  End Sub

  Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
    ' Marking the wheel event handled without calling the base keeps scrolling over the control
    ' from changing the selection, and so from saving.
    CType(e, HandledMouseEventArgs).Handled = True
  End Sub

#End Region

End Class

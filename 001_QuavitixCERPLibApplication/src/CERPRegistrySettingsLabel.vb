Public Class CERPRegistrySettingsLabel
  Inherits System.Windows.Forms.Label
  Implements ICERPApplicationSettingsControl, Quavitix.CERP.LibSystem.IAppearanceCustom

  ' This label is only for displaying the registry key. This Control does not modify the registry.
  ' But it must implement the interface to be displayed at the settings window.


#Region "Control Events"
  ''' <summary>
  ''' Nothing is written. Reporting Save_OK lets the settings screen save all its controls alike.
  ''' </summary>
  Public Function Save() As ApplicationSettingsTypes.SaveResult Implements ICERPApplicationSettingsControl.Save
    Return ApplicationSettingsTypes.SaveResult.Save_OK
  End Function
#End Region

#Region "UI-Management"

#End Region


#Region "Appearance"

  Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
    ' The label takes the panel background colour. Unlike the other controls, it has no command
    ' manager to style.
    BackColor = Quavitix.CERP.LibSystem.CERPAppearance.GetPanelBackgroundColor
  End Sub

  Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished

  End Sub

#End Region

End Class

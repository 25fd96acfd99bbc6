''' <summary>
''' Auswahl des Themes (siehe CERPAppearance.InitializeThemeComboBox). Bei eingeschalteter
''' Änderungserkennung wird das gewählte Theme sofort gesetzt und für den Benutzer gespeichert.
''' </summary>
Public Class CERPAppearanceThemeSelector
    Inherits Janus.Windows.EditControls.UIComboBox

    Private m_changedetection As Boolean = False

    Public Sub SetChangeDetection(ByVal enabled As Boolean)
        m_changedetection = enabled
    End Sub

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        If Not m_changedetection OrElse SelectedValue Is Nothing Then Return
        CERPAppearance.SetTheme(SelectedValue.ToString)
        CERPRegistry.SetValue("UserInterface", "Theme", SelectedValue.ToString, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
    End Sub

End Class

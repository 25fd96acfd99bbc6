Namespace CERP.LibControls
''' <summary>
''' Sits beside PanelThread in SocialThread's container and holds only a designer label.
''' </summary>
Public Class SocialThreadLoading
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
End Namespace

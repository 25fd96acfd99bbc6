Namespace CERP.LibControls
''' <summary>
''' User control holding a single DBEditBox with an ellipsis button.
''' </summary>
Public Class DBEditBoxCountries

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
End Namespace

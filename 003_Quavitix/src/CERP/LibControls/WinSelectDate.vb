' Date-picking dialog: the picker starts at the current date and receives focus once the window is
' first shown.
Namespace CERP.LibControls
Public Class WinSelectDate
#Region "Properties"

#End Region
#Region "Constructor"
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        cmbDate.Value = Date.Now

    End Sub
#End Region
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        cmbDate.Focus()
    End Sub

End Class
End Namespace

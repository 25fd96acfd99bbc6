Namespace TORNEVEL.LibControls
Public Class WinCalenderDialog

#Region "Constructor"
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region


    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' Focus needs the form visible, so set it on Shown, not Load.
        cmbStartDate.Focus()
    End Sub

End Class
End Namespace

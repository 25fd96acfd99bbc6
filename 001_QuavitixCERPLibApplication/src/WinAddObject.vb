''' <summary>
''' On load, selects the first type if the type box is enabled.
''' </summary>
Public Class WinAddObject

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If Me.cmbType.Enabled Then Me.cmbType.SelectedIndex = 0
    End Sub

End Class

' Dialog built on the shared OK/Cancel base whose OK and Cancel handlers both only close the form,
' so neither sets a result in this code.
Imports Quavitix.CERP.LibSystem

Public Class WinFilestorageCreateFolder
    Inherits CERPDialog_OKCancel


    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


   
End Class

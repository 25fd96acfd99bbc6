Public Class WinEditText
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel


#Region "Construction"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Hier steht Initialisierungscode nach dem Aufruf von InitializeComponent().

    End Sub
#End Region


    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        txtText.Focus()
        ' Clears any selection after focusing, so typing does not replace the existing text.
        txtText.SelectionLength = 0
    End Sub
End Class

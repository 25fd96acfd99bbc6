' Dialog for editing or viewing a text box of activity addresses, switching to a view-only layout
' when read-only.
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibSystem

Public Class WinActivityAddressesManual
    Inherits CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

    Public Sub New()
        MyBase.New()

        AutoScaleMode = FrameWork.GetAutoScaleMode()
        InitializeComponent()
    End Sub
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' In read-only mode only the cancel button remains, relabelled as the close button.
        If IsReadonly Then
            txtAddresses.ReadOnly = True
            cmdOK.Hide()
            cmdCancel.Text = "Schließen"
        End If
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        ' Put the caret at the start with nothing selected before focusing the box.
        txtAddresses.SelectionStart = 0
        txtAddresses.SelectionLength = 0
        txtAddresses.Focus()
    End Sub
End Class

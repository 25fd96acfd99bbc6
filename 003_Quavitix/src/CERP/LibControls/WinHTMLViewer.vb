' OK dialog whose caption text comes from a shared string resource.
Namespace CERP.LibControls
Public Class WinHTMLViewer
    Inherits LibSystem.CERPDialog_OK

    Sub New()
        InitializeComponent()
        Me.lblDialogCaption.Text = My.Resources.GlobalStrings.html_template
    End Sub
End Class
End Namespace

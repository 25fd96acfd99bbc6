Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBEditBoxCountries
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DBEditBoxCountries))
        Me.txtCountryDescription = New Quavitix.CERP.LibControls.DBEditBox
        Me.SuspendLayout()
        '
        'txtCountryDescription
        '
        resources.ApplyResources(Me.txtCountryDescription, "txtCountryDescription")
        Me.txtCountryDescription.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtCountryDescription.DataColumn = ""
        Me.txtCountryDescription.DataTable = ""
        Me.txtCountryDescription.Name = "txtCountryDescription"
        Me.txtCountryDescription.VisualStyle = CType(6, Janus.Windows.GridEX.VisualStyle)
        '
        'DBEditBoxCountries
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtCountryDescription)
        Me.Name = "DBEditBoxCountries"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCountryDescription As Quavitix.CERP.LibControls.DBEditBox

End Class
End Namespace

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPFolderEmptyMsg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPFolderEmptyMsg))
        Me.Label1 = New System.Windows.Forms.Label
        Me.CERPInfoLabel1 = New Quavitix.CERP.LibControls.CERPInfoLabel
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CERPInfoLabel1
        '
        Me.CERPInfoLabel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CERPInfoLabel1.BackColorGradient = System.Drawing.Color.Empty
        Me.CERPInfoLabel1.BackColorOffice = True
        Me.CERPInfoLabel1.Image = CType(resources.GetObject("CERPInfoLabel1.Image"), System.Drawing.Image)
        Me.CERPInfoLabel1.LabelText = "Dieser Ordner enthält keine Inhalte."
        resources.ApplyResources(Me.CERPInfoLabel1, "CERPInfoLabel1")
        Me.CERPInfoLabel1.Name = "CERPInfoLabel1"
        '
        'CERPFolderEmptyMsg
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CERPInfoLabel1)
        Me.Name = "CERPFolderEmptyMsg"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CERPInfoLabel1 As Quavitix.CERP.LibControls.CERPInfoLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
End Namespace

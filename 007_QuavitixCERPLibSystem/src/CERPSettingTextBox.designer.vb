<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPSettingTextBox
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPSettingTextBox))
        Dim SuperTipSettings1 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTextbox = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.picState = New System.Windows.Forms.PictureBox()
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtTextbox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picState, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtTextbox
        '
        Me.txtTextbox.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        resources.ApplyResources(Me.txtTextbox, "txtTextbox")
        Me.txtTextbox.Name = "txtTextbox"
        SuperTipSettings1.ImageListProvider = Nothing
        resources.ApplyResources(SuperTipSettings1, "SuperTipSettings1")
        Me.JanusSuperTip.SetSuperTip(Me.txtTextbox, SuperTipSettings1)
        Me.txtTextbox.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'picState
        '
        resources.ApplyResources(Me.picState, "picState")
        Me.picState.Name = "picState"
        Me.picState.TabStop = False
        '
        'JanusSuperTip
        '
        Me.JanusSuperTip.AutoPopDelay = 2000
        Me.JanusSuperTip.ImageList = Nothing
        '
        'CERPSettingTextBox
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CERPSettingTextBox"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.picState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents txtTextbox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents picState As System.Windows.Forms.PictureBox

End Class

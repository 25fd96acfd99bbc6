Namespace CERP.LibControls
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class CERPLabelInfobar
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPLabelInfobar))
            Me.TableInfoLabel = New System.Windows.Forms.TableLayoutPanel()
            Me.Picture = New System.Windows.Forms.PictureBox()
            Me.Label = New System.Windows.Forms.Label()
            Me.TableInfoLabel.SuspendLayout()
            CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'TableInfoLabel
            '
            Me.TableInfoLabel.BackColor = System.Drawing.Color.Transparent
            resources.ApplyResources(Me.TableInfoLabel, "TableInfoLabel")
            Me.TableInfoLabel.Controls.Add(Me.Picture, 0, 0)
            Me.TableInfoLabel.Controls.Add(Me.Label, 1, 0)
            Me.TableInfoLabel.Name = "TableInfoLabel"
            '
            'Picture
            '
            resources.ApplyResources(Me.Picture, "Picture")
            Me.Picture.BackColor = System.Drawing.Color.Transparent
            Me.Picture.Name = "Picture"
            Me.Picture.TabStop = False
            '
            'Label
            '
            resources.ApplyResources(Me.Label, "Label")
            Me.Label.Name = "Label"
            '
            'CERPLabelInfobar
            '
            resources.ApplyResources(Me, "$this")
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.SystemColors.ControlDark
            Me.Controls.Add(Me.TableInfoLabel)
            Me.Name = "CERPLabelInfobar"
            Me.TableInfoLabel.ResumeLayout(False)
            Me.TableInfoLabel.PerformLayout()
            CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents TableInfoLabel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Picture As System.Windows.Forms.PictureBox
        Friend WithEvents Label As System.Windows.Forms.Label

    End Class
End Namespace

Namespace TORNEVEL.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TORNEVELLabelColorMarker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TORNEVELLabelColorMarker))
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelBar = New Quavitix.TORNEVEL.LibControls.TORNEVELPanelGradient
        Me.TableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayout
        '
        resources.ApplyResources(Me.TableLayout, "TableLayout")
        Me.TableLayout.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayout.Controls.Add(Me.PanelBar, 0, 0)
        Me.TableLayout.Name = "TableLayout"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PanelBar
        '
        Me.PanelBar.BackColor = System.Drawing.SystemColors.Highlight
        Me.PanelBar.BackgroundGradient = False
        resources.ApplyResources(Me.PanelBar, "PanelBar")
        Me.PanelBar.Name = "PanelBar"
        '
        'TORNEVELLabelColorMarker
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayout)
        Me.Name = "TORNEVELLabelColorMarker"
        Me.TableLayout.ResumeLayout(False)
        Me.TableLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelBar As Quavitix.TORNEVEL.LibControls.TORNEVELPanelGradient

End Class
End Namespace

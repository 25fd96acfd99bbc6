Imports Quavitix.CERP.LibControls.ShellControl

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CerpTreeViewWithFilter
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CerpTreeViewWithFilter))
        Me.PanelDivider = New System.Windows.Forms.Panel()
        Me.TreeView = New Quavitix.CERP.LibControls.CERPTreeView()
        Me.PanelCue = New Quavitix.CERP.LibControls.CERPContainerWithGrid()
        Me.txtFilterTextbox = New Quavitix.CERP.LibControls.ShellControl.CueTextBox()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.PanelCue.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelDivider
        '
        Me.PanelDivider.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PanelDivider, "PanelDivider")
        Me.PanelDivider.Name = "PanelDivider"
        '
        'TreeView
        '
        Me.TreeView.AllowDrop = True
        Me.TreeView.ContextMenuOnRightClick = True
        resources.ApplyResources(Me.TreeView, "TreeView")
        Me.TreeView.HideSelection = False
        Me.TreeView.Name = "TreeView"
        Me.TreeView.SelectNodeOnRightClick = False
        Me.TreeView.ShowLines = False
        Me.TreeView.ShowRootLines = False
        '
        'PanelCue
        '
        Me.PanelCue.BackColor = System.Drawing.SystemColors.Window
        Me.PanelCue.Controls.Add(Me.txtFilterTextbox)
        resources.ApplyResources(Me.PanelCue, "PanelCue")
        Me.PanelCue.Name = "PanelCue"
        Me.PanelCue.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtFilterTextbox
        '
        Me.txtFilterTextbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtFilterTextbox, "txtFilterTextbox")
        Me.txtFilterTextbox.Name = "txtFilterTextbox"
        '
        'Timer
        '
        Me.Timer.Interval = 200
        '
        'CerpTreeViewWithFilter
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TreeView)
        Me.Controls.Add(Me.PanelDivider)
        Me.Controls.Add(Me.PanelCue)
        Me.Name = "CerpTreeViewWithFilter"
        Me.PanelCue.ResumeLayout(False)
        Me.PanelCue.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtFilterTextbox As Quavitix.CERP.LibControls.ShellControl.CueTextBox
    Friend WithEvents TreeView As CERPTreeView
    Friend WithEvents PanelDivider As System.Windows.Forms.Panel
    Friend WithEvents PanelCue As CERPContainerWithGrid
    Friend WithEvents Timer As System.Windows.Forms.Timer
End Class
End Namespace

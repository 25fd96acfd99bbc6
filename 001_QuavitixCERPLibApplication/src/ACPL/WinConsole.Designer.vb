Namespace ACPL
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinConsole
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016Ex

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinConsole))
        Me.ShellOutput = New Quavitix.CERP.LibControls.ShellControl.ShellControl()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.UiCommandBar1 = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.program_stop1 = New Janus.Windows.UI.CommandBars.UICommand("program_stop")
        Me.program_stop = New Janus.Windows.UI.CommandBars.UICommand("program_stop")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(629, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(629, 199), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.ShellOutput)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        '
        'DialogCaptionDescription
        '
        resources.ApplyResources(Me.DialogCaptionDescription, "DialogCaptionDescription")
        '
        'm_updatetimer
        '
        Me.m_updatetimer.Enabled = True
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        '
        'ShellOutput
        '
        Me.ShellOutput.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ShellOutput, "ShellOutput")
        Me.ShellOutput.InitText1 = "ACPL Console"
        Me.ShellOutput.InitText2 = "©2017-2018 Quavitix IT-Solutions."
        Me.ShellOutput.Name = "ShellOutput"
        Me.ShellOutput.Prompt = "acpl>"
        Me.ShellOutput.ShellTextBackColor = System.Drawing.Color.White
        Me.ShellOutput.ShellTextFont = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShellOutput.ShellTextForeColor = System.Drawing.Color.Black
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBar1})
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.program_stop})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("daf1f98b-9349-4174-b3dc-be3bd7c12acc")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        resources.ApplyResources(Me.CommandManager, "CommandManager")
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        Me.CommandManager.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'UiCommandBar1
        '
        Me.UiCommandBar1.CommandManager = Me.CommandManager
        Me.UiCommandBar1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.program_stop1})
        Me.UiCommandBar1.FullRow = True
        resources.ApplyResources(Me.UiCommandBar1, "UiCommandBar1")
        Me.UiCommandBar1.Name = "UiCommandBar1"
        Me.UiCommandBar1.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
        '
        'program_stop1
        '
        resources.ApplyResources(Me.program_stop1, "program_stop1")
        Me.program_stop1.Name = "program_stop1"
        '
        'program_stop
        '
        resources.ApplyResources(Me.program_stop, "program_stop")
        Me.program_stop.Name = "program_stop"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
        Me.LeftRebar1.Name = "LeftRebar1"
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.RightRebar1, "RightRebar1")
        Me.RightRebar1.Name = "RightRebar1"
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBar1})
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Controls.Add(Me.UiCommandBar1)
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        '$this
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.ControlBox = False
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.IsCaptionArea = False
        Me.IsCaptionAreaIcon = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WinConsole"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ShellOutput As LibControls.ShellControl.ShellControl
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents UiCommandBar1 As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents program_stop1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents program_stop As Janus.Windows.UI.CommandBars.UICommand
End Class
End Namespace

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinProgress
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016Ex

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            LibSystem.Memory.DisposeObject(m_png_ok)
            LibSystem.Memory.DisposeObject(m_png_warn)
            LibSystem.Memory.DisposeObject(m_png_error)
            LibSystem.Memory.DisposeObject(m_png_info2)
            LibSystem.Memory.DisposeObject(m_png_info1)
            LibSystem.Memory.DisposeObject(m_png_play)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinProgress))
        Dim gridResult_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.btnCancel = New Janus.Windows.EditControls.UIButton()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelTaskName = New System.Windows.Forms.Panel()
        Me.lblTaskName = New System.Windows.Forms.Label()
        Me.PanelProgress = New System.Windows.Forms.Panel()
        Me.ProgressBar = New CERPProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCompleted = New System.Windows.Forms.Label()
        Me.CerpLine3D1 = New CERPLine3D()
        Me.CerpLine3D2 = New CERPLine3D()
        Me.gridResult = New CERPGridEX()
        Me.linkOpenFile = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTaskName.SuspendLayout()
        Me.PanelProgress.SuspendLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(696, 401), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(695, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.btnCancel)
        Me.PanelContentContainer.Controls.Add(Me.gridResult)
        Me.PanelContentContainer.Controls.Add(Me.CerpLine3D1)
        Me.PanelContentContainer.Controls.Add(Me.PanelProgress)
        Me.PanelContentContainer.Controls.Add(Me.PanelTaskName)
        Me.PanelContentContainer.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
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
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PanelTaskName
        '
        Me.PanelTaskName.BackColor = System.Drawing.Color.Transparent
        Me.PanelTaskName.Controls.Add(Me.lblTaskName)
        Me.PanelTaskName.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelTaskName, "PanelTaskName")
        Me.PanelTaskName.Name = "PanelTaskName"
        '
        'lblTaskName
        '
        resources.ApplyResources(Me.lblTaskName, "lblTaskName")
        Me.lblTaskName.AutoEllipsis = True
        Me.lblTaskName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTaskName.Name = "lblTaskName"
        '
        'PanelProgress
        '
        Me.PanelProgress.BackColor = System.Drawing.Color.Transparent
        Me.PanelProgress.Controls.Add(Me.ProgressBar)
        Me.PanelProgress.Controls.Add(Me.Label3)
        Me.PanelProgress.Controls.Add(Me.lblCompleted)
        resources.ApplyResources(Me.PanelProgress, "PanelProgress")
        Me.PanelProgress.Name = "PanelProgress"
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        Me.ProgressBar.Maximum = 100
        Me.ProgressBar.Minimum = 0
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.PercentageFontSize = 8.0!
        Me.ProgressBar.ShowPercentage = True
        Me.ProgressBar.Value = 0
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblCompleted
        '
        resources.ApplyResources(Me.lblCompleted, "lblCompleted")
        Me.lblCompleted.AutoEllipsis = True
        Me.lblCompleted.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCompleted.Name = "lblCompleted"
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.Line2Color = System.Drawing.SystemColors.Window
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'CerpLine3D2
        '
        resources.ApplyResources(Me.CerpLine3D2, "CerpLine3D2")
        Me.CerpLine3D2.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D2.Line2Color = System.Drawing.SystemColors.Window
        Me.CerpLine3D2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D2.LineWidth = 0
        Me.CerpLine3D2.Name = "CerpLine3D2"
        '
        'gridResult
        '
        Me.gridResult.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridResult.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridResult, "gridResult")
        Me.gridResult.CanPrint = False
        Me.gridResult.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowForTruncatedCellsOnly
        Me.gridResult.ColumnAutoResize = True
        Me.gridResult.ColumnLockIndicator = ""
        Me.gridResult.ColumnLockState = ""
        Me.gridResult.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridResult.DeleteMode = CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(gridResult_DesignTimeLayout, "gridResult_DesignTimeLayout")
        Me.gridResult.DesignTimeLayout = gridResult_DesignTimeLayout
        Me.gridResult.FilterEnterSelectsResult = True
        Me.gridResult.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridResult.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridResult.FirstCursorAsFilter = False
        Me.gridResult.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridResult.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridResult.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridResult.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridResult.GroupByBoxFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridResult.GroupByBoxVisible = False
        Me.gridResult.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridResult.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Classic
        Me.gridResult.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridResult.IndexColumnKey = "id"
        Me.gridResult.Name = "gridResult"
        Me.gridResult.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Normal
        Me.gridResult.RaiseRowDoubleClickOnEnter = True
        Me.gridResult.RaiseRowEnterPressed = True
        Me.gridResult.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.DrawImage
        Me.gridResult.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridResult.SaveColumnSettings = False
        Me.gridResult.SelectedFormatStyle.Alpha = 200
        Me.gridResult.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlphaLevel
        Me.gridResult.SelectionMode = Janus.Windows.GridEX.SelectionMode.One
        Me.gridResult.SelectPreviousEnabled = False
        Me.gridResult.SuppressCellChangeEvents = False
        Me.gridResult.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'linkOpenFile
        '
        resources.ApplyResources(Me.linkOpenFile, "linkOpenFile")
        Me.linkOpenFile.BackColor = System.Drawing.Color.Transparent
        Me.linkOpenFile.Name = "linkOpenFile"
        Me.linkOpenFile.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.linkOpenFile)
        Me.Panel1.Controls.Add(Me.CerpLine3D2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'WinProgress
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.IsCaptionArea = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WinProgress"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelTaskName.ResumeLayout(False)
        Me.PanelTaskName.PerformLayout()
        Me.PanelProgress.ResumeLayout(False)
        Me.PanelProgress.PerformLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Public WithEvents btnCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelTaskName As System.Windows.Forms.Panel
    Friend WithEvents lblTaskName As System.Windows.Forms.Label
    Friend WithEvents PanelProgress As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ProgressBar As CERPProgressBar
    Friend WithEvents CerpLine3D2 As CERPLine3D
    Friend WithEvents CerpLine3D1 As CERPLine3D
    Public WithEvents gridResult As CERPGridEX
    Friend WithEvents lblCompleted As System.Windows.Forms.Label
    Friend WithEvents linkOpenFile As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace

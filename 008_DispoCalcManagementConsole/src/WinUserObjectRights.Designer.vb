<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinUserObjectRights
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinUserObjectRights))
        Dim gridObjectRights_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridObjectRights = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.ctxRights = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.rights_delete = New Janus.Windows.UI.CommandBars.UICommand("rights_delete")
        Me.rights_delete1 = New Janus.Windows.UI.CommandBars.UICommand("rights_delete")
        Me.righs_deny_delete_0 = New Janus.Windows.UI.CommandBars.UICommand("righs_deny_delete_0")
        Me.righs_deny_delete_01 = New Janus.Windows.UI.CommandBars.UICommand("righs_deny_delete_0")
        Me.righs_deny_delete_1 = New Janus.Windows.UI.CommandBars.UICommand("righs_deny_delete_1")
        Me.righs_deny_delete_11 = New Janus.Windows.UI.CommandBars.UICommand("righs_deny_delete_1")
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridObjectRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(475, 232)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(378, 232)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridObjectRights)
        Me.InnerPanelContent.Size = New System.Drawing.Size(577, 215)
        '
        'CerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 211)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(693, 13)
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        '
        'PanelTitle
        '
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(577, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(577, 270), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(577, 270)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(577, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(577, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelContent.Size = New System.Drawing.Size(577, 270)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(488, 32)
        Me.DialogCaption.Text = "Detaillierte Löschberechtigungen"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(469, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(427, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(385, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(342, -1)
        '
        'gridObjectRights
        '
        Me.gridObjectRights.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridObjectRights.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridObjectRights.BuiltInTextsData = resources.GetString("gridObjectRights.BuiltInTextsData")
        Me.gridObjectRights.CanPrint = False
        Me.gridObjectRights.CellToolTip = Janus.Windows.GridEX.CellToolTip.TruncatedText
        Me.gridObjectRights.ColumnAutoResize = True
        Me.gridObjectRights.ColumnLockIndicator = ""
        Me.gridObjectRights.ColumnLockState = ""
        Me.gridObjectRights.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridObjectRights.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.selectedDeleteByUser
        gridObjectRights_DesignTimeLayout.LayoutString = resources.GetString("gridObjectRights_DesignTimeLayout.LayoutString")
        Me.gridObjectRights.DesignTimeLayout = gridObjectRights_DesignTimeLayout
        Me.gridObjectRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridObjectRights.FilterEnterSelectsResult = True
        Me.gridObjectRights.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridObjectRights.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridObjectRights.FirstCursorAsFilter = False
        Me.gridObjectRights.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.AlwaysVisible
        Me.gridObjectRights.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridObjectRights.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridObjectRights.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridObjectRights.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridObjectRights.GroupByBoxVisible = False
        Me.gridObjectRights.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridObjectRights.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridObjectRights.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridObjectRights.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.[Default]
        Me.gridObjectRights.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridObjectRights.IndexColumnKey = "id"
        Me.gridObjectRights.Location = New System.Drawing.Point(0, 0)
        Me.gridObjectRights.Name = "gridObjectRights"
        Me.gridObjectRights.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Regular
        Me.gridObjectRights.RaiseRowEnterPressed = True
        Me.gridObjectRights.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Tile
        Me.gridObjectRights.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridObjectRights.RowFormatStyle.FontName = "Tahoma"
        Me.gridObjectRights.RowFormatStyle.FontSize = 8.0!
        Me.gridObjectRights.SaveColumnSettings = True
        Me.gridObjectRights.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridObjectRights.SelectedFormatStyle.Alpha = 200
        Me.gridObjectRights.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Background
        Me.gridObjectRights.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridObjectRights.SelectPreviousEnabled = False
        Me.gridObjectRights.Size = New System.Drawing.Size(577, 215)
        Me.gridObjectRights.SuppressCellChangeEvents = False
        Me.gridObjectRights.TabIndex = 0
        Me.gridObjectRights.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ColumnNavigation
        Me.gridObjectRights.VisualStyle = Janus.Windows.GridEX.VisualStyle.VS2012
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.rights_delete, Me.righs_deny_delete_0, Me.righs_deny_delete_1})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxRights})
        Me.CommandManager.EditContextMenu.Key = ""
        Me.CommandManager.Id = New System.Guid("54074401-87d7-42b0-8733-18ad7d9a351c")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(577, 0)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 318)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(577, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 318)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 318)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(577, 0)
        '
        'ctxRights
        '
        Me.ctxRights.CommandManager = Me.CommandManager
        Me.ctxRights.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.rights_delete1})
        Me.ctxRights.Key = "ContextMenu1"
        '
        'rights_delete
        '
        Me.rights_delete.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.righs_deny_delete_01, Me.righs_deny_delete_11})
        Me.rights_delete.Key = "rights_delete"
        Me.rights_delete.Name = "rights_delete"
        Me.rights_delete.Text = "Berechtigung für Löschen"
        '
        'rights_delete1
        '
        Me.rights_delete1.Key = "rights_delete"
        Me.rights_delete1.Name = "rights_delete1"
        '
        'righs_deny_delete_0
        '
        Me.righs_deny_delete_0.Key = "righs_deny_delete_0"
        Me.righs_deny_delete_0.Name = "righs_deny_delete_0"
        Me.righs_deny_delete_0.Text = "Löschen erlauben"
        '
        'righs_deny_delete_01
        '
        Me.righs_deny_delete_01.Key = "righs_deny_delete_0"
        Me.righs_deny_delete_01.Name = "righs_deny_delete_01"
        '
        'righs_deny_delete_1
        '
        Me.righs_deny_delete_1.Key = "righs_deny_delete_1"
        Me.righs_deny_delete_1.Name = "righs_deny_delete_1"
        Me.righs_deny_delete_1.Text = "Löschen verbieten"
        '
        'righs_deny_delete_11
        '
        Me.righs_deny_delete_11.Key = "righs_deny_delete_1"
        Me.righs_deny_delete_11.Name = "righs_deny_delete_11"
        '
        'WinUserObjectRights
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 318)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Name = "WinUserObjectRights"
        Me.Text = "Detaillierte Löschberechtigungen"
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
        Me.InnerPanelContent.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.gridObjectRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridObjectRights As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents rights_delete As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents righs_deny_delete_01 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents righs_deny_delete_11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents righs_deny_delete_0 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents righs_deny_delete_1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxRights As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents rights_delete1 As Janus.Windows.UI.CommandBars.UICommand
End Class

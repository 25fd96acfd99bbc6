Namespace TORNEVEL.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TORNEVELWebEditor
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TORNEVELWebEditor))
		Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
		Me.PanelWebEditor = New Janus.Windows.UI.Dock.UIPanel()
		Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
		Me.Browser = New System.Windows.Forms.WebBrowser()
		Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
		Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.CommandBarFormat = New Janus.Windows.UI.CommandBars.UICommandBar()
		Me.FileSaveClose1 = New Janus.Windows.UI.CommandBars.UICommand("FileSaveClose")
		Me.FileClose1 = New Janus.Windows.UI.CommandBars.UICommand("FileClose")
		Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.EditCut1 = New Janus.Windows.UI.CommandBars.UICommand("EditCut")
		Me.EditCopy1 = New Janus.Windows.UI.CommandBars.UICommand("EditCopy")
		Me.EditPaste1 = New Janus.Windows.UI.CommandBars.UICommand("EditPaste")
		Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.EditFontBold1 = New Janus.Windows.UI.CommandBars.UICommand("EditFontBold")
		Me.EditFontItalic1 = New Janus.Windows.UI.CommandBars.UICommand("EditFontItalic")
		Me.EditFontUnderlined1 = New Janus.Windows.UI.CommandBars.UICommand("EditFontUnderlined")
		Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.EditPLeft1 = New Janus.Windows.UI.CommandBars.UICommand("EditPLeft")
		Me.EditPCenter1 = New Janus.Windows.UI.CommandBars.UICommand("EditPCenter")
		Me.EditPRight1 = New Janus.Windows.UI.CommandBars.UICommand("EditPRight")
		Me.EditPJustify1 = New Janus.Windows.UI.CommandBars.UICommand("EditPJustify")
		Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.View_Source1 = New Janus.Windows.UI.CommandBars.UICommand("ViewSource")
		Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.CommandBarNavigation = New Janus.Windows.UI.CommandBars.UICommandBar()
		Me.SelURILabel1 = New Janus.Windows.UI.CommandBars.UICommand("SelURILabel")
		Me.SelURI1 = New Janus.Windows.UI.CommandBars.UICommand("SelURI")
		Me.SelReload1 = New Janus.Windows.UI.CommandBars.UICommand("SelReload")
		Me.EditCut = New Janus.Windows.UI.CommandBars.UICommand("EditCut")
		Me.EditCopy = New Janus.Windows.UI.CommandBars.UICommand("EditCopy")
		Me.EditPaste = New Janus.Windows.UI.CommandBars.UICommand("EditPaste")
		Me.EditFontBold = New Janus.Windows.UI.CommandBars.UICommand("EditFontBold")
		Me.EditFontItalic = New Janus.Windows.UI.CommandBars.UICommand("EditFontItalic")
		Me.EditFontUnderlined = New Janus.Windows.UI.CommandBars.UICommand("EditFontUnderlined")
		Me.ViewSource = New Janus.Windows.UI.CommandBars.UICommand("ViewSource")
		Me.SelURI = New Janus.Windows.UI.CommandBars.UICommand("SelURI")
		Me.SelReload = New Janus.Windows.UI.CommandBars.UICommand("SelReload")
		Me.SelURILabel = New Janus.Windows.UI.CommandBars.UICommand("SelURILabel")
		Me.filesave = New Janus.Windows.UI.CommandBars.UICommand("FileSaveClose")
		Me.FileClose = New Janus.Windows.UI.CommandBars.UICommand("FileClose")
		Me.EditPLeft = New Janus.Windows.UI.CommandBars.UICommand("EditPLeft")
		Me.EditPRight = New Janus.Windows.UI.CommandBars.UICommand("EditPRight")
		Me.EditPCenter = New Janus.Windows.UI.CommandBars.UICommand("EditPCenter")
		Me.EditPJustify = New Janus.Windows.UI.CommandBars.UICommand("EditPJustify")
		Me.EditColumns = New Janus.Windows.UI.CommandBars.UICommand("EditColumns")
		Me.EditColumns66x331 = New Janus.Windows.UI.CommandBars.UICommand("EditColumns2")
		Me.EditColumns2 = New Janus.Windows.UI.CommandBars.UICommand("EditColumns2")
		Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.TimerUpdateUI = New System.Windows.Forms.Timer(Me.components)
		CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PanelWebEditor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelWebEditor.SuspendLayout()
		Me.uiPanel0Container.SuspendLayout()
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CommandBarFormat, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CommandBarNavigation, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TopRebar1.SuspendLayout()
		Me.SuspendLayout()
		'
		'PanelManager
		'
		Me.PanelManager.ContainerControl = Me
		Me.PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
		'
		'PanelWebEditor
		'
		Me.PanelWebEditor.Id = New System.Guid("037a06f7-9faf-4639-abb9-27f420d0a7bf")
		Me.PanelManager.Panels.Add(Me.PanelWebEditor)
		'
		'Design Time Panel Info:
		'
		Me.PanelManager.BeginPanelInfo()
		Me.PanelManager.AddDockPanelInfo(New System.Guid("037a06f7-9faf-4639-abb9-27f420d0a7bf"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(725, 208), True)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("037a06f7-9faf-4639-abb9-27f420d0a7bf"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.EndPanelInfo()
		Me.PanelWebEditor.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
		Me.PanelWebEditor.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Button
		Me.PanelWebEditor.InnerContainer = Me.uiPanel0Container
		resources.ApplyResources(Me.PanelWebEditor, "PanelWebEditor")
		Me.PanelWebEditor.Name = "PanelWebEditor"
		'
		'uiPanel0Container
		'
		Me.uiPanel0Container.Controls.Add(Me.Browser)
		resources.ApplyResources(Me.uiPanel0Container, "uiPanel0Container")
		Me.uiPanel0Container.Name = "uiPanel0Container"
		'
		'Browser
		'
		resources.ApplyResources(Me.Browser, "Browser")
		Me.Browser.IsWebBrowserContextMenuEnabled = False
		Me.Browser.Name = "Browser"
		Me.Browser.ScriptErrorsSuppressed = True
		'
		'CommandManager
		'
		Me.CommandManager.BottomRebar = Me.BottomRebar1
		resources.ApplyResources(Me.CommandManager, "CommandManager")
		Me.CommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.CommandBarFormat, Me.CommandBarNavigation})
		Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.EditCut, Me.EditCopy, Me.EditPaste, Me.EditFontBold, Me.EditFontItalic, Me.EditFontUnderlined, Me.ViewSource, Me.SelURI, Me.SelReload, Me.SelURILabel, Me.filesave, Me.FileClose, Me.EditPLeft, Me.EditPRight, Me.EditPCenter, Me.EditPJustify, Me.EditColumns, Me.EditColumns2})
		Me.CommandManager.ContainerControl = Me
		Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
		Me.CommandManager.Id = New System.Guid("22c00e0a-a986-4230-9b63-0bd1cea4bf09")
		Me.CommandManager.LeftRebar = Me.LeftRebar1
		Me.CommandManager.RightRebar = Me.RightRebar1
		Me.CommandManager.TopRebar = Me.TopRebar1
		Me.CommandManager.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
		'
		'BottomRebar1
		'
		Me.BottomRebar1.CommandManager = Me.CommandManager
		resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
		Me.BottomRebar1.Name = "BottomRebar1"
		'
		'CommandBarFormat
		'
		Me.CommandBarFormat.CommandManager = Me.CommandManager
		Me.CommandBarFormat.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FileSaveClose1, Me.FileClose1, Me.Separator3, Me.EditCut1, Me.EditCopy1, Me.EditPaste1, Me.Separator1, Me.EditFontBold1, Me.EditFontItalic1, Me.EditFontUnderlined1, Me.Separator2, Me.EditPLeft1, Me.EditPCenter1, Me.EditPRight1, Me.EditPJustify1, Me.Separator5, Me.View_Source1, Me.Separator4})
		resources.ApplyResources(Me.CommandBarFormat, "CommandBarFormat")
		Me.CommandBarFormat.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[False]
		Me.CommandBarFormat.Name = "CommandBarFormat"
		Me.CommandBarFormat.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
		'
		'FileSaveClose1
		'
		Me.FileSaveClose1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.FileSaveClose1, "FileSaveClose1")
		Me.FileSaveClose1.Name = "FileSaveClose1"
		'
		'FileClose1
		'
		Me.FileClose1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.FileClose1, "FileClose1")
		Me.FileClose1.Name = "FileClose1"
		'
		'Separator3
		'
		Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator3, "Separator3")
		Me.Separator3.Name = "Separator3"
		'
		'EditCut1
		'
		Me.EditCut1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditCut1, "EditCut1")
		Me.EditCut1.Name = "EditCut1"
		'
		'EditCopy1
		'
		Me.EditCopy1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditCopy1, "EditCopy1")
		Me.EditCopy1.Name = "EditCopy1"
		'
		'EditPaste1
		'
		Me.EditPaste1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditPaste1, "EditPaste1")
		Me.EditPaste1.Name = "EditPaste1"
		'
		'Separator1
		'
		Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator1, "Separator1")
		Me.Separator1.Name = "Separator1"
		'
		'EditFontBold1
		'
		Me.EditFontBold1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditFontBold1, "EditFontBold1")
		Me.EditFontBold1.Name = "EditFontBold1"
		'
		'EditFontItalic1
		'
		Me.EditFontItalic1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditFontItalic1, "EditFontItalic1")
		Me.EditFontItalic1.Name = "EditFontItalic1"
		'
		'EditFontUnderlined1
		'
		Me.EditFontUnderlined1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditFontUnderlined1, "EditFontUnderlined1")
		Me.EditFontUnderlined1.Name = "EditFontUnderlined1"
		'
		'Separator2
		'
		Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator2, "Separator2")
		Me.Separator2.Name = "Separator2"
		'
		'EditPLeft1
		'
		Me.EditPLeft1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditPLeft1, "EditPLeft1")
		Me.EditPLeft1.Name = "EditPLeft1"
		'
		'EditPCenter1
		'
		Me.EditPCenter1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditPCenter1, "EditPCenter1")
		Me.EditPCenter1.Name = "EditPCenter1"
		'
		'EditPRight1
		'
		Me.EditPRight1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditPRight1, "EditPRight1")
		Me.EditPRight1.Name = "EditPRight1"
		'
		'EditPJustify1
		'
		Me.EditPJustify1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.EditPJustify1, "EditPJustify1")
		Me.EditPJustify1.Name = "EditPJustify1"
		'
		'Separator5
		'
		Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator5, "Separator5")
		Me.Separator5.Name = "Separator5"
		'
		'View_Source1
		'
		Me.View_Source1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.View_Source1, "View_Source1")
		Me.View_Source1.Name = "View_Source1"
		'
		'Separator4
		'
		Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator4, "Separator4")
		Me.Separator4.Name = "Separator4"
		'
		'CommandBarNavigation
		'
		Me.CommandBarNavigation.AllowCustomize = Janus.Windows.UI.InheritableBoolean.[False]
		Me.CommandBarNavigation.CommandManager = Me.CommandManager
		Me.CommandBarNavigation.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.SelURILabel1, Me.SelURI1, Me.SelReload1})
		resources.ApplyResources(Me.CommandBarNavigation, "CommandBarNavigation")
		Me.CommandBarNavigation.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[False]
		Me.CommandBarNavigation.Name = "CommandBarNavigation"
		Me.CommandBarNavigation.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
		'
		'SelURILabel1
		'
		resources.ApplyResources(Me.SelURILabel1, "SelURILabel1")
		Me.SelURILabel1.Name = "SelURILabel1"
		'
		'SelURI1
		'
		Me.SelURI1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.TextImage
		resources.ApplyResources(Me.SelURI1, "SelURI1")
		Me.SelURI1.ControlWidth = 200
		Me.SelURI1.Name = "SelURI1"
		'
		'SelReload1
		'
		Me.SelReload1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
		resources.ApplyResources(Me.SelReload1, "SelReload1")
		Me.SelReload1.Name = "SelReload1"
		'
		'EditCut
		'
		resources.ApplyResources(Me.EditCut, "EditCut")
		Me.EditCut.Name = "EditCut"
		'
		'EditCopy
		'
		resources.ApplyResources(Me.EditCopy, "EditCopy")
		Me.EditCopy.Name = "EditCopy"
		'
		'EditPaste
		'
		resources.ApplyResources(Me.EditPaste, "EditPaste")
		Me.EditPaste.Name = "EditPaste"
		'
		'EditFontBold
		'
		resources.ApplyResources(Me.EditFontBold, "EditFontBold")
		Me.EditFontBold.Name = "EditFontBold"
		'
		'EditFontItalic
		'
		resources.ApplyResources(Me.EditFontItalic, "EditFontItalic")
		Me.EditFontItalic.Name = "EditFontItalic"
		'
		'EditFontUnderlined
		'
		resources.ApplyResources(Me.EditFontUnderlined, "EditFontUnderlined")
		Me.EditFontUnderlined.Name = "EditFontUnderlined"
		'
		'ViewSource
		'
		resources.ApplyResources(Me.ViewSource, "ViewSource")
		Me.ViewSource.Name = "ViewSource"
		'
		'SelURI
		'
		Me.SelURI.CommandType = Janus.Windows.UI.CommandBars.CommandType.TextBox
		resources.ApplyResources(Me.SelURI, "SelURI")
		Me.SelURI.IsEditableControl = Janus.Windows.UI.InheritableBoolean.[True]
		Me.SelURI.Name = "SelURI"
		'
		'SelReload
		'
		resources.ApplyResources(Me.SelReload, "SelReload")
		Me.SelReload.Name = "SelReload"
		'
		'SelURILabel
		'
		Me.SelURILabel.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
		resources.ApplyResources(Me.SelURILabel, "SelURILabel")
		Me.SelURILabel.Name = "SelURILabel"
		'
		'filesave
		'
		resources.ApplyResources(Me.filesave, "filesave")
		Me.filesave.Name = "filesave"
		'
		'FileClose
		'
		resources.ApplyResources(Me.FileClose, "FileClose")
		Me.FileClose.Name = "FileClose"
		'
		'EditPLeft
		'
		resources.ApplyResources(Me.EditPLeft, "EditPLeft")
		Me.EditPLeft.Name = "EditPLeft"
		'
		'EditPRight
		'
		resources.ApplyResources(Me.EditPRight, "EditPRight")
		Me.EditPRight.Name = "EditPRight"
		'
		'EditPCenter
		'
		resources.ApplyResources(Me.EditPCenter, "EditPCenter")
		Me.EditPCenter.Name = "EditPCenter"
		'
		'EditPJustify
		'
		resources.ApplyResources(Me.EditPJustify, "EditPJustify")
		Me.EditPJustify.Name = "EditPJustify"
		'
		'EditColumns
		'
		Me.EditColumns.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.EditColumns66x331})
		Me.EditColumns.DropDownButtonStyle = Janus.Windows.UI.CommandBars.DropDownButtonStyle.DropDownButton
		resources.ApplyResources(Me.EditColumns, "EditColumns")
		Me.EditColumns.IsEditableControl = Janus.Windows.UI.InheritableBoolean.[True]
		Me.EditColumns.Name = "EditColumns"
		'
		'EditColumns66x331
		'
		resources.ApplyResources(Me.EditColumns66x331, "EditColumns66x331")
		Me.EditColumns66x331.Name = "EditColumns66x331"
		'
		'EditColumns2
		'
		resources.ApplyResources(Me.EditColumns2, "EditColumns2")
		Me.EditColumns2.Name = "EditColumns2"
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
		Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.CommandBarFormat, Me.CommandBarNavigation})
		Me.TopRebar1.CommandManager = Me.CommandManager
		Me.TopRebar1.Controls.Add(Me.CommandBarFormat)
		Me.TopRebar1.Controls.Add(Me.CommandBarNavigation)
		resources.ApplyResources(Me.TopRebar1, "TopRebar1")
		Me.TopRebar1.Name = "TopRebar1"
		'
		'TORNEVELWebEditor
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.PanelWebEditor)
		Me.Controls.Add(Me.TopRebar1)
		Me.Name = "TORNEVELWebEditor"
		CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PanelWebEditor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelWebEditor.ResumeLayout(False)
		Me.uiPanel0Container.ResumeLayout(False)
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CommandBarFormat, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CommandBarNavigation, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TopRebar1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
	Friend WithEvents PanelWebEditor As Janus.Windows.UI.Dock.UIPanel
	Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
	Friend WithEvents Browser As System.Windows.Forms.WebBrowser
	Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
	Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents CommandBarFormat As Janus.Windows.UI.CommandBars.UICommandBar
	Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents EditCut1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditCopy1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPaste1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditFontBold1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditFontItalic1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditFontUnderlined1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents View_Source1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditCut As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditCopy As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPaste As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditFontBold As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditFontItalic As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditFontUnderlined As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents ViewSource As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TimerUpdateUI As System.Windows.Forms.Timer
	Friend WithEvents CommandBarNavigation As Janus.Windows.UI.CommandBars.UICommandBar
	Friend WithEvents SelURILabel1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents SelURI1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents SelReload1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents SelURI As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents SelReload As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents SelURILabel As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents filesave As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents FileClose As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents FileSaveClose1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents FileClose1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPLeft As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPRight As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPCenter As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPJustify As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPLeft1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPCenter1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPRight1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditColumns As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditColumns66x331 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditColumns2 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents EditPJustify1 As Janus.Windows.UI.CommandBars.UICommand

End Class
End Namespace

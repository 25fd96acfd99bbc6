Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Namespace ACPL
Partial Class WinIDE
	Inherits LibSystem.CERPWindowOffice2016Ex

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinIDE))
		Dim gridErrorList_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
		Dim gridMemoryList_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
		Dim gridSymbolsList_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
		Dim gridCodeunits_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
		Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
		Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
		Me.CommandbarMenu = New Janus.Windows.UI.CommandBars.UICommandBar
		Me.file1 = New Janus.Windows.UI.CommandBars.UICommand("file")
		Me.edit1 = New Janus.Windows.UI.CommandBars.UICommand("edit")
		Me.view1 = New Janus.Windows.UI.CommandBars.UICommand("view")
		Me.run1 = New Janus.Windows.UI.CommandBars.UICommand("run")
		Me.test1 = New Janus.Windows.UI.CommandBars.UICommand("context")
		Me.CommandBarStandard = New Janus.Windows.UI.CommandBars.UICommandBar
		Me.filenew1 = New Janus.Windows.UI.CommandBars.UICommand("filenew")
		Me.file_open1 = New Janus.Windows.UI.CommandBars.UICommand("file_open")
		Me.filesave2 = New Janus.Windows.UI.CommandBars.UICommand("filesave")
		Me.filesaveall2 = New Janus.Windows.UI.CommandBars.UICommand("filesaveall")
		Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.editundo1 = New Janus.Windows.UI.CommandBars.UICommand("editundo")
		Me.editredo1 = New Janus.Windows.UI.CommandBars.UICommand("editredo")
		Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.runprogram3 = New Janus.Windows.UI.CommandBars.UICommand("runprogram")
		Me.runprogrambreakinto3 = New Janus.Windows.UI.CommandBars.UICommand("runprogrambreakinto")
		Me.runprogrambreak3 = New Janus.Windows.UI.CommandBars.UICommand("runprogrambreak")
		Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.context1 = New Janus.Windows.UI.CommandBars.UICommand("context")
		Me.file = New Janus.Windows.UI.CommandBars.UICommand("file")
		Me.filestartpage1 = New Janus.Windows.UI.CommandBars.UICommand("filestartpage")
		Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.filenewprogram1 = New Janus.Windows.UI.CommandBars.UICommand("filenew")
		Me.file_open2 = New Janus.Windows.UI.CommandBars.UICommand("file_open")
		Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.filesave1 = New Janus.Windows.UI.CommandBars.UICommand("filesave")
		Me.filesaveall1 = New Janus.Windows.UI.CommandBars.UICommand("filesaveall")
		Me.filesaveas1 = New Janus.Windows.UI.CommandBars.UICommand("filesaveas")
		Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.fileclose1 = New Janus.Windows.UI.CommandBars.UICommand("fileclose")
		Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.filequit1 = New Janus.Windows.UI.CommandBars.UICommand("filequit")
		Me.edit = New Janus.Windows.UI.CommandBars.UICommand("edit")
		Me.editundo2 = New Janus.Windows.UI.CommandBars.UICommand("editundo")
		Me.editredo2 = New Janus.Windows.UI.CommandBars.UICommand("editredo")
		Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.editselectall1 = New Janus.Windows.UI.CommandBars.UICommand("editselectall")
		Me.editundo = New Janus.Windows.UI.CommandBars.UICommand("editundo")
		Me.editredo = New Janus.Windows.UI.CommandBars.UICommand("editredo")
		Me.editselectall = New Janus.Windows.UI.CommandBars.UICommand("editselectall")
		Me.view = New Janus.Windows.UI.CommandBars.UICommand("view")
		Me.view_titlepage1 = New Janus.Windows.UI.CommandBars.UICommand("view_titlepage")
		Me.run = New Janus.Windows.UI.CommandBars.UICommand("run")
		Me.runprogram1 = New Janus.Windows.UI.CommandBars.UICommand("runprogram")
		Me.runprogrambreakinto1 = New Janus.Windows.UI.CommandBars.UICommand("runprogrambreakinto")
		Me.runprogrambreak2 = New Janus.Windows.UI.CommandBars.UICommand("runprogrambreak")
		Me.runprogram = New Janus.Windows.UI.CommandBars.UICommand("runprogram")
		Me.runprogrambreakinto = New Janus.Windows.UI.CommandBars.UICommand("runprogrambreakinto")
		Me.runprogrambreak = New Janus.Windows.UI.CommandBars.UICommand("runprogrambreak")
		Me.filenew = New Janus.Windows.UI.CommandBars.UICommand("filenew")
		Me.filenew_client1 = New Janus.Windows.UI.CommandBars.UICommand("filenew_client")
		Me.filenew_server1 = New Janus.Windows.UI.CommandBars.UICommand("filenew_server")
		Me.filenew_client = New Janus.Windows.UI.CommandBars.UICommand("filenew_client")
		Me.filenew_server = New Janus.Windows.UI.CommandBars.UICommand("filenew_server")
		Me.file_open = New Janus.Windows.UI.CommandBars.UICommand("file_open")
		Me.fileopen_client1 = New Janus.Windows.UI.CommandBars.UICommand("fileopen_client")
		Me.fileopen_server2 = New Janus.Windows.UI.CommandBars.UICommand("fileopen_server")
		Me.fileopen_client = New Janus.Windows.UI.CommandBars.UICommand("fileopen_client")
		Me.fileopen_server = New Janus.Windows.UI.CommandBars.UICommand("fileopen_server")
		Me.fileclose = New Janus.Windows.UI.CommandBars.UICommand("fileclose")
		Me.filesave = New Janus.Windows.UI.CommandBars.UICommand("filesave")
		Me.filesaveall = New Janus.Windows.UI.CommandBars.UICommand("filesaveall")
		Me.filesaveas = New Janus.Windows.UI.CommandBars.UICommand("filesaveas")
		Me.filequit = New Janus.Windows.UI.CommandBars.UICommand("filequit")
		Me.Command0 = New Janus.Windows.UI.CommandBars.UICommand("Command0")
		Me.context = New Janus.Windows.UI.CommandBars.UICommand("context")
		Me.contextaddobject1 = New Janus.Windows.UI.CommandBars.UICommand("contextaddobject")
		Me.contextaddcurrentcontext_value1 = New Janus.Windows.UI.CommandBars.UICommand("contextadd_value")
		Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.contextremove1 = New Janus.Windows.UI.CommandBars.UICommand("contextremove")
		Me.contextaddobject = New Janus.Windows.UI.CommandBars.UICommand("contextaddobject")
		Me.testaddcurrentcontext_job1 = New Janus.Windows.UI.CommandBars.UICommand("contextadd_job")
		Me.contextadd_job = New Janus.Windows.UI.CommandBars.UICommand("contextadd_job")
		Me.contextadd_value = New Janus.Windows.UI.CommandBars.UICommand("contextadd_value")
		Me.object_addidentifier = New Janus.Windows.UI.CommandBars.UICommand("object_addidentifier")
		Me.object_addgetobject = New Janus.Windows.UI.CommandBars.UICommand("object_addgetobject")
		Me.view_titlepage = New Janus.Windows.UI.CommandBars.UICommand("view_titlepage")
		Me.filestartpage = New Janus.Windows.UI.CommandBars.UICommand("filestartpage")
		Me.copy_fileguid = New Janus.Windows.UI.CommandBars.UICommand("copy_fileguid")
		Me.contextremove = New Janus.Windows.UI.CommandBars.UICommand("contextremove")
		Me.ctxObjectExplorer = New Janus.Windows.UI.CommandBars.UIContextMenu
		Me.object_addindentifier1 = New Janus.Windows.UI.CommandBars.UICommand("object_addidentifier")
		Me.object_addgetobject1 = New Janus.Windows.UI.CommandBars.UICommand("object_addgetobject")
		Me.ctxOpenCodeunits = New Janus.Windows.UI.CommandBars.UIContextMenu
		Me.copy_fileguid1 = New Janus.Windows.UI.CommandBars.UICommand("copy_fileguid")
		Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
		Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
		Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
		Me.treeObjectExplorer = New Quavitix.CERP.LibControls.CERPTreeView
		Me.ImageListObjectNodes = New System.Windows.Forms.ImageList(Me.components)
		Me.PanelErrorlist = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelErrorlistContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		Me.gridErrorList = New Quavitix.CERP.LibControls.CERPGridEX
		Me.PanelOutput = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelOutputContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		Me.ShellOutput = New Quavitix.CERP.LibControls.ShellControl.ShellControl
		Me.PanelStatusGroup = New Janus.Windows.UI.Dock.UIPanelGroup
		Me.PanelDirect = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelDirectContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		Me.ShellDirect = New Quavitix.CERP.LibControls.ShellControl.ShellControl
		Me.PanelInspectorMemory = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelInspectorMemoryContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		Me.gridMemoryList = New Quavitix.CERP.LibControls.CERPGridEX
		Me.PanelInspectorSymbols = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelInspectorSymbolsContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		Me.gridSymbolsList = New Quavitix.CERP.LibControls.CERPGridEX
		Me.StatusBar = New Janus.Windows.Ribbon.RibbonStatusBar
		Me.StatusBarPanel1 = New Janus.Windows.Ribbon.StatusBarPanel
		Me.StatusBarPanel2 = New Janus.Windows.Ribbon.StatusBarPanel
		Me.StatusBarPanel3 = New Janus.Windows.Ribbon.StatusBarPanel
		Me.StatusBarPanel4 = New Janus.Windows.Ribbon.StatusBarPanel
		Me.StatusBarTimer = New System.Windows.Forms.Timer(Me.components)
		Me.PanelExplorerGroup = New Janus.Windows.UI.Dock.UIPanelGroup
		Me.PanelOpenCodeUnits = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelCodeunitExplorerContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		Me.gridCodeunits = New Quavitix.CERP.LibControls.CERPGridEX
		Me.PanelObjectexplorer = New Janus.Windows.UI.Dock.UIPanel
		Me.PanelObjectexplorer2Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
		CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelTitleContainer.SuspendLayout()
		CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelTitle.SuspendLayout()
		CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelContent.SuspendLayout()
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CommandbarMenu, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CommandBarStandard, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxObjectExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxOpenCodeunits, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TopRebar1.SuspendLayout()
		CType(Me.PanelErrorlist, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelErrorlist.SuspendLayout()
		Me.PanelErrorlistContainer.SuspendLayout()
		CType(Me.gridErrorList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PanelOutput, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelOutput.SuspendLayout()
		Me.PanelOutputContainer.SuspendLayout()
		CType(Me.PanelStatusGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelStatusGroup.SuspendLayout()
		CType(Me.PanelDirect, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelDirect.SuspendLayout()
		Me.PanelDirectContainer.SuspendLayout()
		CType(Me.PanelInspectorMemory, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelInspectorMemory.SuspendLayout()
		Me.PanelInspectorMemoryContainer.SuspendLayout()
		CType(Me.gridMemoryList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PanelInspectorSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelInspectorSymbols.SuspendLayout()
		Me.PanelInspectorSymbolsContainer.SuspendLayout()
		CType(Me.gridSymbolsList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PanelExplorerGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelExplorerGroup.SuspendLayout()
		CType(Me.PanelOpenCodeUnits, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelOpenCodeUnits.SuspendLayout()
		Me.PanelCodeunitExplorerContainer.SuspendLayout()
		CType(Me.gridCodeunits, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PanelObjectexplorer, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelObjectexplorer.SuspendLayout()
		Me.PanelObjectexplorer2Container.SuspendLayout()
		Me.SuspendLayout()
		'
		'PanelManager
		'
		Me.PanelManager.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Office2007
		Me.PanelManager.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Office2007
		Me.PanelManager.PanelPadding.Bottom = 0
		Me.PanelManager.PanelPadding.Left = 0
		Me.PanelManager.PanelPadding.Right = 0
		Me.PanelManager.PanelPadding.Top = 0
		Me.PanelManager.SplitterSize = 4
		Me.PanelManager.TabbedMdi = True
		Me.PanelManager.TabbedMdiSettings.ScrollButtons = Janus.Windows.UI.Dock.TabScrollButtons.Never
		Me.PanelManager.TabbedMdiSettings.TabCaptionTrimming = System.Drawing.StringTrimming.EllipsisCharacter
		Me.PanelManager.TabbedMdiSettings.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
		Me.PanelManager.UseCompatibleTextRendering = False
		Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
		Me.PanelManager.Panels.Add(Me.PanelTitle)
		Me.PanelExplorerGroup.Id = New System.Guid("c2954a09-e637-4bce-b6dd-3d33e7863d52")
		Me.PanelExplorerGroup.StaticGroup = True
		Me.PanelOpenCodeUnits.Id = New System.Guid("c588da8b-97a9-4ca1-9bf0-69351ff8124f")
		Me.PanelExplorerGroup.Panels.Add(Me.PanelOpenCodeUnits)
		Me.PanelObjectexplorer.Id = New System.Guid("4b526835-e021-4303-943e-62904aa11fcb")
		Me.PanelExplorerGroup.Panels.Add(Me.PanelObjectexplorer)
		Me.PanelManager.Panels.Add(Me.PanelExplorerGroup)
		Me.PanelStatusGroup.Id = New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc")
		Me.PanelErrorlist.Id = New System.Guid("a2d8a64c-6b11-474c-8978-8cae4b0e9468")
		Me.PanelStatusGroup.Panels.Add(Me.PanelErrorlist)
		Me.PanelOutput.Id = New System.Guid("a51eb61e-00d5-4a77-8ba9-452c6eb94f7c")
		Me.PanelStatusGroup.Panels.Add(Me.PanelOutput)
		Me.PanelDirect.Id = New System.Guid("4ad7c2f1-12ce-4b3c-9b50-b87abac3dd78")
		Me.PanelStatusGroup.Panels.Add(Me.PanelDirect)
		Me.PanelInspectorMemory.Id = New System.Guid("351e47a4-5237-4ae1-8a45-17d4bce56999")
		Me.PanelStatusGroup.Panels.Add(Me.PanelInspectorMemory)
		Me.PanelInspectorSymbols.Id = New System.Guid("a02049ba-5677-402c-9650-d6f02ff0afdb")
		Me.PanelStatusGroup.Panels.Add(Me.PanelInspectorSymbols)
		Me.PanelManager.Panels.Add(Me.PanelStatusGroup)
		Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
		Me.PanelManager.Panels.Add(Me.PanelContent)
		Me.PanelManager.BeginPanelInfo()
		Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(936, 48), True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("c2954a09-e637-4bce-b6dd-3d33e7863d52"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, Janus.Windows.UI.Dock.PanelDockStyle.Right, True, New System.Drawing.Size(361, 732), True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("c588da8b-97a9-4ca1-9bf0-69351ff8124f"), New System.Guid("c2954a09-e637-4bce-b6dd-3d33e7863d52"), 209, True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("4b526835-e021-4303-943e-62904aa11fcb"), New System.Guid("c2954a09-e637-4bce-b6dd-3d33e7863d52"), 519, True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(1072, 504), True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookGroup, Janus.Windows.UI.Dock.PanelDockStyle.Bottom, False, New System.Drawing.Size(1072, 228), True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("a2d8a64c-6b11-474c-8978-8cae4b0e9468"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("a51eb61e-00d5-4a77-8ba9-452c6eb94f7c"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("4ad7c2f1-12ce-4b3c-9b50-b87abac3dd78"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("351e47a4-5237-4ae1-8a45-17d4bce56999"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("a02049ba-5677-402c-9650-d6f02ff0afdb"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, True)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("d5ee82d0-b432-478b-9470-5a4ab082f88d"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookGroup, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("e4413434-08dd-4c93-ad28-1a001011bcdd"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("0da4b552-e11e-4603-8e82-e68dc52f72ac"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("cf50fd17-86a4-4be8-ae11-0fddfba8b497"), New System.Drawing.Point(599, 328), New System.Drawing.Size(200, 200), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("83228b78-4675-49c2-83f6-3ca1f30f422e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c2954a09-e637-4bce-b6dd-3d33e7863d52"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c588da8b-97a9-4ca1-9bf0-69351ff8124f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("4b526835-e021-4303-943e-62904aa11fcb"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookGroup, False, New System.Drawing.Point(663, 441), New System.Drawing.Size(200, 200), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("a2d8a64c-6b11-474c-8978-8cae4b0e9468"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("a51eb61e-00d5-4a77-8ba9-452c6eb94f7c"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("4ad7c2f1-12ce-4b3c-9b50-b87abac3dd78"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("351e47a4-5237-4ae1-8a45-17d4bce56999"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("a02049ba-5677-402c-9650-d6f02ff0afdb"), New System.Guid("5e1e239b-d566-4fb4-bb00-a9d9863e86bc"), -1, False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("5e72524a-849d-4595-bb29-ce4885652615"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.EndPanelInfo()
		'
		'PanelContentContainer
		'
		Me.PanelContentContainer.Size = New System.Drawing.Size(1072, 504)
		'
		'PanelTitleContainer
		'
		Me.PanelTitleContainer.Size = New System.Drawing.Size(936, 48)
		'
		'PanelTitle
		'
		Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
		Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelTitle.Closed = True
		Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
		Me.PanelTitle.Location = New System.Drawing.Point(239, 50)
		Me.PanelTitle.Size = New System.Drawing.Size(936, 48)
		'
		'PanelContent
		'
		Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
		Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelContent.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Background
		Me.PanelContent.Location = New System.Drawing.Point(0, 50)
		Me.PanelContent.Size = New System.Drawing.Size(1072, 504)
		Me.PanelContent.Visible = False
		'
		'DialogCaption
		'
		Me.DialogCaption.Size = New System.Drawing.Size(1343, 32)
		'
		'm_updatetimer
		'
		Me.m_updatetimer.Enabled = True
		'
		'GadgetClose
		'
		Me.GadgetClose.Location = New System.Drawing.Point(959, -1)
		'
		'GadgetMaximize
		'
		Me.GadgetMaximize.Location = New System.Drawing.Point(917, -1)
		'
		'GadgetMinimize
		'
		Me.GadgetMinimize.Location = New System.Drawing.Point(875, -1)
		'
		'GadgetHelp
		'
		Me.GadgetHelp.Location = New System.Drawing.Point(832, -1)
		'
		'CommandManager
		'
		Me.CommandManager.BottomRebar = Me.BottomRebar1
		Me.CommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.CommandbarMenu, Me.CommandBarStandard})
		Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.file, Me.edit, Me.editundo, Me.editredo, Me.editselectall, Me.view, Me.run, Me.runprogram, Me.runprogrambreakinto, Me.runprogrambreak, Me.filenew, Me.filenew_client, Me.filenew_server, Me.file_open, Me.fileopen_client, Me.fileopen_server, Me.fileclose, Me.filesave, Me.filesaveall, Me.filesaveas, Me.filequit, Me.Command0, Me.context, Me.contextaddobject, Me.contextadd_job, Me.contextadd_value, Me.object_addidentifier, Me.object_addgetobject, Me.view_titlepage, Me.filestartpage, Me.copy_fileguid, Me.contextremove})
		Me.CommandManager.ContainerControl = Me
		Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxObjectExplorer, Me.ctxOpenCodeunits})
		Me.CommandManager.EditContextMenu.Key = ""
		Me.CommandManager.Id = New System.Guid("996e7087-4d91-4db7-ac27-fcc9414f15df")
		Me.CommandManager.LeftRebar = Me.LeftRebar1
		Me.CommandManager.RightRebar = Me.RightRebar1
		Me.CommandManager.TopRebar = Me.TopRebar1
		Me.CommandManager.UseCompatibleTextRendering = False
		Me.CommandManager.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
		'
		'BottomRebar1
		'
		Me.BottomRebar1.CommandManager = Me.CommandManager
		Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.BottomRebar1.Location = New System.Drawing.Point(0, 563)
		Me.BottomRebar1.Name = "BottomRebar1"
		Me.BottomRebar1.Size = New System.Drawing.Size(1072, 0)
		'
		'CommandbarMenu
		'
		Me.CommandbarMenu.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.MenuBar
		Me.CommandbarMenu.CommandManager = Me.CommandManager
		Me.CommandbarMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.file1, Me.edit1, Me.view1, Me.run1, Me.test1})
		Me.CommandbarMenu.Key = "CommandBarMenu"
		Me.CommandbarMenu.Location = New System.Drawing.Point(0, 0)
		Me.CommandbarMenu.Name = "CommandbarMenu"
		Me.CommandbarMenu.RowIndex = 0
		Me.CommandbarMenu.Size = New System.Drawing.Size(1433, 22)
		Me.CommandbarMenu.Text = "CommandBar1"
		'
		'file1
		'
		Me.file1.Key = "file"
		Me.file1.Name = "file1"
		'
		'edit1
		'
		Me.edit1.Key = "edit"
		Me.edit1.Name = "edit1"
		'
		'view1
		'
		Me.view1.Key = "view"
		Me.view1.Name = "view1"
		Me.view1.Visible = Janus.Windows.UI.InheritableBoolean.False
		'
		'run1
		'
		Me.run1.Key = "run"
		Me.run1.Name = "run1"
		'
		'test1
		'
		Me.test1.Key = "context"
		Me.test1.Name = "test1"
		'
		'CommandBarStandard
		'
		Me.CommandBarStandard.CommandManager = Me.CommandManager
		Me.CommandBarStandard.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.filenew1, Me.file_open1, Me.filesave2, Me.filesaveall2, Me.Separator6, Me.editundo1, Me.editredo1, Me.Separator7, Me.runprogram3, Me.runprogrambreakinto3, Me.runprogrambreak3, Me.Separator1, Me.context1})
		Me.CommandBarStandard.FullRow = True
		Me.CommandBarStandard.Key = "CommandBarStandard"
		Me.CommandBarStandard.Location = New System.Drawing.Point(0, 22)
		Me.CommandBarStandard.LockCommandBar = Janus.Windows.UI.InheritableBoolean.False
		Me.CommandBarStandard.Name = "CommandBarStandard"
		Me.CommandBarStandard.RowIndex = 1
		Me.CommandBarStandard.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.False
		Me.CommandBarStandard.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
		Me.CommandBarStandard.Size = New System.Drawing.Size(1433, 28)
		Me.CommandBarStandard.Text = "Standard"
		'
		'filenew1
		'
		Me.filenew1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.filenew1.DropDownButtonStyle = Janus.Windows.UI.CommandBars.DropDownButtonStyle.Separate
		Me.filenew1.Key = "filenew"
		Me.filenew1.Name = "filenew1"
		'
		'file_open1
		'
		Me.file_open1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.file_open1.Icon = CType(resources.GetObject("file_open1.Icon"), System.Drawing.Icon)
		Me.file_open1.Key = "file_open"
		Me.file_open1.Name = "file_open1"
		'
		'filesave2
		'
		Me.filesave2.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.filesave2.Key = "filesave"
		Me.filesave2.Name = "filesave2"
		'
		'filesaveall2
		'
		Me.filesaveall2.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.filesaveall2.Key = "filesaveall"
		Me.filesaveall2.Name = "filesaveall2"
		'
		'Separator6
		'
		Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator6.Key = "Separator"
		Me.Separator6.Name = "Separator6"
		'
		'editundo1
		'
		Me.editundo1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.editundo1.Key = "editundo"
		Me.editundo1.Name = "editundo1"
		'
		'editredo1
		'
		Me.editredo1.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.editredo1.Key = "editredo"
		Me.editredo1.Name = "editredo1"
		'
		'Separator7
		'
		Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator7.Key = "Separator"
		Me.Separator7.Name = "Separator7"
		'
		'runprogram3
		'
		Me.runprogram3.Key = "runprogram"
		Me.runprogram3.Name = "runprogram3"
		Me.runprogram3.Text = "Starten"
		'
		'runprogrambreakinto3
		'
		Me.runprogrambreakinto3.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.runprogrambreakinto3.Key = "runprogrambreakinto"
		Me.runprogrambreakinto3.Name = "runprogrambreakinto3"
		'
		'runprogrambreak3
		'
		Me.runprogrambreak3.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
		Me.runprogrambreak3.Key = "runprogrambreak"
		Me.runprogrambreak3.Name = "runprogrambreak3"
		'
		'Separator1
		'
		Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator1.Key = "Separator"
		Me.Separator1.Name = "Separator1"
		'
		'context1
		'
		Me.context1.DropDownButtonStyle = Janus.Windows.UI.CommandBars.DropDownButtonStyle.Separate
		Me.context1.Icon = CType(resources.GetObject("context1.Icon"), System.Drawing.Icon)
		Me.context1.Key = "context"
		Me.context1.Name = "context1"
		'
		'file
		'
		Me.file.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.filestartpage1, Me.Separator10, Me.filenewprogram1, Me.file_open2, Me.Separator2, Me.filesave1, Me.filesaveall1, Me.filesaveas1, Me.Separator3, Me.fileclose1, Me.Separator4, Me.filequit1})
		Me.file.Key = "file"
		Me.file.Name = "file"
		Me.file.Text = "&Datei"
		'
		'filestartpage1
		'
		Me.filestartpage1.Key = "filestartpage"
		Me.filestartpage1.Name = "filestartpage1"
		'
		'Separator10
		'
		Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator10.Key = "Separator"
		Me.Separator10.Name = "Separator10"
		'
		'filenewprogram1
		'
		Me.filenewprogram1.Key = "filenew"
		Me.filenewprogram1.Name = "filenewprogram1"
		'
		'file_open2
		'
		Me.file_open2.Key = "file_open"
		Me.file_open2.Name = "file_open2"
		'
		'Separator2
		'
		Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator2.Key = "Separator"
		Me.Separator2.Name = "Separator2"
		'
		'filesave1
		'
		Me.filesave1.Key = "filesave"
		Me.filesave1.Name = "filesave1"
		'
		'filesaveall1
		'
		Me.filesaveall1.Key = "filesaveall"
		Me.filesaveall1.Name = "filesaveall1"
		'
		'filesaveas1
		'
		Me.filesaveas1.Key = "filesaveas"
		Me.filesaveas1.Name = "filesaveas1"
		'
		'Separator3
		'
		Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator3.Key = "Separator"
		Me.Separator3.Name = "Separator3"
		'
		'fileclose1
		'
		Me.fileclose1.Key = "fileclose"
		Me.fileclose1.Name = "fileclose1"
		'
		'Separator4
		'
		Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator4.Key = "Separator"
		Me.Separator4.Name = "Separator4"
		'
		'filequit1
		'
		Me.filequit1.Key = "filequit"
		Me.filequit1.Name = "filequit1"
		'
		'edit
		'
		Me.edit.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.editundo2, Me.editredo2, Me.Separator8, Me.editselectall1})
		Me.edit.Key = "edit"
		Me.edit.Name = "edit"
		Me.edit.Text = "&Bearbeiten"
		'
		'editundo2
		'
		Me.editundo2.Key = "editundo"
		Me.editundo2.Name = "editundo2"
		'
		'editredo2
		'
		Me.editredo2.Key = "editredo"
		Me.editredo2.Name = "editredo2"
		'
		'Separator8
		'
		Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator8.Key = "Separator"
		Me.Separator8.Name = "Separator8"
		'
		'editselectall1
		'
		Me.editselectall1.Key = "editselectall"
		Me.editselectall1.Name = "editselectall1"
		'
		'editundo
		'
		Me.editundo.Icon = CType(resources.GetObject("editundo.Icon"), System.Drawing.Icon)
		Me.editundo.Key = "editundo"
		Me.editundo.Name = "editundo"
		Me.editundo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
		Me.editundo.Text = "Rückgängig"
		'
		'editredo
		'
		Me.editredo.Icon = CType(resources.GetObject("editredo.Icon"), System.Drawing.Icon)
		Me.editredo.Key = "editredo"
		Me.editredo.Name = "editredo"
		Me.editredo.Shortcut = System.Windows.Forms.Shortcut.CtrlY
		Me.editredo.Text = "Wiederholen"
		'
		'editselectall
		'
		Me.editselectall.Key = "editselectall"
		Me.editselectall.Name = "editselectall"
		Me.editselectall.Shortcut = System.Windows.Forms.Shortcut.CtrlA
		Me.editselectall.Text = "Alles markieren"
		'
		'view
		'
		Me.view.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.view_titlepage1})
		Me.view.Key = "view"
		Me.view.Name = "view"
		Me.view.Text = "&Ansicht"
		Me.view.Visible = Janus.Windows.UI.InheritableBoolean.False
		'
		'view_titlepage1
		'
		Me.view_titlepage1.Key = "view_titlepage"
		Me.view_titlepage1.Name = "view_titlepage1"
		'
		'run
		'
		Me.run.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.runprogram1, Me.runprogrambreakinto1, Me.runprogrambreak2})
		Me.run.Key = "run"
		Me.run.Name = "run"
		Me.run.Text = "Aus&führen"
		'
		'runprogram1
		'
		Me.runprogram1.Key = "runprogram"
		Me.runprogram1.Name = "runprogram1"
		'
		'runprogrambreakinto1
		'
		Me.runprogrambreakinto1.Key = "runprogrambreakinto"
		Me.runprogrambreakinto1.Name = "runprogrambreakinto1"
		'
		'runprogrambreak2
		'
		Me.runprogrambreak2.Key = "runprogrambreak"
		Me.runprogrambreak2.Name = "runprogrambreak2"
		'
		'runprogram
		'
		Me.runprogram.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Text
		Me.runprogram.Icon = CType(resources.GetObject("runprogram.Icon"), System.Drawing.Icon)
		Me.runprogram.Key = "runprogram"
		Me.runprogram.Name = "runprogram"
		Me.runprogram.Shortcut = System.Windows.Forms.Shortcut.F5
		Me.runprogram.Text = "Programmausführung starten"
		'
		'runprogrambreakinto
		'
		Me.runprogrambreakinto.Enabled = Janus.Windows.UI.InheritableBoolean.False
		Me.runprogrambreakinto.Icon = CType(resources.GetObject("runprogrambreakinto.Icon"), System.Drawing.Icon)
		Me.runprogrambreakinto.Key = "runprogrambreakinto"
		Me.runprogrambreakinto.Name = "runprogrambreakinto"
		Me.runprogrambreakinto.Text = "Programmausführung unterbrechen"
		'
		'runprogrambreak
		'
		Me.runprogrambreak.Icon = CType(resources.GetObject("runprogrambreak.Icon"), System.Drawing.Icon)
		Me.runprogrambreak.Key = "runprogrambreak"
		Me.runprogrambreak.Name = "runprogrambreak"
		Me.runprogrambreak.Shortcut = System.Windows.Forms.Shortcut.CtrlC
		Me.runprogrambreak.Text = "Programmausführung abbrechen"
		'
		'filenew
		'
		Me.filenew.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.filenew_client1, Me.filenew_server1})
		Me.filenew.Icon = CType(resources.GetObject("filenew.Icon"), System.Drawing.Icon)
		Me.filenew.IsEditableControl = Janus.Windows.UI.InheritableBoolean.True
		Me.filenew.Key = "filenew"
		Me.filenew.Name = "filenew"
		Me.filenew.Text = "Neue Codeunit"
		'
		'filenew_client1
		'
		Me.filenew_client1.Key = "filenew_client"
		Me.filenew_client1.Name = "filenew_client1"
		'
		'filenew_server1
		'
		Me.filenew_server1.Key = "filenew_server"
		Me.filenew_server1.Name = "filenew_server1"
		'
		'filenew_client
		'
		Me.filenew_client.Key = "filenew_client"
		Me.filenew_client.Name = "filenew_client"
		Me.filenew_client.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.filenew_client.Text = "Neue clientseitige Codeunit"
		'
		'filenew_server
		'
		Me.filenew_server.Key = "filenew_server"
		Me.filenew_server.Name = "filenew_server"
		Me.filenew_server.Text = "Neue serverseitige Codeunit"
		'
		'file_open
		'
		Me.file_open.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.fileopen_client1, Me.fileopen_server2})
		Me.file_open.Icon = CType(resources.GetObject("file_open.Icon"), System.Drawing.Icon)
		Me.file_open.Key = "file_open"
		Me.file_open.Name = "file_open"
		Me.file_open.Text = "Codeunit öffnen"
		'
		'fileopen_client1
		'
		Me.fileopen_client1.Key = "fileopen_client"
		Me.fileopen_client1.Name = "fileopen_client1"
		'
		'fileopen_server2
		'
		Me.fileopen_server2.Key = "fileopen_server"
		Me.fileopen_server2.Name = "fileopen_server2"
		'
		'fileopen_client
		'
		Me.fileopen_client.Key = "fileopen_client"
		Me.fileopen_client.Name = "fileopen_client"
		Me.fileopen_client.Text = "Clientseitige Codeunit öffnen"
		'
		'fileopen_server
		'
		Me.fileopen_server.Key = "fileopen_server"
		Me.fileopen_server.Name = "fileopen_server"
		Me.fileopen_server.Text = "Serverseitige Codeunit öffnen"
		'
		'fileclose
		'
		Me.fileclose.Key = "fileclose"
		Me.fileclose.Name = "fileclose"
		Me.fileclose.Text = "CodeUnit schließen"
		'
		'filesave
		'
		Me.filesave.Icon = CType(resources.GetObject("filesave.Icon"), System.Drawing.Icon)
		Me.filesave.Key = "filesave"
		Me.filesave.Name = "filesave"
		Me.filesave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
		Me.filesave.Text = "&Speichern"
		'
		'filesaveall
		'
		Me.filesaveall.Icon = CType(resources.GetObject("filesaveall.Icon"), System.Drawing.Icon)
		Me.filesaveall.Key = "filesaveall"
		Me.filesaveall.Name = "filesaveall"
		Me.filesaveall.Text = "Alle speichern"
		'
		'filesaveas
		'
		Me.filesaveas.Key = "filesaveas"
		Me.filesaveas.Name = "filesaveas"
		Me.filesaveas.Text = "Speichern unter"
		'
		'filequit
		'
		Me.filequit.Key = "filequit"
		Me.filequit.Name = "filequit"
		Me.filequit.Text = "Beenden"
		'
		'Command0
		'
		Me.Command0.CommandType = Janus.Windows.UI.CommandBars.CommandType.[Default]
		Me.Command0.Key = "Command0"
		Me.Command0.Name = "Command0"
		Me.Command0.Text = "Ausführen"
		'
		'context
		'
		Me.context.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.contextaddobject1, Me.contextaddcurrentcontext_value1, Me.Separator5, Me.contextremove1})
		Me.context.Key = "context"
		Me.context.Name = "context"
		Me.context.Text = "Kontextverknüpfungen"
		'
		'contextaddobject1
		'
		Me.contextaddobject1.Key = "contextaddobject"
		Me.contextaddobject1.Name = "contextaddobject1"
		'
		'contextaddcurrentcontext_value1
		'
		Me.contextaddcurrentcontext_value1.Key = "contextadd_value"
		Me.contextaddcurrentcontext_value1.Name = "contextaddcurrentcontext_value1"
		'
		'Separator5
		'
		Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		Me.Separator5.Key = "Separator"
		Me.Separator5.Name = "Separator5"
		'
		'contextremove1
		'
		Me.contextremove1.Key = "contextremove"
		Me.contextremove1.Name = "contextremove1"
		'
		'contextaddobject
		'
		Me.contextaddobject.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.testaddcurrentcontext_job1})
		Me.contextaddobject.Key = "contextaddobject"
		Me.contextaddobject.Name = "contextaddobject"
		Me.contextaddobject.Text = "Anwendungsobjekt hinzufügen"
		'
		'testaddcurrentcontext_job1
		'
		Me.testaddcurrentcontext_job1.Key = "contextadd_job"
		Me.testaddcurrentcontext_job1.Name = "testaddcurrentcontext_job1"
		'
		'contextadd_job
		'
		Me.contextadd_job.Key = "contextadd_job"
		Me.contextadd_job.Name = "contextadd_job"
		Me.contextadd_job.Text = "Auftrag hinzufügen"
		'
		'contextadd_value
		'
		Me.contextadd_value.Key = "contextadd_value"
		Me.contextadd_value.Name = "contextadd_value"
		Me.contextadd_value.Text = "Wert hinzufügen"
		'
		'object_addidentifier
		'
		Me.object_addidentifier.Key = "object_addidentifier"
		Me.object_addidentifier.Name = "object_addidentifier"
		Me.object_addidentifier.Text = "Objektinstanz übernehmen (Bezeichner)"
		'
		'object_addgetobject
		'
		Me.object_addgetobject.Key = "object_addgetobject"
		Me.object_addgetobject.Name = "object_addgetobject"
		Me.object_addgetobject.Text = "Objektinstanz übernehmen (GetInstance)"
		'
		'view_titlepage
		'
		Me.view_titlepage.Key = "view_titlepage"
		Me.view_titlepage.Name = "view_titlepage"
		Me.view_titlepage.Text = "Startseite"
		'
		'filestartpage
		'
		Me.filestartpage.Key = "filestartpage"
		Me.filestartpage.Name = "filestartpage"
		Me.filestartpage.Text = "Startseite"
		'
		'copy_fileguid
		'
		Me.copy_fileguid.Key = "copy_fileguid"
		Me.copy_fileguid.Name = "copy_fileguid"
		Me.copy_fileguid.Text = "Datei-ID in Zwischenablage kopieren"
		'
		'contextremove
		'
		Me.contextremove.Key = "contextremove"
		Me.contextremove.Name = "contextremove"
		Me.contextremove.Text = "Kontextverknüpfung entfernen"
		'
		'ctxObjectExplorer
		'
		Me.ctxObjectExplorer.CommandManager = Me.CommandManager
		Me.ctxObjectExplorer.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.object_addindentifier1, Me.object_addgetobject1})
		Me.ctxObjectExplorer.Key = "objectexplorer"
		'
		'object_addindentifier1
		'
		Me.object_addindentifier1.Key = "object_addidentifier"
		Me.object_addindentifier1.Name = "object_addindentifier1"
		'
		'object_addgetobject1
		'
		Me.object_addgetobject1.Key = "object_addgetobject"
		Me.object_addgetobject1.Name = "object_addgetobject1"
		'
		'ctxOpenCodeunits
		'
		Me.ctxOpenCodeunits.CommandManager = Me.CommandManager
		Me.ctxOpenCodeunits.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.copy_fileguid1})
		Me.ctxOpenCodeunits.Key = "opencodeunits"
		'
		'copy_fileguid1
		'
		Me.copy_fileguid1.Key = "copy_fileguid"
		Me.copy_fileguid1.Name = "copy_fileguid1"
		'
		'LeftRebar1
		'
		Me.LeftRebar1.CommandManager = Me.CommandManager
		Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
		Me.LeftRebar1.Location = New System.Drawing.Point(0, 48)
		Me.LeftRebar1.Name = "LeftRebar1"
		Me.LeftRebar1.Size = New System.Drawing.Size(0, 515)
		'
		'RightRebar1
		'
		Me.RightRebar1.CommandManager = Me.CommandManager
		Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
		Me.RightRebar1.Location = New System.Drawing.Point(1072, 48)
		Me.RightRebar1.Name = "RightRebar1"
		Me.RightRebar1.Size = New System.Drawing.Size(0, 515)
		'
		'TopRebar1
		'
		Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.CommandbarMenu, Me.CommandBarStandard})
		Me.TopRebar1.CommandManager = Me.CommandManager
		Me.TopRebar1.Controls.Add(Me.CommandbarMenu)
		Me.TopRebar1.Controls.Add(Me.CommandBarStandard)
		Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
		Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
		Me.TopRebar1.Name = "TopRebar1"
		Me.TopRebar1.Size = New System.Drawing.Size(1433, 50)
		'
		'treeObjectExplorer
		'
		Me.treeObjectExplorer.AllowDrop = True
		Me.treeObjectExplorer.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.treeObjectExplorer.ContextMenuOnRightClick = True
		Me.treeObjectExplorer.Dock = System.Windows.Forms.DockStyle.Fill
		Me.treeObjectExplorer.ImageIndex = 0
		Me.treeObjectExplorer.ImageList = Me.ImageListObjectNodes
		Me.treeObjectExplorer.Location = New System.Drawing.Point(0, 0)
		Me.treeObjectExplorer.Name = "treeObjectExplorer"
		Me.treeObjectExplorer.SelectedImageIndex = 0
		Me.treeObjectExplorer.SelectNodeOnRightClick = False
		Me.treeObjectExplorer.Size = New System.Drawing.Size(355, 495)
		Me.treeObjectExplorer.TabIndex = 0
		'
		'ImageListObjectNodes
		'
		Me.ImageListObjectNodes.ImageStream = CType(resources.GetObject("ImageListObjectNodes.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageListObjectNodes.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageListObjectNodes.Images.SetKeyName(0, "folder")
		Me.ImageListObjectNodes.Images.SetKeyName(1, "object")
		'
		'PanelErrorlist
		'
		Me.PanelErrorlist.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelErrorlist.InnerContainer = Me.PanelErrorlistContainer
		Me.PanelErrorlist.Location = New System.Drawing.Point(0, 4)
		Me.PanelErrorlist.Name = "PanelErrorlist"
		Me.PanelErrorlist.Size = New System.Drawing.Size(1072, 205)
		Me.PanelErrorlist.TabIndex = 4
		Me.PanelErrorlist.Text = "Fehlerliste"
		'
		'PanelErrorlistContainer
		'
		Me.PanelErrorlistContainer.Controls.Add(Me.gridErrorList)
		Me.PanelErrorlistContainer.Location = New System.Drawing.Point(1, 24)
		Me.PanelErrorlistContainer.Name = "PanelErrorlistContainer"
		Me.PanelErrorlistContainer.Size = New System.Drawing.Size(1070, 181)
		Me.PanelErrorlistContainer.TabIndex = 0
		'
		'gridErrorList
		'
		Me.gridErrorList.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
		Me.gridErrorList.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
		Me.gridErrorList.BuiltInTextsData = resources.GetString("gridErrorList.BuiltInTextsData")
		Me.gridErrorList.CanPrint = False
		Me.gridErrorList.CellToolTip = Janus.Windows.GridEX.CellToolTip.Disabled
		Me.gridErrorList.ColumnAutoResize = True
		Me.gridErrorList.ColumnLockIndicator = ""
		Me.gridErrorList.ColumnLockState = ""
		Me.gridErrorList.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
		Me.gridErrorList.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Hide
		gridErrorList_DesignTimeLayout.LayoutString = resources.GetString("gridErrorList_DesignTimeLayout.LayoutString")
		Me.gridErrorList.DesignTimeLayout = gridErrorList_DesignTimeLayout
		Me.gridErrorList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gridErrorList.FilterEnterSelectsResult = True
		Me.gridErrorList.FilterMode = Janus.Windows.GridEX.FilterMode.Manual
		Me.gridErrorList.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
		Me.gridErrorList.FirstCursorAsFilter = False
		Me.gridErrorList.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.HighlightActive
		Me.gridErrorList.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.gridErrorList.Font = New System.Drawing.Font("Tahoma", 8.0!)
		Me.gridErrorList.GridLineColor = System.Drawing.SystemColors.ActiveBorder
		Me.gridErrorList.GridLines = Janus.Windows.GridEX.GridLines.Both
		Me.gridErrorList.GroupByBoxVisible = False
		Me.gridErrorList.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
		Me.gridErrorList.GroupRowFormatStyle.FontName = "Tahoma"
		Me.gridErrorList.GroupRowFormatStyle.FontSize = 8.0!
		Me.gridErrorList.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2003
		Me.gridErrorList.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
		Me.gridErrorList.IndexColumnKey = "id"
		Me.gridErrorList.Location = New System.Drawing.Point(0, 0)
		Me.gridErrorList.Name = "gridErrorList"
		Me.gridErrorList.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Office2007
		Me.gridErrorList.RaiseRowDoubleClickOnEnter = True
		Me.gridErrorList.RaiseRowEnterPressed = True
		Me.gridErrorList.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
		Me.gridErrorList.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
		Me.gridErrorList.RowFormatStyle.FontName = "Tahoma"
		Me.gridErrorList.RowFormatStyle.FontSize = 8.0!
		Me.gridErrorList.SaveColumnSettings = True
		Me.gridErrorList.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
		Me.gridErrorList.SelectedFormatStyle.Alpha = 200
		Me.gridErrorList.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.FadeIn
		Me.gridErrorList.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
		Me.gridErrorList.SelectPreviousEnabled = False
		Me.gridErrorList.Size = New System.Drawing.Size(1070, 181)
		Me.gridErrorList.SuppressCellChangeEvents = False
		Me.gridErrorList.TabIndex = 0
		Me.gridErrorList.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
		Me.gridErrorList.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
		'
		'PanelOutput
		'
		Me.PanelOutput.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelOutput.InnerContainer = Me.PanelOutputContainer
		Me.PanelOutput.Location = New System.Drawing.Point(0, 4)
		Me.PanelOutput.Name = "PanelOutput"
		Me.PanelOutput.Size = New System.Drawing.Size(1072, 205)
		Me.PanelOutput.TabIndex = 4
		Me.PanelOutput.Text = "Ausgabe"
		'
		'PanelOutputContainer
		'
		Me.PanelOutputContainer.Controls.Add(Me.ShellOutput)
		Me.PanelOutputContainer.Location = New System.Drawing.Point(1, 24)
		Me.PanelOutputContainer.Name = "PanelOutputContainer"
		Me.PanelOutputContainer.Size = New System.Drawing.Size(1070, 181)
		Me.PanelOutputContainer.TabIndex = 0
		'
		'ShellOutput
		'
		Me.ShellOutput.BackColor = System.Drawing.SystemColors.Control
		Me.ShellOutput.InitText1 = "ACPL Console"
		Me.ShellOutput.InitText2 = "©2017 Quavitix IT-Solutions."
		Me.ShellOutput.Location = New System.Drawing.Point(0, 0)
		Me.ShellOutput.Name = "ShellOutput"
		Me.ShellOutput.Prompt = "acpl>"
		Me.ShellOutput.ShellTextBackColor = System.Drawing.Color.White
		Me.ShellOutput.ShellTextFont = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ShellOutput.ShellTextForeColor = System.Drawing.Color.Black
		Me.ShellOutput.Size = New System.Drawing.Size(211, 93)
		Me.ShellOutput.TabIndex = 0
		'
		'PanelStatusGroup
		'
		Me.PanelStatusGroup.FloatingLocation = New System.Drawing.Point(663, 441)
		Me.PanelStatusGroup.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.OutlookGroup
		Me.PanelStatusGroup.Location = New System.Drawing.Point(0, 554)
		Me.PanelStatusGroup.Name = "PanelStatusGroup"
		Me.PanelStatusGroup.SelectedPanel = Me.PanelOutput
		Me.PanelStatusGroup.Size = New System.Drawing.Size(1072, 228)
		Me.PanelStatusGroup.TabDisplay = Janus.Windows.UI.Dock.TabDisplayMode.ImageAndText
		Me.PanelStatusGroup.TabIndex = 9
		'
		'PanelDirect
		'
		Me.PanelDirect.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelDirect.InnerContainer = Me.PanelDirectContainer
		Me.PanelDirect.Location = New System.Drawing.Point(0, 4)
		Me.PanelDirect.Name = "PanelDirect"
		Me.PanelDirect.Size = New System.Drawing.Size(1072, 205)
		Me.PanelDirect.TabIndex = 4
		Me.PanelDirect.Text = "Direktfenster"
		'
		'PanelDirectContainer
		'
		Me.PanelDirectContainer.Controls.Add(Me.ShellDirect)
		Me.PanelDirectContainer.Location = New System.Drawing.Point(1, 24)
		Me.PanelDirectContainer.Name = "PanelDirectContainer"
		Me.PanelDirectContainer.Size = New System.Drawing.Size(1070, 181)
		Me.PanelDirectContainer.TabIndex = 0
		'
		'ShellDirect
		'
		Me.ShellDirect.BackColor = System.Drawing.SystemColors.Control
		Me.ShellDirect.InitText1 = "ACPL Console"
		Me.ShellDirect.InitText2 = "©2017 Quavitix IT-Solutions."
		Me.ShellDirect.Location = New System.Drawing.Point(-1, 0)
		Me.ShellDirect.Name = "ShellDirect"
		Me.ShellDirect.Prompt = "acpl>"
		Me.ShellDirect.ShellTextBackColor = System.Drawing.Color.White
		Me.ShellDirect.ShellTextFont = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ShellDirect.ShellTextForeColor = System.Drawing.Color.Black
		Me.ShellDirect.Size = New System.Drawing.Size(211, 93)
		Me.ShellDirect.TabIndex = 1
		'
		'PanelInspectorMemory
		'
		Me.PanelInspectorMemory.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelInspectorMemory.InnerContainer = Me.PanelInspectorMemoryContainer
		Me.PanelInspectorMemory.Location = New System.Drawing.Point(0, 4)
		Me.PanelInspectorMemory.Name = "PanelInspectorMemory"
		Me.PanelInspectorMemory.Size = New System.Drawing.Size(1072, 205)
		Me.PanelInspectorMemory.TabIndex = 4
		Me.PanelInspectorMemory.Text = "Speicherinhalt"
		'
		'PanelInspectorMemoryContainer
		'
		Me.PanelInspectorMemoryContainer.Controls.Add(Me.gridMemoryList)
		Me.PanelInspectorMemoryContainer.Location = New System.Drawing.Point(1, 24)
		Me.PanelInspectorMemoryContainer.Name = "PanelInspectorMemoryContainer"
		Me.PanelInspectorMemoryContainer.Size = New System.Drawing.Size(1070, 181)
		Me.PanelInspectorMemoryContainer.TabIndex = 0
		'
		'gridMemoryList
		'
		Me.gridMemoryList.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
		Me.gridMemoryList.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
		Me.gridMemoryList.BuiltInTextsData = resources.GetString("gridMemoryList.BuiltInTextsData")
		Me.gridMemoryList.CanPrint = False
		Me.gridMemoryList.CellToolTip = Janus.Windows.GridEX.CellToolTip.Disabled
		Me.gridMemoryList.ColumnAutoResize = True
		Me.gridMemoryList.ColumnLockIndicator = ""
		Me.gridMemoryList.ColumnLockState = ""
		Me.gridMemoryList.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
		Me.gridMemoryList.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Hide
		gridMemoryList_DesignTimeLayout.LayoutString = resources.GetString("gridMemoryList_DesignTimeLayout.LayoutString")
		Me.gridMemoryList.DesignTimeLayout = gridMemoryList_DesignTimeLayout
		Me.gridMemoryList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gridMemoryList.FilterEnterSelectsResult = True
		Me.gridMemoryList.FilterMode = Janus.Windows.GridEX.FilterMode.Manual
		Me.gridMemoryList.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
		Me.gridMemoryList.FirstCursorAsFilter = False
		Me.gridMemoryList.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.HighlightActive
		Me.gridMemoryList.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.gridMemoryList.Font = New System.Drawing.Font("Tahoma", 8.0!)
		Me.gridMemoryList.GridLineColor = System.Drawing.SystemColors.ActiveBorder
		Me.gridMemoryList.GridLines = Janus.Windows.GridEX.GridLines.Both
		Me.gridMemoryList.GroupByBoxVisible = False
		Me.gridMemoryList.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
		Me.gridMemoryList.GroupRowFormatStyle.FontName = "Tahoma"
		Me.gridMemoryList.GroupRowFormatStyle.FontSize = 8.0!
		Me.gridMemoryList.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2003
		Me.gridMemoryList.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
		Me.gridMemoryList.IndexColumnKey = "id"
		Me.gridMemoryList.Location = New System.Drawing.Point(0, 0)
		Me.gridMemoryList.Name = "gridMemoryList"
		Me.gridMemoryList.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Office2007
		Me.gridMemoryList.RaiseRowDoubleClickOnEnter = True
		Me.gridMemoryList.RaiseRowEnterPressed = True
		Me.gridMemoryList.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
		Me.gridMemoryList.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
		Me.gridMemoryList.RowFormatStyle.FontName = "Tahoma"
		Me.gridMemoryList.RowFormatStyle.FontSize = 8.0!
		Me.gridMemoryList.SaveColumnSettings = True
		Me.gridMemoryList.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
		Me.gridMemoryList.SelectedFormatStyle.Alpha = 200
		Me.gridMemoryList.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.FadeIn
		Me.gridMemoryList.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
		Me.gridMemoryList.SelectPreviousEnabled = False
		Me.gridMemoryList.Size = New System.Drawing.Size(1070, 181)
		Me.gridMemoryList.SuppressCellChangeEvents = False
		Me.gridMemoryList.TabIndex = 1
		Me.gridMemoryList.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
		Me.gridMemoryList.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
		'
		'PanelInspectorSymbols
		'
		Me.PanelInspectorSymbols.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelInspectorSymbols.InnerContainer = Me.PanelInspectorSymbolsContainer
		Me.PanelInspectorSymbols.Location = New System.Drawing.Point(0, 4)
		Me.PanelInspectorSymbols.Name = "PanelInspectorSymbols"
		Me.PanelInspectorSymbols.Size = New System.Drawing.Size(1072, 205)
		Me.PanelInspectorSymbols.TabIndex = 4
		Me.PanelInspectorSymbols.Text = "Symbole"
		'
		'PanelInspectorSymbolsContainer
		'
		Me.PanelInspectorSymbolsContainer.Controls.Add(Me.gridSymbolsList)
		Me.PanelInspectorSymbolsContainer.Location = New System.Drawing.Point(1, 24)
		Me.PanelInspectorSymbolsContainer.Name = "PanelInspectorSymbolsContainer"
		Me.PanelInspectorSymbolsContainer.Size = New System.Drawing.Size(1070, 181)
		Me.PanelInspectorSymbolsContainer.TabIndex = 0
		'
		'gridSymbolsList
		'
		Me.gridSymbolsList.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
		Me.gridSymbolsList.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
		Me.gridSymbolsList.BuiltInTextsData = resources.GetString("gridSymbolsList.BuiltInTextsData")
		Me.gridSymbolsList.CanPrint = False
		Me.gridSymbolsList.CellToolTip = Janus.Windows.GridEX.CellToolTip.Disabled
		Me.gridSymbolsList.ColumnAutoResize = True
		Me.gridSymbolsList.ColumnLockIndicator = ""
		Me.gridSymbolsList.ColumnLockState = ""
		Me.gridSymbolsList.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
		Me.gridSymbolsList.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Hide
		gridSymbolsList_DesignTimeLayout.LayoutString = resources.GetString("gridSymbolsList_DesignTimeLayout.LayoutString")
		Me.gridSymbolsList.DesignTimeLayout = gridSymbolsList_DesignTimeLayout
		Me.gridSymbolsList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gridSymbolsList.FilterEnterSelectsResult = True
		Me.gridSymbolsList.FilterMode = Janus.Windows.GridEX.FilterMode.Manual
		Me.gridSymbolsList.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
		Me.gridSymbolsList.FirstCursorAsFilter = False
		Me.gridSymbolsList.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.HighlightActive
		Me.gridSymbolsList.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.gridSymbolsList.Font = New System.Drawing.Font("Tahoma", 8.0!)
		Me.gridSymbolsList.GridLineColor = System.Drawing.SystemColors.ActiveBorder
		Me.gridSymbolsList.GridLines = Janus.Windows.GridEX.GridLines.Both
		Me.gridSymbolsList.GroupByBoxVisible = False
		Me.gridSymbolsList.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
		Me.gridSymbolsList.GroupRowFormatStyle.FontName = "Tahoma"
		Me.gridSymbolsList.GroupRowFormatStyle.FontSize = 8.0!
		Me.gridSymbolsList.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2003
		Me.gridSymbolsList.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
		Me.gridSymbolsList.IndexColumnKey = "id"
		Me.gridSymbolsList.Location = New System.Drawing.Point(0, 0)
		Me.gridSymbolsList.Name = "gridSymbolsList"
		Me.gridSymbolsList.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Office2007
		Me.gridSymbolsList.RaiseRowDoubleClickOnEnter = True
		Me.gridSymbolsList.RaiseRowEnterPressed = True
		Me.gridSymbolsList.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
		Me.gridSymbolsList.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
		Me.gridSymbolsList.RowFormatStyle.FontName = "Tahoma"
		Me.gridSymbolsList.RowFormatStyle.FontSize = 8.0!
		Me.gridSymbolsList.SaveColumnSettings = True
		Me.gridSymbolsList.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
		Me.gridSymbolsList.SelectedFormatStyle.Alpha = 200
		Me.gridSymbolsList.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.FadeIn
		Me.gridSymbolsList.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
		Me.gridSymbolsList.SelectPreviousEnabled = False
		Me.gridSymbolsList.Size = New System.Drawing.Size(1070, 181)
		Me.gridSymbolsList.SuppressCellChangeEvents = False
		Me.gridSymbolsList.TabIndex = 2
		Me.gridSymbolsList.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
		Me.gridSymbolsList.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
		'
		'StatusBar
		'
		Me.StatusBar.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.StatusBarPanel1})
		Me.StatusBar.Location = New System.Drawing.Point(0, 782)
		Me.StatusBar.Name = "StatusBar"
		Me.StatusBar.RightPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4})
		Me.StatusBar.ShowSizeGrip = False
		Me.StatusBar.Size = New System.Drawing.Size(1433, 23)
		Me.StatusBar.SuperTipComponent.AutoPopDelay = 2000
		Me.StatusBar.SuperTipComponent.ImageList = Nothing
		Me.StatusBar.TabIndex = 11
		Me.StatusBar.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2003
		'
		'StatusBarPanel1
		'
		Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel1.Key = "common"
		Me.StatusBarPanel1.Name = "StatusBarPanel1"
		'
		'StatusBarPanel2
		'
		Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel2.Key = "status_ins"
		Me.StatusBarPanel2.Name = "StatusBarPanel2"
		'
		'StatusBarPanel3
		'
		Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel3.Key = "status_num"
		Me.StatusBarPanel3.Name = "StatusBarPanel3"
		Me.StatusBarPanel3.Text = "NUM"
		'
		'StatusBarPanel4
		'
		Me.StatusBarPanel4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.StatusBarPanel4.Key = "status_caps"
		Me.StatusBarPanel4.Name = "StatusBarPanel4"
		Me.StatusBarPanel4.Text = "CAPS"
		'
		'StatusBarTimer
		'
		Me.StatusBarTimer.Enabled = True
		Me.StatusBarTimer.Interval = 250
		'
		'PanelExplorerGroup
		'
		Me.PanelExplorerGroup.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
		Me.PanelExplorerGroup.Location = New System.Drawing.Point(1072, 50)
		Me.PanelExplorerGroup.Name = "PanelExplorerGroup"
		Me.PanelExplorerGroup.Size = New System.Drawing.Size(361, 732)
		Me.PanelExplorerGroup.TabIndex = 4
		Me.PanelExplorerGroup.Text = "Explorer"
		'
		'PanelOpenCodeUnits
		'
		Me.PanelOpenCodeUnits.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelOpenCodeUnits.InnerContainer = Me.PanelCodeunitExplorerContainer
		Me.PanelOpenCodeUnits.Location = New System.Drawing.Point(4, 0)
		Me.PanelOpenCodeUnits.Name = "PanelOpenCodeUnits"
		Me.PanelOpenCodeUnits.Size = New System.Drawing.Size(357, 209)
		Me.PanelOpenCodeUnits.TabIndex = 4
		Me.PanelOpenCodeUnits.Text = "Offene CodeUnits"
		'
		'PanelCodeunitExplorerContainer
		'
		Me.PanelCodeunitExplorerContainer.Controls.Add(Me.gridCodeunits)
		Me.PanelCodeunitExplorerContainer.Location = New System.Drawing.Point(1, 23)
		Me.PanelCodeunitExplorerContainer.Name = "PanelCodeunitExplorerContainer"
		Me.PanelCodeunitExplorerContainer.Size = New System.Drawing.Size(355, 185)
		Me.PanelCodeunitExplorerContainer.TabIndex = 0
		'
		'gridCodeunits
		'
		Me.gridCodeunits.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
		Me.gridCodeunits.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
		Me.gridCodeunits.BuiltInTextsData = resources.GetString("gridCodeunits.BuiltInTextsData")
		Me.gridCodeunits.CanPrint = False
		Me.gridCodeunits.CellToolTip = Janus.Windows.GridEX.CellToolTip.Disabled
		Me.gridCodeunits.ColumnAutoResize = True
		Me.gridCodeunits.ColumnLockIndicator = ""
		Me.gridCodeunits.ColumnLockState = ""
		Me.gridCodeunits.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
		Me.gridCodeunits.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Hide
		gridCodeunits_DesignTimeLayout.LayoutString = resources.GetString("gridCodeunits_DesignTimeLayout.LayoutString")
		Me.gridCodeunits.DesignTimeLayout = gridCodeunits_DesignTimeLayout
		Me.gridCodeunits.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gridCodeunits.FilterEnterSelectsResult = True
		Me.gridCodeunits.FilterMode = Janus.Windows.GridEX.FilterMode.Manual
		Me.gridCodeunits.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
		Me.gridCodeunits.FirstCursorAsFilter = False
		Me.gridCodeunits.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.HighlightActive
		Me.gridCodeunits.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.gridCodeunits.Font = New System.Drawing.Font("Tahoma", 8.0!)
		Me.gridCodeunits.GridLineColor = System.Drawing.SystemColors.ActiveBorder
		Me.gridCodeunits.GridLines = Janus.Windows.GridEX.GridLines.Both
		Me.gridCodeunits.GroupByBoxVisible = False
		Me.gridCodeunits.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
		Me.gridCodeunits.GroupRowFormatStyle.FontName = "Tahoma"
		Me.gridCodeunits.GroupRowFormatStyle.FontSize = 8.0!
		Me.gridCodeunits.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2003
		Me.gridCodeunits.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
		Me.gridCodeunits.IndexColumnKey = "id"
		Me.gridCodeunits.Location = New System.Drawing.Point(0, 0)
		Me.gridCodeunits.Name = "gridCodeunits"
		Me.gridCodeunits.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Office2007
		Me.gridCodeunits.RaiseRowDoubleClickOnEnter = True
		Me.gridCodeunits.RaiseRowEnterPressed = True
		Me.gridCodeunits.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
		Me.gridCodeunits.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
		Me.gridCodeunits.RowFormatStyle.FontName = "Tahoma"
		Me.gridCodeunits.RowFormatStyle.FontSize = 8.0!
		Me.gridCodeunits.SaveColumnSettings = True
		Me.gridCodeunits.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
		Me.gridCodeunits.SelectedFormatStyle.Alpha = 200
		Me.gridCodeunits.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.FadeIn
		Me.gridCodeunits.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
		Me.gridCodeunits.SelectPreviousEnabled = False
		Me.gridCodeunits.Size = New System.Drawing.Size(355, 185)
		Me.gridCodeunits.SuppressCellChangeEvents = False
		Me.gridCodeunits.TabIndex = 0
		Me.gridCodeunits.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
		'
		'PanelObjectexplorer
		'
		Me.PanelObjectexplorer.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
		Me.PanelObjectexplorer.InnerContainer = Me.PanelObjectexplorer2Container
		Me.PanelObjectexplorer.Location = New System.Drawing.Point(4, 213)
		Me.PanelObjectexplorer.Name = "PanelObjectexplorer"
		Me.PanelObjectexplorer.Size = New System.Drawing.Size(357, 519)
		Me.PanelObjectexplorer.TabIndex = 4
		Me.PanelObjectexplorer.Text = "Objekt-Explorer"
		'
		'PanelObjectexplorer2Container
		'
		Me.PanelObjectexplorer2Container.Controls.Add(Me.treeObjectExplorer)
		Me.PanelObjectexplorer2Container.Location = New System.Drawing.Point(1, 23)
		Me.PanelObjectexplorer2Container.Name = "PanelObjectexplorer2Container"
		Me.PanelObjectexplorer2Container.Size = New System.Drawing.Size(355, 495)
		Me.PanelObjectexplorer2Container.TabIndex = 0
		'
		'WinIDE
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1433, 805)
		Me.Controls.Add(Me.PanelStatusGroup)
		Me.Controls.Add(Me.PanelExplorerGroup)
		Me.Controls.Add(Me.StatusBar)
		Me.Controls.Add(Me.TopRebar1)
		Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.HelpButtonModes.Debug
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Name = "WinIDE"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Quavitix ACPL Development Studio"
		Me.Controls.SetChildIndex(Me.TopRebar1, 0)
		Me.Controls.SetChildIndex(Me.StatusBar, 0)
		Me.Controls.SetChildIndex(Me.PanelTitle, 0)
		Me.Controls.SetChildIndex(Me.PanelExplorerGroup, 0)
		Me.Controls.SetChildIndex(Me.PanelStatusGroup, 0)
		Me.Controls.SetChildIndex(Me.PanelContent, 0)
		Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
		Me.Controls.SetChildIndex(Me.GadgetClose, 0)
		Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
		Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
		CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelTitleContainer.ResumeLayout(False)
		Me.PanelTitleContainer.PerformLayout()
		CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelTitle.ResumeLayout(False)
		CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelContent.ResumeLayout(False)
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CommandbarMenu, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CommandBarStandard, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxObjectExplorer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxOpenCodeunits, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TopRebar1.ResumeLayout(False)
		CType(Me.PanelErrorlist, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelErrorlist.ResumeLayout(False)
		Me.PanelErrorlistContainer.ResumeLayout(False)
		CType(Me.gridErrorList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PanelOutput, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelOutput.ResumeLayout(False)
		Me.PanelOutputContainer.ResumeLayout(False)
		CType(Me.PanelStatusGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelStatusGroup.ResumeLayout(False)
		CType(Me.PanelDirect, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelDirect.ResumeLayout(False)
		Me.PanelDirectContainer.ResumeLayout(False)
		CType(Me.PanelInspectorMemory, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelInspectorMemory.ResumeLayout(False)
		Me.PanelInspectorMemoryContainer.ResumeLayout(False)
		CType(Me.gridMemoryList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PanelInspectorSymbols, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelInspectorSymbols.ResumeLayout(False)
		Me.PanelInspectorSymbolsContainer.ResumeLayout(False)
		CType(Me.gridSymbolsList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PanelExplorerGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelExplorerGroup.ResumeLayout(False)
		CType(Me.PanelOpenCodeUnits, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelOpenCodeUnits.ResumeLayout(False)
		Me.PanelCodeunitExplorerContainer.ResumeLayout(False)
		CType(Me.gridCodeunits, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PanelObjectexplorer, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelObjectexplorer.ResumeLayout(False)
		Me.PanelObjectexplorer2Container.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
End Namespace

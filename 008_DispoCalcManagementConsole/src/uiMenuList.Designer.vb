<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiMenuList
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UiCommandCategory1 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory2 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory3 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory4 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory5 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uiMenuList))
        CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(components)
        BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        View = New Janus.Windows.UI.CommandBars.UICommand("View")
        ViewPreview1 = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewpane")
        Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewCurrent1 = New Janus.Windows.UI.CommandBars.UICommand("viewlist")
        Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewUpdate1 = New Janus.Windows.UI.CommandBars.UICommand("viewdatarefresh")
        Separator12 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        viewdatarefresh = New Janus.Windows.UI.CommandBars.UICommand("viewdatarefresh")
        viewlist = New Janus.Windows.UI.CommandBars.UICommand("viewlist")
        ViewGroupBox1 = New Janus.Windows.UI.CommandBars.UICommand("viewlistgroupbox")
        ViewFilter1 = New Janus.Windows.UI.CommandBars.UICommand("viewlistfilterrow")
        ViewAlternatingRows1 = New Janus.Windows.UI.CommandBars.UICommand("viewlistalternatecolors")
        Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        viewpreviewpane1 = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewpane")
        ViewPreviewNote1 = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewautopreview")
        Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewFieldChooser1 = New Janus.Windows.UI.CommandBars.UICommand("viewlistfieldchooser")
        viewpreviewautopreview = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewautopreview")
        viewlistfilterrow = New Janus.Windows.UI.CommandBars.UICommand("viewlistfilterrow")
        viewlistalternatecolors = New Janus.Windows.UI.CommandBars.UICommand("viewlistalternatecolors")
        viewlistfieldchooser = New Janus.Windows.UI.CommandBars.UICommand("viewlistfieldchooser")
        viewlistgroupbox = New Janus.Windows.UI.CommandBars.UICommand("viewlistgroupbox")
        viewpreviewpane = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewpane")
        cmProperties = New Janus.Windows.UI.CommandBars.UICommand("cmProperties")
        FileExport = New Janus.Windows.UI.CommandBars.UICommand("FileExportXLS")
        FileExport3 = New Janus.Windows.UI.CommandBars.UICommand("FileExport")
        FileExportXLS1 = New Janus.Windows.UI.CommandBars.UICommand("FileExportXLS")
        starteditopen = New Janus.Windows.UI.CommandBars.UICommand("starteditopen")
        starteditdelete = New Janus.Windows.UI.CommandBars.UICommand("starteditdelete")
        follow_set = New Janus.Windows.UI.CommandBars.UICommand("follow_set")
        follow_unset = New Janus.Windows.UI.CommandBars.UICommand("follow_unset")
        follow = New Janus.Windows.UI.CommandBars.UICommand("follow")
        follow_set1 = New Janus.Windows.UI.CommandBars.UICommand("follow_set")
        follow_unset1 = New Janus.Windows.UI.CommandBars.UICommand("follow_unset")
        Separator15 = New Janus.Windows.UI.CommandBars.UICommand("follow_divider")
        flag_set1 = New Janus.Windows.UI.CommandBars.UICommand("flag_set")
        flag_unset1 = New Janus.Windows.UI.CommandBars.UICommand("flag_unset")
        flag_set = New Janus.Windows.UI.CommandBars.UICommand("flag_set")
        flag_unset = New Janus.Windows.UI.CommandBars.UICommand("flag_unset")
        cmGridHeader = New Janus.Windows.UI.CommandBars.UIContextMenu()
        ViewPreview3 = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewpane")
        ViewAutoPreview1 = New Janus.Windows.UI.CommandBars.UICommand("viewpreviewautopreview")
        Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewGroupBox2 = New Janus.Windows.UI.CommandBars.UICommand("viewlistgroupbox")
        ViewFilter2 = New Janus.Windows.UI.CommandBars.UICommand("viewlistfilterrow")
        ViewAlternatingRows2 = New Janus.Windows.UI.CommandBars.UICommand("viewlistalternatecolors")
        Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewFieldChooser2 = New Janus.Windows.UI.CommandBars.UICommand("viewlistfieldchooser")
        cmGridItems = New Janus.Windows.UI.CommandBars.UIContextMenu()
        FileOpenItems2 = New Janus.Windows.UI.CommandBars.UICommand("starteditopen")
        Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewUpdate2 = New Janus.Windows.UI.CommandBars.UICommand("viewdatarefresh")
        ViewCurrent2 = New Janus.Windows.UI.CommandBars.UICommand("viewlist")
        Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        EditDelete2 = New Janus.Windows.UI.CommandBars.UICommand("starteditdelete")
        Separator14 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        cmProperties2 = New Janus.Windows.UI.CommandBars.UICommand("cmProperties")
        cmGridBackground = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Separator13 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        ViewUpdate3 = New Janus.Windows.UI.CommandBars.UICommand("viewdatarefresh")
        ViewCurrent3 = New Janus.Windows.UI.CommandBars.UICommand("viewlist")
        Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        EditDelete4 = New Janus.Windows.UI.CommandBars.UICommand("starteditdelete")
        Separator17 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        cmProperties1 = New Janus.Windows.UI.CommandBars.UICommand("cmProperties")
        ImagesMenu = New System.Windows.Forms.ImageList(components)
        LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        ToolNew1 = New Janus.Windows.UI.CommandBars.UICommand("FileToolNew")
        ViewPreview2 = New Janus.Windows.UI.CommandBars.UICommand("ViewPreview")
        Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Ribbon = New Janus.Windows.Ribbon.Ribbon()
        rtStart = New Janus.Windows.Ribbon.RibbonTab()
        rtgStartEdit = New Janus.Windows.Ribbon.RibbonGroup()
        rtgCmdStartEditSelectAll = New Janus.Windows.Ribbon.ButtonCommand()
        rtgCmdStartEditOpen = New Janus.Windows.Ribbon.ButtonCommand()
        rtgCmdStartEditDelete = New Janus.Windows.Ribbon.ButtonCommand()
        rtView = New Janus.Windows.Ribbon.RibbonTab()
        rtgViewData = New Janus.Windows.Ribbon.RibbonGroup()
        rtgCmdViewDataRefresh = New Janus.Windows.Ribbon.ButtonCommand()
        rtgViewList = New Janus.Windows.Ribbon.RibbonGroup()
        rtgChkViewListGroupbox = New Janus.Windows.Ribbon.CheckBoxCommand()
        rtgChkViewListFilterrow = New Janus.Windows.Ribbon.CheckBoxCommand()
        rtgChkViewListAlternateColors = New Janus.Windows.Ribbon.CheckBoxCommand()
        SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        rtgMenuPreview = New Janus.Windows.Ribbon.DropDownCommand()
        rtgCmdViewListPreviewPane = New Janus.Windows.Ribbon.DropDownCommand()
        rtgCmdViewListPreviewAutoPreview = New Janus.Windows.Ribbon.DropDownCommand()
        rtgCmdViewListFieldChooser = New Janus.Windows.Ribbon.ButtonCommand()
        SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
        rtgCmdViewListReset = New Janus.Windows.Ribbon.ButtonCommand()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmGridHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmGridItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmGridBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        resources.ApplyResources(UiCommandCategory1, "UiCommandCategory1")
        resources.ApplyResources(UiCommandCategory2, "UiCommandCategory2")
        resources.ApplyResources(UiCommandCategory3, "UiCommandCategory3")
        resources.ApplyResources(UiCommandCategory4, "UiCommandCategory4")
        resources.ApplyResources(UiCommandCategory5, "UiCommandCategory5")
        Me.CommandManager.Categories.AddRange(New Janus.Windows.UI.CommandBars.UICommandCategory() {UiCommandCategory1, UiCommandCategory2, UiCommandCategory3, UiCommandCategory4, UiCommandCategory5})
        Me.CommandManager.CommandBarsFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.View, Me.viewdatarefresh, Me.viewlist, Me.viewpreviewautopreview, Me.viewlistfilterrow, Me.viewlistalternatecolors, Me.viewlistfieldchooser, Me.viewlistgroupbox, Me.viewpreviewpane, Me.cmProperties, Me.FileExport, Me.FileExport3, Me.starteditopen, Me.starteditdelete, Me.follow_set, Me.follow_unset, Me.follow, Me.flag_set, Me.flag_unset})
        Me.CommandManager.CommandsStateStyles.DisabledFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.FormatStyle.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.CommandManager.CommandsStateStyles.HotFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.PressedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.SelectedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.cmGridHeader, Me.cmGridItems, Me.cmGridBackground})
        CType(Me.CommandManager.EditContextMenu, Janus.Windows.UI.CommandBars.UIContextMenu).Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("7716d8ec-a4a5-4633-8b76-ff52bf0e6f3d")
        Me.CommandManager.ImageList = Me.ImagesMenu
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.PopupSettings.StateStyles.DisabledFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.FormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.HotFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.PressedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.SelectedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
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
        'View
        '
        resources.ApplyResources(Me.View, "View")
        Me.View.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ViewPreview1, Me.Separator2, Me.ViewCurrent1, Me.Separator3, Me.ViewUpdate1, Me.Separator12})
        Me.View.CommandType = Janus.Windows.UI.CommandBars.CommandType.Menu
        Me.View.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.View.Name = "View"
        '
        'ViewPreview1
        '
        resources.ApplyResources(Me.ViewPreview1, "ViewPreview1")
        Me.ViewPreview1.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.ViewPreview1.Name = "ViewPreview1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator2, "Separator2")
        Me.Separator2.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.Separator2.Name = "Separator2"
        '
        'ViewCurrent1
        '
        resources.ApplyResources(Me.ViewCurrent1, "ViewCurrent1")
        Me.ViewCurrent1.Name = "ViewCurrent1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.Separator3.Name = "Separator3"
        '
        'ViewUpdate1
        '
        resources.ApplyResources(Me.ViewUpdate1, "ViewUpdate1")
        Me.ViewUpdate1.Name = "ViewUpdate1"
        '
        'Separator12
        '
        Me.Separator12.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator12, "Separator12")
        Me.Separator12.Name = "Separator12"
        '
        'viewdatarefresh
        '
        resources.ApplyResources(Me.viewdatarefresh, "viewdatarefresh")
        Me.viewdatarefresh.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.viewdatarefresh.Name = "viewdatarefresh"
        '
        'viewlist
        '
        resources.ApplyResources(Me.viewlist, "viewlist")
        Me.viewlist.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ViewGroupBox1, Me.ViewFilter1, Me.ViewAlternatingRows1, Me.Separator5, Me.viewpreviewpane1, Me.ViewPreviewNote1, Me.Separator7, Me.ViewFieldChooser1})
        Me.viewlist.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.viewlist.Name = "viewlist"
        '
        'ViewGroupBox1
        '
        resources.ApplyResources(Me.ViewGroupBox1, "ViewGroupBox1")
        Me.ViewGroupBox1.Name = "ViewGroupBox1"
        '
        'ViewFilter1
        '
        resources.ApplyResources(Me.ViewFilter1, "ViewFilter1")
        Me.ViewFilter1.Name = "ViewFilter1"
        '
        'ViewAlternatingRows1
        '
        resources.ApplyResources(Me.ViewAlternatingRows1, "ViewAlternatingRows1")
        Me.ViewAlternatingRows1.Name = "ViewAlternatingRows1"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator5, "Separator5")
        Me.Separator5.Name = "Separator5"
        '
        'viewpreviewpane1
        '
        resources.ApplyResources(Me.viewpreviewpane1, "viewpreviewpane1")
        Me.viewpreviewpane1.Name = "viewpreviewpane1"
        '
        'ViewPreviewNote1
        '
        resources.ApplyResources(Me.ViewPreviewNote1, "ViewPreviewNote1")
        Me.ViewPreviewNote1.Name = "ViewPreviewNote1"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator7, "Separator7")
        Me.Separator7.Name = "Separator7"
        '
        'ViewFieldChooser1
        '
        resources.ApplyResources(Me.ViewFieldChooser1, "ViewFieldChooser1")
        Me.ViewFieldChooser1.Name = "ViewFieldChooser1"
        '
        'viewpreviewautopreview
        '
        resources.ApplyResources(Me.viewpreviewautopreview, "viewpreviewautopreview")
        Me.viewpreviewautopreview.Name = "viewpreviewautopreview"
        '
        'viewlistfilterrow
        '
        resources.ApplyResources(Me.viewlistfilterrow, "viewlistfilterrow")
        Me.viewlistfilterrow.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Check
        Me.viewlistfilterrow.Name = "viewlistfilterrow"
        '
        'viewlistalternatecolors
        '
        resources.ApplyResources(Me.viewlistalternatecolors, "viewlistalternatecolors")
        Me.viewlistalternatecolors.Name = "viewlistalternatecolors"
        '
        'viewlistfieldchooser
        '
        resources.ApplyResources(Me.viewlistfieldchooser, "viewlistfieldchooser")
        Me.viewlistfieldchooser.Name = "viewlistfieldchooser"
        '
        'viewlistgroupbox
        '
        resources.ApplyResources(Me.viewlistgroupbox, "viewlistgroupbox")
        Me.viewlistgroupbox.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Check
        Me.viewlistgroupbox.Name = "viewlistgroupbox"
        '
        'viewpreviewpane
        '
        resources.ApplyResources(Me.viewpreviewpane, "viewpreviewpane")
        Me.viewpreviewpane.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.Check
        Me.viewpreviewpane.IsEditableControl = Janus.Windows.UI.InheritableBoolean.[True]
        Me.viewpreviewpane.Name = "viewpreviewpane"
        '
        'cmProperties
        '
        resources.ApplyResources(Me.cmProperties, "cmProperties")
        Me.cmProperties.CommandType = Janus.Windows.UI.CommandBars.CommandType.Menu
        Me.cmProperties.Name = "cmProperties"
        '
        'FileExport
        '
        resources.ApplyResources(Me.FileExport, "FileExport")
        Me.FileExport.Name = "FileExport"
        '
        'FileExport3
        '
        Me.FileExport3.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FileExportXLS1})
        resources.ApplyResources(Me.FileExport3, "FileExport3")
        Me.FileExport3.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeMenuItems
        Me.FileExport3.Name = "FileExport3"
        '
        'FileExportXLS1
        '
        resources.ApplyResources(Me.FileExportXLS1, "FileExportXLS1")
        Me.FileExportXLS1.Name = "FileExportXLS1"
        '
        'starteditopen
        '
        resources.ApplyResources(Me.starteditopen, "starteditopen")
        Me.starteditopen.Name = "starteditopen"
        '
        'starteditdelete
        '
        resources.ApplyResources(Me.starteditdelete, "starteditdelete")
        Me.starteditdelete.Name = "starteditdelete"
        '
        'follow_set
        '
        resources.ApplyResources(Me.follow_set, "follow_set")
        Me.follow_set.Name = "follow_set"
        '
        'follow_unset
        '
        resources.ApplyResources(Me.follow_unset, "follow_unset")
        Me.follow_unset.Name = "follow_unset"
        '
        'follow
        '
        Me.follow.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.follow_set1, Me.follow_unset1, Me.Separator15, Me.flag_set1, Me.flag_unset1})
        resources.ApplyResources(Me.follow, "follow")
        Me.follow.Name = "follow"
        '
        'follow_set1
        '
        resources.ApplyResources(Me.follow_set1, "follow_set1")
        Me.follow_set1.Name = "follow_set1"
        '
        'follow_unset1
        '
        resources.ApplyResources(Me.follow_unset1, "follow_unset1")
        Me.follow_unset1.Name = "follow_unset1"
        '
        'Separator15
        '
        Me.Separator15.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator15, "Separator15")
        Me.Separator15.Name = "Separator15"
        '
        'flag_set1
        '
        resources.ApplyResources(Me.flag_set1, "flag_set1")
        Me.flag_set1.Name = "flag_set1"
        '
        'flag_unset1
        '
        resources.ApplyResources(Me.flag_unset1, "flag_unset1")
        Me.flag_unset1.Name = "flag_unset1"
        '
        'flag_set
        '
        resources.ApplyResources(Me.flag_set, "flag_set")
        Me.flag_set.Name = "flag_set"
        '
        'flag_unset
        '
        resources.ApplyResources(Me.flag_unset, "flag_unset")
        Me.flag_unset.Name = "flag_unset"
        '
        'cmGridHeader
        '
        Me.cmGridHeader.CommandManager = Me.CommandManager
        Me.cmGridHeader.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ViewPreview3, Me.ViewAutoPreview1, Me.Separator4, Me.ViewGroupBox2, Me.ViewFilter2, Me.ViewAlternatingRows2, Me.Separator8, Me.ViewFieldChooser2})
        resources.ApplyResources(Me.cmGridHeader, "cmGridHeader")
        '
        'ViewPreview3
        '
        resources.ApplyResources(Me.ViewPreview3, "ViewPreview3")
        Me.ViewPreview3.Name = "ViewPreview3"
        '
        'ViewAutoPreview1
        '
        resources.ApplyResources(Me.ViewAutoPreview1, "ViewAutoPreview1")
        Me.ViewAutoPreview1.Name = "ViewAutoPreview1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'ViewGroupBox2
        '
        resources.ApplyResources(Me.ViewGroupBox2, "ViewGroupBox2")
        Me.ViewGroupBox2.Name = "ViewGroupBox2"
        '
        'ViewFilter2
        '
        resources.ApplyResources(Me.ViewFilter2, "ViewFilter2")
        Me.ViewFilter2.Name = "ViewFilter2"
        '
        'ViewAlternatingRows2
        '
        resources.ApplyResources(Me.ViewAlternatingRows2, "ViewAlternatingRows2")
        Me.ViewAlternatingRows2.Name = "ViewAlternatingRows2"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator8, "Separator8")
        Me.Separator8.Name = "Separator8"
        '
        'ViewFieldChooser2
        '
        resources.ApplyResources(Me.ViewFieldChooser2, "ViewFieldChooser2")
        Me.ViewFieldChooser2.Name = "ViewFieldChooser2"
        '
        'cmGridItems
        '
        Me.cmGridItems.CommandManager = Me.CommandManager
        Me.cmGridItems.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FileOpenItems2, Me.Separator11, Me.ViewUpdate2, Me.ViewCurrent2, Me.Separator6, Me.EditDelete2, Me.Separator14, Me.cmProperties2})
        resources.ApplyResources(Me.cmGridItems, "cmGridItems")
        '
        'FileOpenItems2
        '
        Me.FileOpenItems2.DefaultItem = Janus.Windows.UI.InheritableBoolean.[True]
        resources.ApplyResources(Me.FileOpenItems2, "FileOpenItems2")
        Me.FileOpenItems2.Name = "FileOpenItems2"
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator11, "Separator11")
        Me.Separator11.Name = "Separator11"
        '
        'ViewUpdate2
        '
        resources.ApplyResources(Me.ViewUpdate2, "ViewUpdate2")
        Me.ViewUpdate2.Name = "ViewUpdate2"
        '
        'ViewCurrent2
        '
        resources.ApplyResources(Me.ViewCurrent2, "ViewCurrent2")
        Me.ViewCurrent2.Name = "ViewCurrent2"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator6, "Separator6")
        Me.Separator6.Name = "Separator6"
        '
        'EditDelete2
        '
        resources.ApplyResources(Me.EditDelete2, "EditDelete2")
        Me.EditDelete2.Name = "EditDelete2"
        '
        'Separator14
        '
        Me.Separator14.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator14, "Separator14")
        Me.Separator14.Name = "Separator14"
        Me.Separator14.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'cmProperties2
        '
        resources.ApplyResources(Me.cmProperties2, "cmProperties2")
        Me.cmProperties2.Name = "cmProperties2"
        Me.cmProperties2.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'cmGridBackground
        '
        Me.cmGridBackground.CommandManager = Me.CommandManager
        Me.cmGridBackground.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Separator13, Me.ViewUpdate3, Me.ViewCurrent3, Me.Separator10, Me.EditDelete4, Me.Separator17, Me.cmProperties1})
        resources.ApplyResources(Me.cmGridBackground, "cmGridBackground")
        '
        'Separator13
        '
        Me.Separator13.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator13, "Separator13")
        Me.Separator13.Name = "Separator13"
        '
        'ViewUpdate3
        '
        resources.ApplyResources(Me.ViewUpdate3, "ViewUpdate3")
        Me.ViewUpdate3.Name = "ViewUpdate3"
        '
        'ViewCurrent3
        '
        resources.ApplyResources(Me.ViewCurrent3, "ViewCurrent3")
        Me.ViewCurrent3.Name = "ViewCurrent3"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator10, "Separator10")
        Me.Separator10.Name = "Separator10"
        '
        'EditDelete4
        '
        resources.ApplyResources(Me.EditDelete4, "EditDelete4")
        Me.EditDelete4.Name = "EditDelete4"
        '
        'Separator17
        '
        Me.Separator17.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator17, "Separator17")
        Me.Separator17.Name = "Separator17"
        '
        'cmProperties1
        '
        resources.ApplyResources(Me.cmProperties1, "cmProperties1")
        Me.cmProperties1.Name = "cmProperties1"
        '
        'ImagesMenu
        '
        Me.ImagesMenu.ImageStream = CType(resources.GetObject("ImagesMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImagesMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImagesMenu.Images.SetKeyName(0, "calendar.ico")
        Me.ImagesMenu.Images.SetKeyName(1, "calendar2.ico")
        Me.ImagesMenu.Images.SetKeyName(2, "calendar_back.ico")
        Me.ImagesMenu.Images.SetKeyName(3, "calendar_forward.ico")
        Me.ImagesMenu.Images.SetKeyName(4, "contact.ico")
        Me.ImagesMenu.Images.SetKeyName(5, "contact2.ico")
        Me.ImagesMenu.Images.SetKeyName(6, "contact_all.ico")
        Me.ImagesMenu.Images.SetKeyName(7, "contact_company.ico")
        Me.ImagesMenu.Images.SetKeyName(8, "copy.ico")
        Me.ImagesMenu.Images.SetKeyName(9, "cut.ico")
        Me.ImagesMenu.Images.SetKeyName(10, "delete.ico")
        Me.ImagesMenu.Images.SetKeyName(11, "excel.ico")
        Me.ImagesMenu.Images.SetKeyName(12, "folder.ico")
        Me.ImagesMenu.Images.SetKeyName(13, "folder_company.ico")
        Me.ImagesMenu.Images.SetKeyName(14, "folder_delete.ico")
        Me.ImagesMenu.Images.SetKeyName(15, "folder_edit.ico")
        Me.ImagesMenu.Images.SetKeyName(16, "folder_mailunread.ico")
        Me.ImagesMenu.Images.SetKeyName(17, "folder_new.ico")
        Me.ImagesMenu.Images.SetKeyName(18, "folder_outbox.ico")
        Me.ImagesMenu.Images.SetKeyName(19, "folder_paper.ico")
        Me.ImagesMenu.Images.SetKeyName(20, "folder_person.ico")
        Me.ImagesMenu.Images.SetKeyName(21, "folder_sentitems.ico")
        Me.ImagesMenu.Images.SetKeyName(22, "folder_special.ico")
        Me.ImagesMenu.Images.SetKeyName(23, "folders.ico")
        Me.ImagesMenu.Images.SetKeyName(24, "help.ico")
        Me.ImagesMenu.Images.SetKeyName(25, "journal.ico")
        Me.ImagesMenu.Images.SetKeyName(26, "Kopie von calendar.ico")
        Me.ImagesMenu.Images.SetKeyName(27, "Kopie von folder.ico")
        Me.ImagesMenu.Images.SetKeyName(28, "Kopie von folder_company.ico")
        Me.ImagesMenu.Images.SetKeyName(29, "Kopie von folder_delete.ico")
        Me.ImagesMenu.Images.SetKeyName(30, "Kopie von folder_edit.ico")
        Me.ImagesMenu.Images.SetKeyName(31, "Kopie von folder_mailunread.ico")
        Me.ImagesMenu.Images.SetKeyName(32, "myhome.ico")
        Me.ImagesMenu.Images.SetKeyName(33, "news_new.ico")
        Me.ImagesMenu.Images.SetKeyName(34, "paper1.ico")
        Me.ImagesMenu.Images.SetKeyName(35, "paper1_exclamation.ico")
        Me.ImagesMenu.Images.SetKeyName(36, "paper1.ico")
        Me.ImagesMenu.Images.SetKeyName(37, "paper1.ico")
        Me.ImagesMenu.Images.SetKeyName(38, "paper_system.ico")
        Me.ImagesMenu.Images.SetKeyName(39, "paste.ico")
        Me.ImagesMenu.Images.SetKeyName(40, "printer.ico")
        Me.ImagesMenu.Images.SetKeyName(41, "recycler.ico")
        Me.ImagesMenu.Images.SetKeyName(42, "")
        Me.ImagesMenu.Images.SetKeyName(43, "")
        Me.ImagesMenu.Images.SetKeyName(44, "shortcut.ico")
        Me.ImagesMenu.Images.SetKeyName(45, "task.ico")
        Me.ImagesMenu.Images.SetKeyName(46, "task_person.ico")
        Me.ImagesMenu.Images.SetKeyName(47, "paper_pen.ico")
        Me.ImagesMenu.Images.SetKeyName(48, "email1.ico")
        Me.ImagesMenu.Images.SetKeyName(49, "delete.ico")
        Me.ImagesMenu.Images.SetKeyName(50, "update.ico")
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
        Me.TopRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        'ToolNew1
        '
        resources.ApplyResources(Me.ToolNew1, "ToolNew1")
        Me.ToolNew1.Name = "ToolNew1"
        '
        'ViewPreview2
        '
        resources.ApplyResources(Me.ViewPreview2, "ViewPreview2")
        Me.ViewPreview2.Name = "ViewPreview2"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'Ribbon
        '
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtStart, Me.rtView})
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartEdit})
        Me.rtStart.Key = "start"
        Me.rtStart.Name = "rtStart"
        resources.ApplyResources(Me.rtStart, "rtStart")
        '
        'rtgStartEdit
        '
        Me.rtgStartEdit.CenterItems = True
        Me.rtgStartEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartEditSelectAll, Me.rtgCmdStartEditOpen, Me.rtgCmdStartEditDelete})
        Me.rtgStartEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartEdit
        resources.ApplyResources(Me.rtgStartEdit, "rtgStartEdit")
        Me.rtgStartEdit.Key = "startedit"
        Me.rtgStartEdit.Name = "rtgStartEdit"
        '
        'rtgCmdStartEditSelectAll
        '
        resources.ApplyResources(Me.rtgCmdStartEditSelectAll, "rtgCmdStartEditSelectAll")
        Me.rtgCmdStartEditSelectAll.Key = "starteditselectall"
        Me.rtgCmdStartEditSelectAll.Name = "rtgCmdStartEditSelectAll"
        Me.rtgCmdStartEditSelectAll.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        '
        'rtgCmdStartEditOpen
        '
        Me.rtgCmdStartEditOpen.Enabled = False
        resources.ApplyResources(Me.rtgCmdStartEditOpen, "rtgCmdStartEditOpen")
        Me.rtgCmdStartEditOpen.Key = "starteditopen"
        Me.rtgCmdStartEditOpen.Name = "rtgCmdStartEditOpen"
        Me.rtgCmdStartEditOpen.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        '
        'rtgCmdStartEditDelete
        '
        Me.rtgCmdStartEditDelete.Enabled = False
        resources.ApplyResources(Me.rtgCmdStartEditDelete, "rtgCmdStartEditDelete")
        Me.rtgCmdStartEditDelete.Key = "starteditdelete"
        Me.rtgCmdStartEditDelete.Name = "rtgCmdStartEditDelete"
        Me.rtgCmdStartEditDelete.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        '
        'rtView
        '
        Me.rtView.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgViewData, Me.rtgViewList})
        Me.rtView.Key = "view"
        Me.rtView.Name = "rtView"
        resources.ApplyResources(Me.rtView, "rtView")
        '
        'rtgViewData
        '
        Me.rtgViewData.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdViewDataRefresh})
        Me.rtgViewData.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgViewData
        Me.rtgViewData.Key = "RibbonGroup1"
        resources.ApplyResources(Me.rtgViewData, "rtgViewData")
        Me.rtgViewData.Name = "rtgViewData"
        '
        'rtgCmdViewDataRefresh
        '
        resources.ApplyResources(Me.rtgCmdViewDataRefresh, "rtgCmdViewDataRefresh")
        Me.rtgCmdViewDataRefresh.Key = "viewdatarefresh"
        Me.rtgCmdViewDataRefresh.Name = "rtgCmdViewDataRefresh"
        '
        'rtgViewList
        '
        Me.rtgViewList.CenterItems = True
        Me.rtgViewList.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgChkViewListGroupbox, Me.rtgChkViewListFilterrow, Me.rtgChkViewListAlternateColors, Me.SeparatorCommand1, Me.rtgMenuPreview, Me.rtgCmdViewListFieldChooser, Me.SeparatorCommand2, Me.rtgCmdViewListReset})
        Me.rtgViewList.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgViewList
        Me.rtgViewList.Key = "viewlist"
        resources.ApplyResources(Me.rtgViewList, "rtgViewList")
        Me.rtgViewList.Name = "rtgViewList"
        '
        'rtgChkViewListGroupbox.CheckBox
        '
        Me.rtgChkViewListGroupbox.CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.rtgChkViewListGroupbox.CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.rtgChkViewListGroupbox.CheckBox.Location = CType(resources.GetObject("rtgChkViewListGroupbox.CheckBox.Location"), System.Drawing.Point)
        Me.rtgChkViewListGroupbox.CheckBox.Name = ""
        Me.rtgChkViewListGroupbox.CheckBox.ShowFocusRectangle = False
        Me.rtgChkViewListGroupbox.CheckBox.Size = CType(resources.GetObject("rtgChkViewListGroupbox.CheckBox.Size"), System.Drawing.Size)
        Me.rtgChkViewListGroupbox.CheckBox.TabIndex = CType(resources.GetObject("rtgChkViewListGroupbox.CheckBox.TabIndex"), Integer)
        Me.rtgChkViewListGroupbox.CheckBox.Text = resources.GetString("rtgChkViewListGroupbox.CheckBox.Text")
        Me.rtgChkViewListGroupbox.CheckBox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.rtgChkViewListGroupbox.ControlWidth = 130
        Me.rtgChkViewListGroupbox.Key = "viewlistgroupbox"
        resources.ApplyResources(Me.rtgChkViewListGroupbox, "rtgChkViewListGroupbox")
        Me.rtgChkViewListGroupbox.Name = "rtgChkViewListGroupbox"
        '
        'rtgChkViewListFilterrow.CheckBox
        '
        Me.rtgChkViewListFilterrow.CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.rtgChkViewListFilterrow.CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.rtgChkViewListFilterrow.CheckBox.Location = CType(resources.GetObject("rtgChkViewListFilterrow.CheckBox.Location"), System.Drawing.Point)
        Me.rtgChkViewListFilterrow.CheckBox.Name = ""
        Me.rtgChkViewListFilterrow.CheckBox.ShowFocusRectangle = False
        Me.rtgChkViewListFilterrow.CheckBox.Size = CType(resources.GetObject("rtgChkViewListFilterrow.CheckBox.Size"), System.Drawing.Size)
        Me.rtgChkViewListFilterrow.CheckBox.TabIndex = CType(resources.GetObject("rtgChkViewListFilterrow.CheckBox.TabIndex"), Integer)
        Me.rtgChkViewListFilterrow.CheckBox.Text = resources.GetString("rtgChkViewListFilterrow.CheckBox.Text")
        Me.rtgChkViewListFilterrow.CheckBox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.rtgChkViewListFilterrow.ControlWidth = 130
        Me.rtgChkViewListFilterrow.Key = "viewlistfilterrow"
        resources.ApplyResources(Me.rtgChkViewListFilterrow, "rtgChkViewListFilterrow")
        Me.rtgChkViewListFilterrow.Name = "rtgChkViewListFilterrow"
        '
        'rtgChkViewListAlternateColors.CheckBox
        '
        Me.rtgChkViewListAlternateColors.CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.rtgChkViewListAlternateColors.CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.rtgChkViewListAlternateColors.CheckBox.Location = CType(resources.GetObject("rtgChkViewListAlternateColors.CheckBox.Location"), System.Drawing.Point)
        Me.rtgChkViewListAlternateColors.CheckBox.Name = ""
        Me.rtgChkViewListAlternateColors.CheckBox.ShowFocusRectangle = False
        Me.rtgChkViewListAlternateColors.CheckBox.Size = CType(resources.GetObject("rtgChkViewListAlternateColors.CheckBox.Size"), System.Drawing.Size)
        Me.rtgChkViewListAlternateColors.CheckBox.TabIndex = CType(resources.GetObject("rtgChkViewListAlternateColors.CheckBox.TabIndex"), Integer)
        Me.rtgChkViewListAlternateColors.CheckBox.Text = resources.GetString("rtgChkViewListAlternateColors.CheckBox.Text")
        Me.rtgChkViewListAlternateColors.CheckBox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.rtgChkViewListAlternateColors.ControlWidth = 130
        Me.rtgChkViewListAlternateColors.Key = "viewlistalternatecolors"
        resources.ApplyResources(Me.rtgChkViewListAlternateColors, "rtgChkViewListAlternateColors")
        Me.rtgChkViewListAlternateColors.Name = "rtgChkViewListAlternateColors"
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        resources.ApplyResources(Me.SeparatorCommand1, "SeparatorCommand1")
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        '
        'rtgMenuPreview
        '
        Me.rtgMenuPreview.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdViewListPreviewPane, Me.rtgCmdViewListPreviewAutoPreview})
        resources.ApplyResources(Me.rtgMenuPreview, "rtgMenuPreview")
        Me.rtgMenuPreview.Key = "viewlistpreview"
        Me.rtgMenuPreview.Name = "rtgMenuPreview"
        '
        'rtgCmdViewListPreviewPane
        '
        Me.rtgCmdViewListPreviewPane.Key = "viewpreviewpane"
        Me.rtgCmdViewListPreviewPane.Name = "rtgCmdViewListPreviewPane"
        resources.ApplyResources(Me.rtgCmdViewListPreviewPane, "rtgCmdViewListPreviewPane")
        '
        'rtgCmdViewListPreviewAutoPreview
        '
        Me.rtgCmdViewListPreviewAutoPreview.Key = "viewpreviewautopreview"
        Me.rtgCmdViewListPreviewAutoPreview.Name = "rtgCmdViewListPreviewAutoPreview"
        resources.ApplyResources(Me.rtgCmdViewListPreviewAutoPreview, "rtgCmdViewListPreviewAutoPreview")
        '
        'rtgCmdViewListFieldChooser
        '
        resources.ApplyResources(Me.rtgCmdViewListFieldChooser, "rtgCmdViewListFieldChooser")
        Me.rtgCmdViewListFieldChooser.Key = "viewlistfieldchooser"
        Me.rtgCmdViewListFieldChooser.Name = "rtgCmdViewListFieldChooser"
        '
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        resources.ApplyResources(Me.SeparatorCommand2, "SeparatorCommand2")
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        '
        'rtgCmdViewListReset
        '
        resources.ApplyResources(Me.rtgCmdViewListReset, "rtgCmdViewListReset")
        Me.rtgCmdViewListReset.Key = "viewlistreset"
        Me.rtgCmdViewListReset.Name = "rtgCmdViewListReset"
        '
        'uiMenuList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "uiMenuList"
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmGridHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmGridItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmGridBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents View As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewpreviewpane As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewPreview1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewlistfilterrow As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewlistgroupbox As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ToolNew1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewlistfieldchooser As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewpreviewautopreview As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewlist As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewGroupBox1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewPreviewNote1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewFilter1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewFieldChooser1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmGridHeader As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents ViewPreview2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewPreview3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewGroupBox2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewFilter2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewAutoPreview1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewFieldChooser2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents starteditopen As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmGridItems As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents FileOpenItems2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents starteditdelete As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents EditDelete2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ImagesMenu As System.Windows.Forms.ImageList
    Friend WithEvents cmProperties As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewUpdate1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewdatarefresh As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator12 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewAlternatingRows1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents viewlistalternatecolors As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewAlternatingRows2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmGridBackground As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents ViewUpdate2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator14 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmProperties2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewCurrent2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileExport As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileExport3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileExportXLS1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewUpdate3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator10 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents EditDelete4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator17 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmProperties1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewCurrent3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewCurrent1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents rtView As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rtgViewList As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdViewListFieldChooser As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgChkViewListGroupbox As Janus.Windows.Ribbon.CheckBoxCommand
    Friend WithEvents rtgChkViewListFilterrow As Janus.Windows.Ribbon.CheckBoxCommand
    Friend WithEvents rtgViewData As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdViewDataRefresh As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgChkViewListAlternateColors As Janus.Windows.Ribbon.CheckBoxCommand
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
    Public WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Public WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents viewpreviewpane1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents rtgMenuPreview As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdViewListPreviewPane As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdViewListPreviewAutoPreview As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand2 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents rtgCmdViewListReset As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents follow_set As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents follow_unset As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents follow As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents follow_set1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents follow_unset1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator15 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents flag_set1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents flag_unset1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents flag_set As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents flag_unset As Janus.Windows.UI.CommandBars.UICommand
    Public WithEvents rtgStartEdit As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgCmdStartEditDelete As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgCmdStartEditSelectAll As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgCmdStartEditOpen As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtStart As Janus.Windows.Ribbon.RibbonTab

End Class

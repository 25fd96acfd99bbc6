Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPCalendar
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                Me.TimerTooltip.Stop()
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPCalendar))
        Dim grid_AddOn_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Schedule = New Janus.Windows.Schedule.Schedule()
        Me.Images = New System.Windows.Forms.ImageList(Me.components)
        Me.Calendar = New Janus.Windows.Schedule.Calendar()
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.PanelNav = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.PanelNavCalendar = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.PanelNavGrid = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grid_AddOn = New Quavitix.CERP.LibControls.FolderGridEX()
        Me.TimeReload = New System.Windows.Forms.Timer(Me.components)
        Me.Tip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.TimerTooltip = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelNav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelNav.SuspendLayout()
        CType(Me.PanelNavCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelNavCalendar.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.PanelNavGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelNavGrid.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.grid_AddOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Schedule
        '
        Me.Schedule.AllDayAreaBackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Schedule.AllowDrop = True
        Me.Schedule.AlternatingMonthDaysFormatStyle.BackColor = System.Drawing.SystemColors.Window
        Me.Schedule.BorderStyle = Janus.Windows.Schedule.BorderStyle.None
        resources.ApplyResources(Me.Schedule, "Schedule")
        Me.Schedule.Dates.Add(New Date(2021, 1, 4, 0, 0, 0, 0))
        Me.Schedule.Dates.Add(New Date(2021, 1, 5, 0, 0, 0, 0))
        Me.Schedule.Dates.Add(New Date(2021, 1, 6, 0, 0, 0, 0))
        Me.Schedule.Dates.Add(New Date(2021, 1, 7, 0, 0, 0, 0))
        Me.Schedule.Dates.Add(New Date(2021, 1, 8, 0, 0, 0, 0))
        Me.Schedule.Dates.Add(New Date(2021, 1, 9, 0, 0, 0, 0))
        Me.Schedule.Dates.Add(New Date(2021, 1, 10, 0, 0, 0, 0))
        Me.Schedule.DayNavigationButtons = True
        Me.Schedule.FirstVisibleTime = System.TimeSpan.Parse("07:00:00")
        Me.Schedule.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Schedule.HighlightCurrentTime = Janus.Windows.Schedule.TriState.[True]
        Me.Schedule.ImageList = Me.Images
        Me.Schedule.MultiOwner = True
        Me.Schedule.Name = "Schedule"
        Me.Schedule.NewAppointmentText = "Klicken, um Eintrag hinzuzufügen"
        Me.Schedule.NextAppointmentText = "Nächster Eintrag"
        Me.Schedule.OfficeScrollBarStyle = Janus.Windows.Schedule.OfficeScrollBarStyle.Normal
        Me.Schedule.OwnerDrawnArea = Janus.Windows.Schedule.OwnerDrawnArea.AppointmentArea
        Me.Schedule.PreviousAppointmentText = "Vorheriger Eintrag"
        Me.Schedule.RowHeight = 25
        Me.Schedule.ShowMinutesInTimeNavigator = True
        Me.Schedule.TimeNavigatorFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Schedule.TimeNavigatorFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Schedule.VerticalScrollPosition = 14
        Me.Schedule.View = Janus.Windows.Schedule.ScheduleView.Week
        Me.Schedule.ViewNavigationMode = Janus.Windows.Schedule.TriState.[True]
        Me.Schedule.VisualStyle = Janus.Windows.Schedule.VisualStyle.Office2010
        '
        'Images
        '
        Me.Images.ImageStream = CType(resources.GetObject("Images.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Images.TransparentColor = System.Drawing.Color.Transparent
        Me.Images.Images.SetKeyName(0, "arrow_green1.ico")
        Me.Images.Images.SetKeyName(1, "error_vista.ico")
        Me.Images.Images.SetKeyName(2, "info_vista.ico")
        Me.Images.Images.SetKeyName(3, "warning_vista.ico")
        '
        'Calendar
        '
        resources.ApplyResources(Me.Calendar, "Calendar")
        Me.Calendar.BorderStyle = Janus.Windows.Schedule.BorderStyle.None
        Me.Calendar.FirstMonth = New Date(2021, 1, 1, 0, 0, 0, 0)
        Me.Calendar.HideSelection = Janus.Windows.Schedule.HideSelection.HighlightInactive
        Me.Calendar.Name = "Calendar"
        Me.Calendar.Schedule = Me.Schedule
        Me.Calendar.SelectionStyle = Janus.Windows.Schedule.CalendarSelectionStyle.WorkDaysFirst
        Me.Calendar.VisualStyle = Janus.Windows.Schedule.VisualStyle.Office2010
        '
        'PanelManager
        '
        Me.PanelManager.ContainerControl = Me
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.PanelNav.Id = New System.Guid("3193b5a1-b013-4555-ad70-07fa3c6b4050")
        Me.PanelNav.StaticGroup = True
        Me.PanelNavCalendar.Id = New System.Guid("33ac9940-69cc-4694-8544-3fcd9f996971")
        Me.PanelNav.Panels.Add(Me.PanelNavCalendar)
        Me.PanelNavGrid.Id = New System.Guid("63bd5431-01b5-45bc-9e0b-c81719fb93ea")
        Me.PanelNav.Panels.Add(Me.PanelNavGrid)
        Me.PanelManager.Panels.Add(Me.PanelNav)
        '
        'Design Time Panel Info:
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("3193b5a1-b013-4555-ad70-07fa3c6b4050"), Janus.Windows.UI.Dock.PanelGroupStyle.Tabbed, Janus.Windows.UI.Dock.PanelDockStyle.Left, True, New System.Drawing.Size(224, 735), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("33ac9940-69cc-4694-8544-3fcd9f996971"), New System.Guid("3193b5a1-b013-4555-ad70-07fa3c6b4050"), 337, True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("63bd5431-01b5-45bc-9e0b-c81719fb93ea"), New System.Guid("3193b5a1-b013-4555-ad70-07fa3c6b4050"), 187, True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("3193b5a1-b013-4555-ad70-07fa3c6b4050"), Janus.Windows.UI.Dock.PanelGroupStyle.Tabbed, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("33ac9940-69cc-4694-8544-3fcd9f996971"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("63bd5431-01b5-45bc-9e0b-c81719fb93ea"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelNav
        '
        Me.PanelNav.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        resources.ApplyResources(Me.PanelNav, "PanelNav")
        Me.PanelNav.Name = "PanelNav"
        '
        'PanelNavCalendar
        '
        Me.PanelNavCalendar.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.NotFocused
        Me.PanelNavCalendar.BorderCaption = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelNavCalendar.BorderPanel = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelNavCalendar.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelNavCalendar.InnerContainer = Me.uiPanel0Container
        resources.ApplyResources(Me.PanelNavCalendar, "PanelNavCalendar")
        Me.PanelNavCalendar.Name = "PanelNavCalendar"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.Calendar)
        resources.ApplyResources(Me.uiPanel0Container, "uiPanel0Container")
        Me.uiPanel0Container.Name = "uiPanel0Container"
        '
        'PanelNavGrid
        '
        Me.PanelNavGrid.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.NotFocused
        Me.PanelNavGrid.BorderCaption = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelNavGrid.BorderPanel = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelNavGrid.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        Me.PanelNavGrid.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Normal
        Me.PanelNavGrid.InnerContainer = Me.uiPanel1Container
        resources.ApplyResources(Me.PanelNavGrid, "PanelNavGrid")
        Me.PanelNavGrid.Name = "PanelNavGrid"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.grid_AddOn)
        resources.ApplyResources(Me.uiPanel1Container, "uiPanel1Container")
        Me.uiPanel1Container.Name = "uiPanel1Container"
        '
        'grid_AddOn
        '
        Me.grid_AddOn.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grid_AddOn.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.grid_AddOn, "grid_AddOn")
        Me.grid_AddOn.CanPrint = False
        Me.grid_AddOn.CellToolTip = Janus.Windows.GridEX.CellToolTip.OnFocusedCell
        Me.grid_AddOn.ColumnAutoResize = True
        Me.grid_AddOn.ColumnLockIndicator = ""
        Me.grid_AddOn.ColumnLockState = ""
        Me.grid_AddOn.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grid_AddOn.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(grid_AddOn_DesignTimeLayout, "grid_AddOn_DesignTimeLayout")
        Me.grid_AddOn.DesignTimeLayout = grid_AddOn_DesignTimeLayout
        Me.grid_AddOn.FilterEnterSelectsResult = True
        Me.grid_AddOn.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grid_AddOn.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.grid_AddOn.FirstCursorAsFilter = False
        Me.grid_AddOn.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.HighlightActive
        Me.grid_AddOn.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grid_AddOn.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.grid_AddOn.GridLines = Janus.Windows.GridEX.GridLines.None
        Me.grid_AddOn.GroupByBoxVisible = False
        Me.grid_AddOn.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.grid_AddOn.GroupRowFormatStyle.FontName = "Tahoma"
        Me.grid_AddOn.GroupRowFormatStyle.FontSize = 8.0!
        Me.grid_AddOn.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2007
        Me.grid_AddOn.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grid_AddOn.IndexColumnKey = "id"
        Me.grid_AddOn.Name = "grid_AddOn"
        Me.grid_AddOn.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Normal
        Me.grid_AddOn.RaiseRowDoubleClickOnEnter = True
        Me.grid_AddOn.RaiseRowEnterPressed = True
        Me.grid_AddOn.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Center
        Me.grid_AddOn.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.grid_AddOn.RowFormatStyle.FontName = "Segoe UI"
        Me.grid_AddOn.RowFormatStyle.FontSize = 8.0!
        Me.grid_AddOn.SaveColumnSettings = False
        Me.grid_AddOn.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.grid_AddOn.SelectedFormatStyle.Alpha = 200
        Me.grid_AddOn.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.HighlightOnly
        Me.grid_AddOn.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grid_AddOn.SelectPreviousEnabled = False
        Me.grid_AddOn.SuppressCellChangeEvents = False
        Me.grid_AddOn.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.grid_AddOn.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'TimeReload
        '
        Me.TimeReload.Interval = 250
        '
        'Tip
        '
        Me.Tip.AutoPopDelay = 120000
        Me.Tip.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tip.FooterFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tip.HeaderFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tip.ImageList = Nothing
        '
        'CERPCalendar
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Schedule)
        Me.Controls.Add(Me.PanelNav)
        Me.Name = "CERPCalendar"
        CType(Me.Schedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Calendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelNav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelNav.ResumeLayout(False)
        CType(Me.PanelNavCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelNavCalendar.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.PanelNavGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelNavGrid.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.grid_AddOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Schedule As Janus.Windows.Schedule.Schedule
    Friend WithEvents Images As System.Windows.Forms.ImageList
    Public WithEvents Calendar As Janus.Windows.Schedule.Calendar
    Friend WithEvents PanelNav As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents PanelNavCalendar As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents PanelNavGrid As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents grid_AddOn As Quavitix.CERP.LibControls.FolderGridEX
    Friend WithEvents TimeReload As System.Windows.Forms.Timer
    Friend WithEvents Tip As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents TimerTooltip As System.Windows.Forms.Timer

End Class
End Namespace

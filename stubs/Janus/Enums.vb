' Stand-in for the Janus WinForms controls: the enumerations that the project's files name.
Namespace Janus.Windows.ButtonBar
    Public Enum TriState
        Empty
        [True]
        [False]
    End Enum
    Public Enum VisualStyle
        [Office]
        [Office2000]
    End Enum
End Namespace
Namespace Janus.Windows.CalendarCombo
    Public Enum CalendarDayOfWeek
        [Friday]
        [Monday]
        [Saturday]
        [Sunday]
        [Thursday]
        [Tuesday]
        [Wednesday]
    End Enum
    Public Enum DateFormat ' the values of the picker's Format
        [Custom] = DateTimePickerFormat.Custom
        [Long] = DateTimePickerFormat.Long
        [Short] = DateTimePickerFormat.Short
    End Enum
    Public Enum EditStyle
        [DropDownList]
        [Free]
    End Enum
    Public Enum VisualStyle
        [Office2003]
        [Office]
        [Office2007]
        [Office2010]
        [VS]
        [Office2016]
        [VS2005]
    End Enum
End Namespace
Namespace Janus.Windows.Common
    Public Enum ToolTipStyle
        [Office]
        [Office2007]
    End Enum
End Namespace
Namespace Janus.Windows.EditControls
    Public Enum ButtonStyle
        [Borderless]
        [Button]
        [DropDown]
        [DropdownButton]
        [Ellipsis]
        [Text]
    End Enum
    Public Enum ComboStyle
        [Combo]
        [DropDownList]
    End Enum
    Public Enum FrameStyle
        [Etched]
        [Flat]
        [None]
    End Enum
    Public Enum ImageHorizontalAlignment
        [Far]
    End Enum
    Public Enum ImageVerticalAlignment
        [Far]
        [Top]
    End Enum
    Public Enum TextAlignment
        [Near]
        [Center]
        [Far]
    End Enum
End Namespace
Namespace Janus.Windows.GridEX
    Public Enum AlphaMode
        [Alpha]
        [AlphaBlend]
        [Background]
        [ColumnSort]
        [Composite]
        [Custom]
        [FadeIn]
        [Global]
        [Gradient]
        [HighlightOnly]
        [Integral]
        [NoWhiteColor]
        [NonTransparent]
        [PerCell]
        [Transparent]
        [UseAlpha]
        [UseAlphaLevel]
        [UseBackColorAlpha]
        [Value]
        [VisualStyle]
    End Enum
    Public Enum BackgroundImageDrawMode
        [Automatic]
        [Center]
        [CenterImage]
        [CenterTileDraw]
        [Composed]
        [Cover]
        [DrawImage]
        [Fit]
        [None]
        [Scale]
        [SizeToFit]
        [Stretch]
        [StretchPixel]
        [Stretched]
        [Tile]
        [UseDefault]
    End Enum
    Public Enum BorderStyle
        [Etched]
        [FixedDouble]
        [FixedSingle]
        [Flat]
        [NoBorder]
        [None]
        [Sunken]
        [SunkenLight]
        [SunkenLight3D]
    End Enum
    Public Enum BoundMode
        [Bound]
        [Unbound]
    End Enum
    Public Enum ButtonAppearance
        [Flat]
        [Office]
        [Regular]
        [Scrollbar]
        [Standard]
        [WhiteVista]
        [XP]
        [Office2007]
    End Enum
    Public Enum ButtonStyle
        [NoButton]
        [Ellipsis]
    End Enum
    Public Enum CellButtonDisplayMode
        [OnMouseOverAndSelect]
        [WhenEditing]
    End Enum
    Public Enum CellLayoutMode
        [UseColumnSets]
        [UseColumns]
    End Enum
    Public Enum CellSelectionMode
        [CellWithColumnSelect]
        [EntireRow]
        [SingleCell]
    End Enum
    Public Enum CellToolTip
        [Office2010]
        [AllCells]
        [AlwaysOn]
        [CellError]
        [Column]
        [ColumnType]
        [ColumnValue]
        [Default]
        [Disabled]
        [DisplayCellContent]
        [Enable]
        [Enabled]
        [ExpandedText]
        [FilterRowValue]
        [InheritBehavior]
        [MergedCells]
        [MouseOver]
        [NoToolTip]
        [None]
        [Office]
        [OnFocusedCell]
        [Row]
        [RowHeaderPosition]
        [Show]
        [ShowAlways]
        [ShowForTruncatedCellsOnly]
        [ShowIfCellTextIsNotFullyVisible]
        [TruncatedText]
        [Value]
        [Visible]
        [VisibleTruncated]
    End Enum
    Public Enum ColumnBoundMode
        [Bound]
        [AutoDetect]
        [Unbound]
    End Enum
    Public Enum ColumnCompareTarget
        [ImageIndex]
        [Link]
        [Text]
    End Enum
    Public Enum ColumnOwnerDrawnMode
        [All]
        [Custom]
        [GridArea]
    End Enum
    Public Enum ColumnType
        [Text]
        [Button]
        [CheckBox]
        [Image]
        [ImageAndText]
    End Enum
    Public Enum ComboStyle
        [Combo]
        [DropDownList]
    End Enum
    Public Enum ConditionOperator
        [Equal]
        [BeginsWith]
        [Between]
        [Contains]
        [EndsWith]
        [GreaterThan]
        [GreaterThanOrEqualTo]
        [IsEmpty]
        [LessThan]
        [LessThanOrEqualTo]
        [Like]
        [NotContains]
        [NotEqual]
        [NotIsEmpty]
    End Enum
    Public Enum EditMode
        [EditOff]
        [EditOn]
        [InEdit]
        [NotInEdit]
    End Enum
    Public Enum EditType
        [TextBox]
        [Combo]
        [DropDownList]
        [NoEdit]
    End Enum
    Public Enum EnterKeyBehavior
        [ColumnActionRowOk]
        [MoveToNewCellOrBeginEdit]
        [NextCell]
        [SelectAll]
    End Enum
    Public Enum ExportMode
        [AllRows]
    End Enum
    Public Enum FilterConditionOperator
        [Contains]
    End Enum
    Public Enum FilterEditType
        [Default]
        [Combo]
        [DropDown]
        [DropDownList]
        [TextBox]
    End Enum
    Public Enum FilterMode
        [None]
        [Automatic]
        [Manual]
    End Enum
    Public Enum FilterRowButtonStyle
        [None]
    End Enum
    Public Enum FilterRowUpdateMode
        [Manual]
        [OnTextChanged]
        [WhenTextChanges]
        [WhenValueChanges]
    End Enum
    Public Enum FocusCellDisplayMode
        [AllCells]
        [AllCellsFullRow]
        [Always]
        [AlwaysVisible]
        [Automatic]
        [Cell]
        [CurrentColumn]
        [Default]
        [Dotted]
        [Highlight]
        [HighlightActive]
        [Row]
        [Select]
        [UseControlFocusAppearance]
        [UseExplorerBarColors]
        [UseFormatStyle]
        [UseInactiveModeFormatStyle]
        [UseSelectedFormatStyle]
        [UsingColors]
    End Enum
    Public Enum FocusStyle
        [ItemReadOnly]
        [None]
        [Solid]
    End Enum
    Public Enum FormatMode
        [UserDefined]
    End Enum
    Public Enum GridArea
        [Background] = 0
        [Body] = 20
        [Cell] = 9
        [ColumnHeader] = 2
        [ColumnHeaders] = 2
        [ColumnHeadersFilter] = 21
        [ColumnHeadersTotal] = 22
        [Empty] = 0
        [GroupByBox] = 23
        [GroupHeaders] = 24
        [GroupSpace] = 25
        [GroupTotals] = 26
        [Records] = 9
        [Table] = 0
        [TotalRow] = 27
    End Enum
    Public Enum GridEXBuiltInText
        [AddNewFilter]
        [EmptyGridInfo]
        [EmptyGridText]
        [EmptyText]
        [FilterBarClickHereText]
        [FilterBarMessage]
        [GroupTextLastMonth]
        [GroupTextLastThreeWeeks]
        [GroupTextLastTwoWeeks]
        [GroupTextLastWeek]
        [GroupTextNoDate]
        [GroupTextOlder]
        [GroupTextThisMonth]
        [GroupTextToday]
        [GroupTextTomorrow]
        [GroupTextYesterday]
        [ListNoItems]
        [LoadingDataText]
        [NoData]
        [NoDataMessage]
        [NoDataToList]
        [NoItemsFoundMessage]
        [NoItemsToDisplay]
        [NoRecords]
    End Enum
    Public Enum GridEXOwnerDrawnArea
        [GroupSpace]
    End Enum
    Public Enum GridLineStyle
        [Solid]
    End Enum
    Public Enum GridLines
        [Both]
        [Default]
        [Horizontal]
        [None]
        [RowOutline]
        [Vertical]
    End Enum
    Public Enum FitColumnsMode
        [NoFit]
        [SizingColumns]
    End Enum
    Public Enum GroupInterval
        [Date]
        [Day]
        [Text]
    End Enum
    Public Enum GroupRowVisualStyle
        [Office11]
        [Classic]
        [Default]
        [NativeEx]
        [Office]
        [Office2007]
        [Outlook]
        [Outlook2003]
        [OutlookGroup]
        [OutlookGroupBar]
        [UseControlStyle]
        [UseFormatStyle]
        [UseFormatStyles]
        [UseGridColors]
        [UseGroupRowFormatStyle]
        [WindowsVista]
        [Office2003]
        [NativeEx45]
        [Outlook2003NoBorders]
    End Enum
    Public Enum HideSelection
        [ExceptFocus]
        [Hide]
        [HideSelection]
        [HideUnfocused]
        [Highlight]
        [HighlightInactive]
        [HighlightOnFocus]
        [InactiveWithoutFocus]
        [WhenFocusLost]
    End Enum
    Public Enum HierarchicalMode
        [None]
        [SelfReference]
        [SelfReferencing]
        [SingleExpanding]
        [SingleTable]
        [Standard]
    End Enum
    Public Enum ImageVerticalAlignment
        [Top]
    End Enum
    Public Enum ImageHorizontalAlignment
        [Center]
        [Near]
    End Enum
    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum
    Public Enum LogicalOperator
        [And]
        [Or]
    End Enum
    Public Enum NewRowPosition
        [BottomRow]
    End Enum
    Public Enum NumericEditFormatMask
        [General]
        [Currency]
        [Percent]
    End Enum
    Public Enum OfficeColorScheme
        [Blue]
    End Enum
    Public Enum OfficeScrollBarStyle
        [Asynchronous]
        [Custom]
        [Double]
        [Etched]
        [Flat]
        [Larger]
        [Metallic]
        [Normal]
        [Office]
        [Office2003]
        [Professional]
        [Regular]
        [Resizable]
        [Rounded]
        [RoundedThin]
        [Silver]
        [Standard]
        [Themed]
        [ThumbIndicator]
        [UseCurrentAndColorization]
        [VB]
        [VisibleHover]
        [VisualStudio]
        [WhiteSystem]
        [Wide]
        [WideArrowsColoredThumb]
        [Office2007]
        [Office12]
        [VB6]
        [VisualStudio2012]
    End Enum
    Public Enum RowCheckState
        [Unchecked]
        [Checked]
        [Indeterminate]
    End Enum
    Public Enum RowType
        [Record]
        [FilterRow]
        [GroupHeader]
        [GroupRow]
        [TotalRow]
    End Enum
    Public Enum ScrollBars
        [Automatic]
        [Auto]
        [Both]
        [Horizontal]
        [None]
        [Vertical]
    End Enum
    Public Enum SelectableCells
        [RowSelect]
    End Enum
    Public Enum SelectionMode
        [SingleSelection]
        [MultipleItems]
        [MultipleSelection]
        [None]
        [One]
        [SingleRow]
    End Enum
    Public Enum SortIndicator
        [None]
        [Ascending]
        [Descending]
    End Enum
    Public Enum SortOrder
        [Ascending]
        [Descending]
    End Enum
    Public Enum TabKeyBehavior
        [ColumnNavigation]
        [ControlFirst]
        [ControlLoop]
        [ControlNavigation]
        [NextCell]
        [NextControl]
    End Enum
    Public Enum TextAlignment
        [Near]
        [Center]
        [Far]
    End Enum
    Public Enum TriState
        Empty
        [True]
        [False]
    End Enum
    Public Enum Trimming
        [EllipsisCharacter]
    End Enum
    Public Enum UpDownStyle
        [FutureUpGlobal]
    End Enum
    Public Enum View
        [CardView]
        [TableView]
    End Enum
    Public Enum VisualStyle
        [VS2012]
        [Office]
        [Office2003]
        [Office2007]
        [Office2010]
        [VS]
        [Office2016Colorful]
    End Enum
End Namespace
Namespace Janus.Windows.GridEX.EditControls
    Public Enum EditButtonStyle
        [NoButton]
        [DropDown]
        [Ellipsis]
        [None]
    End Enum
End Namespace
Namespace Janus.Windows.Ribbon
    Public Enum BoxStyle
        [Group]
    End Enum
    Public Enum CommandMergeType
        [Add]
        [MergeReplace]
    End Enum
    Public Enum CommandSizeStyle
        [Default]
        [ImageAndTextAboveArrow]
        [Large]
        [Medium]
        [Small]
        [SmallImageAndTextOrLargeImage]
    End Enum
    Public Enum CommandStyle
        [Default]
        [Text]
    End Enum
    Public Enum ControlBoxMode
        [CloseOnly]
        [Default]
        [MinimizeCloseButtons]
        [None]
        [WindowsMenu]
    End Enum
    Public Enum DropDownButtonStyle
        [MenuPopup]
        [SplitDropDown]
    End Enum
    Public Enum OfficeColorScheme
        [Black]
        [Blue]
        [Custom]
        [Default]
        [Silver]
    End Enum
    Public Enum OfficeScrollBarStyle
        [Classic]
        [Flat]
        [Office]
        [Office2016Style]
        [ScrollBar]
        [ScrollBar12]
    End Enum
    Public Enum PanelBehavior
        [Width]
    End Enum
    Public Enum VisualStyle
        [Office]
        [Office2007]
        [Office2010]
        [Office2016]
        [Office2003]
    End Enum
End Namespace
Namespace Janus.Windows.Schedule
    Public Enum BorderStyle
        [Flat]
        [None]
    End Enum
    Public Enum CalendarHitTest
        [None]
        [CalendarArea]
    End Enum
    Public Enum CalendarSelectionStyle
        [SingleDay]
        [WorkDaysFirst]
    End Enum
    Public Enum HideSelection
        [HighlightInactive]
    End Enum
    Public Enum HitTest
        [None]
        [Appointment]
    End Enum
    Public Enum OfficeScrollBarStyle
        [Luna]
        [Normal]
    End Enum
    Public Enum OwnerDrawnArea
        [None]
        [AppointmentArea]
        [Appointments]
    End Enum
    Public Enum ScheduleDayOfWeek
        [Monday]
    End Enum
    Public Enum ScheduleView
        [Day]
        [Week]
    End Enum
    Public Enum TimeFormat
        [TwentyFourHours]
    End Enum
    Public Enum TriState
        Empty
        [True]
        [False]
    End Enum
    Public Enum VisualStyle
        [Office]
        [Office2007]
        [Office2010]
        [Windows]
        [Windows7]
    End Enum
End Namespace
Namespace Janus.Windows.TimeLine
    Public Enum ItemLayoutMode
        [NormalMode]
    End Enum
    Public Enum TimeLineInterval
        [Milliseconds]
        [Seconds]
        [Ticks]
    End Enum
End Namespace
Namespace Janus.Windows.UI
    Public Enum BackgroundGradientMode
        [Backward]
        [BackwardDiagonal]
        [Diagonal]
        [ForwardDiagonal]
        [Horizontal]
        [None]
        [Upwards]
        [Vertical]
    End Enum
    Public Enum BorderStyle
        [None]
    End Enum
    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum
    Public Enum OfficeColorScheme
        [Black]
        [Blue]
        [Custom]
        [DarkGray]
        [Default]
        [Gray]
        [Silver]
    End Enum
    Public Enum TriState
        Empty
        [True]
        [False]
    End Enum
    Public Enum VisualStyle
        [VS2015Light]
        [Office]
        [Office2003]
        [Office2007]
        [Office2010]
        [OfficeColorful]
        [OfficeXP]
        [Standard]
        [VS]
        [VS2003]
        [VS2005]
        [VS2010]
        [OfficeColorful2k7]
    End Enum
End Namespace
Namespace Janus.Windows.UI.CommandBars
    Public Enum CommandBarType
        [Toolbar]
        [MenuBar]
    End Enum
    Public Enum CommandMergeType
        [MergeInsert]
        [MergeMenuItems]
        [MergeReplace]
    End Enum
    Public Enum CommandStyle
        [Default]
        [Check]
        [Image]
        [ImageOnly]
        [Text]
        [TextImage]
    End Enum
    Public Enum CommandType
        [Command]
        [Action]
        [ControlContainer]
        [Default]
        [Label]
        [Menu]
        [MenuItem]
        [Separator]
        [TextBox]
        [TextBoxCommand]
    End Enum
    Public Enum DropDownButtonStyle
        [DropDownButton]
        [Separate]
    End Enum
End Namespace
Namespace Janus.Windows.UI.Dock
    Public Enum ActiveCaptionMode
        [ActiveAndSelectedTab]
        [Always]
        [NotFocused]
        [Office]
        [Office2007]
    End Enum
    Public Enum DockingStyleMode
        [Default]
        [TabbedMdi]
    End Enum
    Public Enum PanelCaptionStyle
        [Default]
        [Large]
        [Normal]
        [Office]
        [Office2007]
    End Enum
    Public Enum PanelColors
        [ActiveCaption]
        [BackColor]
        [BackColor3]
        [Background]
        [Border]
        [CommandBarItemBorder]
        [ContainerBackground]
        [Current]
        [Default]
        [EffectFrameGradientEnd]
        [EffectFrameGradientStart]
        [Form]
        [HighlightSecondary]
        [LightControl]
        [NewHeader]
        [PanelBackground]
        [PanelBorder]
        [TasksPaneItemBorder]
        [VisualStudio]
        [VisualStudio2003Controlbackcolor]
    End Enum
    Public Enum PanelDockStyle
        ' the designers give some docks as numbers: 1 the title and ribbon (top), 3 a side panel (right), 4 the content (fill)
        [Left] = 0
        [Top] = 1
        [Bottom] = 2
        [Right] = 3
        [Fill] = 4
    End Enum
    Public Enum PanelGroupStyle
        [Default]
        [OutlookGroup]
        [Tab]
        [Tabbed]
    End Enum
    Public Enum PanelImageAlignment
        [Far]
    End Enum
    Public Enum PanelInnerAreaStyle
        [Background]
        [Button]
        [ControlContainer]
        [ControlContainerWithImage]
        [ControlGroupBox]
        [CustomPaint]
        [GroupBox]
        [UseControlBackColor]
        [UseFormatStyle]
    End Enum
    Public Enum PanelVisualStyle
        [Office]
        [Office2003]
        [Office2007]
        [Office2010]
        [Office2016]
        [Standard]
        [VS]
        [VS2005]
    End Enum
    Public Enum TabDisplayMode
        [ImageAndText]
    End Enum
    Public Enum TabScrollButtons
        [Never]
    End Enum
End Namespace
Namespace Janus.Windows.UI.Tab
    Public Enum PageBorder
        [Bottom]
        [Flat]
        [Format]
        [None]
        [Raised]
        [Single]
        [Symmetric]
        [ThemedBorder]
        [Thick]
    End Enum
    Public Enum TabStripAlignment
        [Right]
    End Enum
    Public Enum TabVisualStyle
        [FlatBorderless]
        [Office]
        [Office2003]
        [Office2007]
        [OfficeXP]
        [OneNote]
        [OneNote2003]
        [VS]
        [VS2005]
        [VisualStudio]
        [Office2010]
        [VisualStudio2005]
    End Enum
End Namespace

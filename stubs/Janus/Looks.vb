' Stand-in for the Janus WinForms controls: properties that only set looks (kept, not drawn).
Namespace Janus.Windows.CalendarCombo
    Partial Public Class CalendarCombo
        Public Property NullButtonText As String
    End Class
    Partial Public Class DropDownCalendarSettings
        Public Property VisualStyle As Janus.Windows.CalendarCombo.VisualStyle
        Public Property HeaderFormat As String
    End Class
End Namespace
Namespace Janus.Windows.Common
    Partial Public Class JanusSuperTip
        Public Property BodyWidth As Integer
        Public Property Font As Font
        Public Property FooterFont As Font
        Public Property HeaderFont As Font
    End Class
    Partial Public Class SuperTipSettings
        Public Property ImageListProvider As Janus.Windows.Common.IImageListProvider
        Public Property ToolTipStyle As Janus.Windows.Common.ToolTipStyle
        Public Property WordWrap As Boolean
    End Class
End Namespace
Namespace Janus.Windows.Common.Layouts
    Partial Public Class JanusLayoutReference
        Public Property Instance As Object
    End Class
End Namespace
Namespace Janus.Windows.EditControls
    Partial Public Class UIButton
        Public Property FlatBorderColor As Color
        Public Property HighlightActiveButton As Boolean
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
    End Class
    Partial Public Class UICheckBox
        ''' <summary>
        ''' These values are only stored here, and the check box state is never mapped to them,
        ''' while the Janus check box uses them to bind its checked, unchecked and indeterminate
        ''' states to data values.
        ''' </summary>
        Public Property CheckedValue As Object
        Public Property IndeterminatedValue As Object
        Public Property UncheckedValue As Object
    End Class
    Partial Public Class UIColorPicker
        Public Property AutomaticButtonText As String
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle
        Public Property EmptyColorText As String
        Public Property HighlightActiveButton As Boolean
        Public Property MoreColorsButtonText As String
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class
    Partial Public Class UIComboBox
        Public Property AutoComplete As Boolean
    End Class
    Partial Public Class UIFontPicker
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class
    Partial Public Class UIGroupBox
        Public Property TextOffset As Integer
    End Class
    Partial Public Class UIProgressBar
        Public ReadOnly Property BackgroundFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle
        Public Property FlatBorderColor As Color
        Public ReadOnly Property ProgressFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property UseThemes As Boolean
    End Class
End Namespace
Namespace Janus.Windows.GridEX
    Partial Public Class GridEX
        Public Property CardBorders As Boolean
        Public ReadOnly Property CardCaptionFormatStyle As New Janus.Windows.GridEX.GridEXFormatStyle
        Public Property CenterSingleCard As Boolean
        Public Property EmptyGridInfoAlignment As ContentAlignment
        Public Property ExpandableCards As Boolean
        Public Property OwnerDrawnAreas As Janus.Windows.GridEX.GridEXOwnerDrawnArea
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property ColumnSetHeaders As Janus.Windows.GridEX.InheritableBoolean
        Public Property KeepRowSettings As Boolean
        Public Property UseCompatibleTextRendering As Boolean
    End Class
    Partial Public Class GridEXColumn
        Public Property AutoComplete As Boolean
        Public Property BottomMargin As Integer
        Public Property FormatMode As Janus.Windows.GridEX.FormatMode
        Public Property HideWhenGrouped As Janus.Windows.GridEX.InheritableBoolean
        Public Property LeftMargin As Integer
        Public Property RightMargin As Integer
        Public Property SelectableCells As Janus.Windows.GridEX.SelectableCells
        Public Property TopMargin As Integer
        Public Property Trimming As Janus.Windows.GridEX.Trimming
        Public Property DefaultGroupInterval As Janus.Windows.GridEX.GroupInterval
        Public Property LineAlignment As Janus.Windows.GridEX.TextAlignment
    End Class
    Partial Public Class GridEXColumnSet
        Public Property AllowSize As Boolean
    End Class
    Partial Public Class GridEXTable
        Public Property NewRowPosition As Janus.Windows.GridEX.NewRowPosition
        Public Property ColumnSetHeaders As Janus.Windows.GridEX.InheritableBoolean
        Public Property ColumnSetRowCount As Integer
        Public Property GridLines As Janus.Windows.GridEX.GridLines
        Public Property PreviewRowLeftMargin As Integer
        Public ReadOnly Property PreviewRowFormatStyle As New Janus.Windows.GridEX.GridEXFormatStyle
    End Class
End Namespace
Namespace Janus.Windows.GridEX.EditControls
    Partial Public Class CheckedComboBox
        Public Property ButtonCancelText As String
        Public Property ComboStyle As Janus.Windows.GridEX.ComboStyle
        Public Property SaveSettings As Boolean
        Public Property ValueItemDataMember As String
        Public Property ValuesDataMember As String
    End Class
    Partial Public Class EditBase
        Public Property ButtonEnabled As Boolean
        Public Property OfficeColorScheme As Janus.Windows.GridEX.OfficeColorScheme
        Public Property OfficeCustomColor As Color
    End Class
    Partial Public Class EditBox
        Public Property ButtonFont As Font
        Public Property Font As Font
    End Class
End Namespace
Namespace Janus.Windows.Ribbon
    Partial Public Class ButtonCommand
        Public Property Icon As System.Drawing.Icon
        Public Property Shortcut As System.Windows.Forms.Shortcut
    End Class
    Partial Public Class CommandBase
        Public Property ControlWidth As Integer
        Public Property MergeOrder As Integer
        Public Property SupertipSettingsData As String
    End Class
    Partial Public Class CommandBox
        Public Property ItemsSpace As Integer
    End Class
    Partial Public Class ContainerControlCommand
        Public Property ControlWidth As Integer
    End Class
    Partial Public Class DropDownClosingEventArgs
        Public Property Cancel As Boolean
    End Class
    Partial Public Class DropDownCommand
        Public Property DropDownStyle As Janus.Windows.Ribbon.DropDownButtonStyle
        Public Property Icon As System.Drawing.Icon
    End Class
    Partial Public Class LabelCommand
        Public ReadOnly Property ForegroundStyle As New Janus.Windows.Ribbon.RibbonFormatStyle
    End Class
    Partial Public Class OfficeFormAdorner
        Public Property EnableGlassEffect As Boolean
    End Class
    Partial Public Class Ribbon
        Public Property MinimizeOnDoubleClick As Boolean
        Public Property OfficeColorScheme As Janus.Windows.Ribbon.OfficeColorScheme
        Public Property OfficeCustomColor As Color
        Public Property ApplicationName As String
        Public Property DocumentName As String
        Public Property FirstTabOffset As Integer
        Public Property ShowCustomizeButton As Boolean
    End Class
    Partial Public Class RibbonGroup
        Public Property AllowAutoSizeItems As Boolean
        Public Property CenterItems As Boolean
        Public Property Icon As System.Drawing.Icon
        Public Property ImageKey As String
    End Class
    Partial Public Class RibbonStatusBar
        Public Property ShowSizeGrip As Boolean
    End Class
    Partial Public Class RibbonTab
        Public ReadOnly Property ForegroundStyle As New Janus.Windows.Ribbon.RibbonFormatStyle
    End Class
    Partial Public Class StatusBarPanel
        Public ReadOnly Property ForegroundStyle As New Janus.Windows.Ribbon.RibbonFormatStyle
        Public Property PanelBehavior As Janus.Windows.Ribbon.PanelBehavior
    End Class
End Namespace
Namespace Janus.Windows.Schedule
    Partial Public Class Schedule
        Public Property DayNavigationButtons As Boolean
        Public Property FirstDayOfWeek As Janus.Windows.Schedule.ScheduleDayOfWeek
        Public Property FromText As String
        Public Property GridLineColor As Color
        Public Property HighlightCurrentTime As Janus.Windows.Schedule.TriState
        Public Property MonthFont As Font
        Public Property MultiOwner As Boolean
        Public Property OfficeScrollBarStyle As Janus.Windows.Schedule.OfficeScrollBarStyle
        Public Property ShowMinutesInTimeNavigator As Boolean
        Public Property TimeFormat As Janus.Windows.Schedule.TimeFormat
        Public Property ToText As String
        Public Property ViewNavigationMode As Janus.Windows.Schedule.TriState
        Public Property WeekFont As Font
    End Class
    Partial Public Class ScheduleAppointment
        Public Property ImageKey1 As String
    End Class
End Namespace
Namespace Janus.Windows.TimeLine
    Partial Public Class TimeLine
        Public Property TooltipFont As Font
    End Class
End Namespace
Namespace Janus.Windows.UI.CommandBars
    Partial Public Class CommandsStateStyles
        Public ReadOnly Property DisabledFormatStyle As New Janus.Windows.UI.FormatStyle
        Public ReadOnly Property SelectedFormatStyle As New Janus.Windows.UI.FormatStyle
    End Class
    Partial Public Class PopupSettings
        Public ReadOnly Property StateStyles As New Janus.Windows.UI.CommandBars.CommandsStateStyles
    End Class
    Partial Public Class UICommand
        Public Property DefaultItem As Janus.Windows.UI.InheritableBoolean
    End Class
    Partial Public Class UICommandBar
        Public Property LockCommandBar As Janus.Windows.UI.InheritableBoolean
    End Class
    Partial Public Class UIContextMenu
        Public ReadOnly Property PopupSettings As New Janus.Windows.UI.CommandBars.PopupSettings
        Public Property UseThemes As Janus.Windows.UI.InheritableBoolean
    End Class
End Namespace
Namespace Janus.Windows.UI.Dock
    Partial Public Class UIPanel
        Public Property AllowPanelDrag As Janus.Windows.UI.InheritableBoolean
        Public Property AllowPanelDrop As Janus.Windows.UI.InheritableBoolean
        Public Property AllowResize As Janus.Windows.UI.InheritableBoolean
        Public Property DockStyle As Janus.Windows.UI.Dock.PanelDockStyle
        Public Property ImageAlignment As Janus.Windows.UI.Dock.PanelImageAlignment
    End Class
    Partial Public Class UIPanelBase
        Public Property Icon As Icon
        Public Property LargeIcon As Icon
        Public Property LargeImage As Image
    End Class
    Partial Public Class UIPanelGroup
        Public Property FloatingLocation As Point
        Public Property TabDisplay As Janus.Windows.UI.Dock.TabDisplayMode
    End Class
    Partial Public Class UIPanelManager
        Public Property DockingStyleMode As Janus.Windows.UI.Dock.DockingStyleMode
        Public Property ImageList As ImageList
        Public Property LargeImageList As ImageList
        Public Property LayoutStream As IO.Stream
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property UseCompatibleTextRendering As Boolean
    End Class
    Partial Public Class TabbedMdiSettings
        Public Property DockingStyleMode As Janus.Windows.UI.Dock.DockingStyleMode
        Public Property ScrollButtons As Janus.Windows.UI.Dock.TabScrollButtons
        Public Property ShowCloseButtonOnSelectedTab As Boolean
        Public Property VisualStyle As Janus.Windows.UI.Dock.PanelVisualStyle
    End Class
    Partial Public Class UIPanelSettings
        Public Property AutoHideButtonVisible As Boolean
        Public Property BorderCaption As Boolean
        Public Property CaptionHeight As Integer
        Public Property CaptionVisible As Boolean
        Public Property CloseButtonVisible As Boolean
        Public Property ActiveCaptionMode As Janus.Windows.UI.Dock.ActiveCaptionMode
    End Class
End Namespace
Namespace Janus.Windows.UI.Tab
    Partial Public Class UITab
        Public Property FirstTabOffset As Integer
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property OfficeCustomColor As Color
        Public Property ShowTabs As Boolean
        Public Property TabStripOffset As Integer
        Public Property UseThemes As Boolean
    End Class
End Namespace

' Stand-in for the Janus WinForms controls: CalendarCombo, Schedule, TimeLine, ButtonBar, GridEX export and drop-down editors.
Imports System.ComponentModel

Namespace Janus.Windows.CalendarCombo

    ''' <summary>Stand-in: the drop-down calendar of a CalendarCombo (its settings are kept).</summary>
    Public Class DropDownCalendarSettings
        Inherits Control
        Public Property FirstDayOfWeek As CalendarDayOfWeek
    End Class

    Public Class ParseEventArgs
        Inherits EventArgs
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public ReadOnly Property Text As String
        Public Property Value As Date
        Public Property IsNullDate As Boolean
        Public Property Handled As Boolean
    End Class

    ''' <summary>Stand-in: a DateTimePicker whose value may be empty (IsNullDate, BindableValue DBNull): an empty box shows
    ''' its check box unticked, ticking it takes the shown date, and the null button (ShowNullButton) empties the box.</summary>
    Public Class CalendarCombo
        Inherits DateTimePicker
        Private ReadOnly m_edit As New TextBox With {.BorderStyle = BorderStyle.None, .Bounds = New Rectangle(3, 3, Width - 24, Height - 6), .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
        ' the null button: Mono's button shows no text at the default size in the picker's height
        Private ReadOnly m_none As New Button With {.Anchor = AnchorStyles.Right Or AnchorStyles.Top, .TabStop = False, .Font = New Font(DefaultFont.FontFamily, 6), .BackColor = SystemColors.Control}
        Public Sub New()
            DateFormat = DateFormat.Short
            AddHandler m_edit.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then ParseText() : OnKeyDown(e)
            AddHandler m_none.Click, Sub() IsNullDate = True
        End Sub
        Public Property VisualStyle As VisualStyle
        Public Property Office2007ColorScheme As Object
        ''' <summary>The picker's Format: Short (24.12.2024), Long, or Custom through CustomFormat.</summary>
        Public Property DateFormat As DateFormat
            Get
                Return CType(MyBase.Format, DateFormat)
            End Get
            Set(value As DateFormat)
                MyBase.Format = CType(value, DateTimePickerFormat)
            End Set
        End Property
        ''' <summary>Free: a text box over the picker's text takes what is typed, read once: on Enter (then handed to OnKeyDown) or when the box is left with text typed since.</summary>
        Public Property EditStyle As EditStyle
            Get
                Return If(m_edit.Parent Is Me, EditStyle.Free, EditStyle.DropDownList)
            End Get
            Set(value As EditStyle)
                If value = EditStyle.Free Then Controls.Add(m_edit) Else Controls.Remove(m_edit)
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            m_edit.Text = MyBase.Text
            ' The null button's text is read only here, when the handle is created, so a
            ' NullButtonText set afterwards is not shown; if it is Nothing, the button shows
            ' "Kein".
            m_none.Text = If(NullButtonText, "Kein")
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            m_edit.Focus()
        End Sub
        Public Property FirstDayOfWeek As CalendarDayOfWeek
        Public Property Nullable As Boolean
        Public Property ShowTodayButton As Boolean
        Public Property ShowNullButton As Boolean
            Get
                Return m_none.Parent Is Me
            End Get
            Set(value As Boolean)
                If value Then m_none.Bounds = New Rectangle(Width - 72, 1, 48, Height - 2) : Controls.Add(m_none) Else Controls.Remove(m_none)
            End Set
        End Property
        Public Property ReadOnlyStyle As Object
        Public Property [ReadOnly] As Boolean
            Get
                Return Not Enabled
            End Get
            Set(value As Boolean)
                Enabled = Not value
            End Set
        End Property
        ''' <summary>The Janus calendar combo has no Format member: callers' Format(value, style) is the VB Format.</summary>
        Protected Shadows Function Format(expression As Object, style As String) As String
            Return Strings.Format(expression, style)
        End Function
        Public ReadOnly Property DropDownCalendar As New DropDownCalendarSettings
        ''' <summary>Reads the typed text when the box is left or on Enter; a handler may set Value or IsNullDate.</summary>
        Protected Overridable Sub OnParse(e As ParseEventArgs)
        End Sub
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            ' only text typed since the last parse: not again the text that the box put there itself
            If m_edit.Text <> MyBase.Text Then ParseText()
            MyBase.OnValidating(e)
        End Sub
        Private Sub ParseText()
            Dim p As New ParseEventArgs(If(m_edit.Parent Is Me, m_edit.Text, Text)) With {.IsNullDate = IsNullDate}
            ' a box that shows only the date keeps the time of Value, as Janus does
            If Date.TryParse(p.Text, p.Value) AndAlso Not (DateFormat = DateFormat.Custom AndAlso CustomFormat Like "*[Hh]*") Then p.Value = p.Value.Date.Add(Value.TimeOfDay)
            OnParse(p)
            If p.IsNullDate Then IsNullDate = True Else If p.Value <> Date.MinValue Then Value = p.Value : IsNullDate = False
            m_edit.Text = MyBase.Text
        End Sub
        ''' <summary>Empty while the check box is shown unticked (the picker raises nothing when it is ticked).</summary>
        Public Property IsNullDate As Boolean
            Get
                Return ShowCheckBox AndAlso Not Checked
            End Get
            Set(value As Boolean)
                If IsNullDate = value Then Return
                ShowCheckBox = ShowCheckBox OrElse value
                Checked = Not value
                OnValueChanged(EventArgs.Empty)
            End Set
        End Property
        Public Property BindableValue As Object
            Get
                Return If(IsNullDate, DBNull.Value, CObj(Value))
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then
                    IsNullDate = True
                Else
                    Value = CDate(v)
                    IsNullDate = False
                End If
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            m_edit.Text = MyBase.Text
            MyBase.OnValueChanged(e)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.GridEX.Export

    ''' <summary>Stand-in: writes the shown rows of a grid to a stream as an Excel workbook (Office Open XML, through NPOI).</summary>
    Public Class GridEXExporter
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property GridEX As Janus.Windows.GridEX.GridEX
        Public Property SheetName As String = "Sheet1"
        Public Property IncludeHeaders As Boolean = True
        ''' <summary>
        ''' IncludeFormatStyle and ExportMode are stored but never read by Export, so this stub
        ''' writes plain cell values with no styles, unlike the Janus exporter, which applies the
        ''' grid's format styles when IncludeFormatStyle is set.
        ''' </summary>
        Public Property IncludeFormatStyle As Boolean
        Public Property ExportMode As Janus.Windows.GridEX.ExportMode
        Public Sub Export(stream As IO.Stream)
            Dim cols = GridEX.RootTable.Columns.Where(Function(c) c.Visible).ToList
            Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook
            Dim sheet = wb.CreateSheet(SheetName)
            If IncludeHeaders Then
                Dim head = sheet.CreateRow(0)
                For i = 0 To cols.Count - 1
                    head.CreateCell(i).SetCellValue(cols(i).Caption)
                Next
            End If
            For Each r In GridEX.GetRows()
                Dim row = sheet.CreateRow(sheet.PhysicalNumberOfRows)
                For i = 0 To cols.Count - 1
                    Dim v = r.Cells(cols(i)).Value
                    If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) AndAlso Not TypeOf v Is String Then
                        row.CreateCell(i).SetCellValue(Convert.ToDouble(v))
                    Else
                        row.CreateCell(i).SetCellValue(r.Cells(cols(i)).Text)
                    End If
                Next
            Next
            wb.Write(stream, True)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.TimeLine

    ''' <summary>Stand-in: prints the items of a time line as a list.</summary>
    Public Class TimeLinePrintDocument
        Inherits Drawing.Printing.PrintDocument
        Public Property TimeLine As TimeLine
        ''' <summary>
        ''' Everything goes on one page, because HasMorePages is never set; items below the bottom
        ''' margin are cut off, and each line is 16 pixels apart whatever the font height.
        ''' </summary>
        Protected Overrides Sub OnPrintPage(e As Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If TimeLine Is Nothing Then Return
            Dim y = e.MarginBounds.Top
            For Each it In TimeLine.Items
                e.Graphics.DrawString(it.StartTime.ToString & " - " & it.EndTime.ToString & "  " & it.Text, TimeLine.Font, Brushes.Black, e.MarginBounds.Left, y)
                y += 16
            Next
        End Sub
    End Class

    Public Class TimeLineItem
        Public Property StartTime As Date
        Public Property EndTime As Date
        Public Property Text As String
        Public Property Tag As Object
    End Class

    Public Class TimeLineTier
        Public Property Interval As TimeLineInterval
    End Class

    ''' <summary>Stand-in: draws each item as a bar on a time axis from FirstDate to the last end time.</summary>
    Public Class TimeLine
        Inherits ScrollableControl
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            BackColor = SystemColors.Window
            AddHandler Items.ListChanged, Sub() Invalidate()
        End Sub
        Public ReadOnly Property Items As New BindingList(Of TimeLineItem)
        Public ReadOnly Property TopTier As New TimeLineTier
        Public ReadOnly Property MiddleTier As New TimeLineTier
        Public ReadOnly Property BottomTier As New TimeLineTier
        Public Property FirstDate As Date
        Public ReadOnly Property DropDownCalendar As New Janus.Windows.CalendarCombo.DropDownCalendarSettings
        Public Property ItemLayoutMode As ItemLayoutMode
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Items.Count = 0 Then Return
            Dim last = Items.Max(Function(i) i.EndTime)
            Dim span = Math.Max((last - FirstDate).Ticks, 1)
            Dim w = ClientSize.Width - 4
            AutoScrollMinSize = New Size(0, Items.Count * 20 + 4)
            Dim y = 2 + AutoScrollPosition.Y
            For Each it In Items
                Dim x1 = 2 + CInt(w * (it.StartTime - FirstDate).Ticks / span)
                Dim x2 = 2 + CInt(w * (it.EndTime - FirstDate).Ticks / span)
                e.Graphics.FillRectangle(SystemBrushes.Highlight, x1, y, Math.Max(x2 - x1, 2), 16)
                e.Graphics.DrawString(it.Text, Font, SystemBrushes.WindowText, x1 + 2, y + 1)
                y += 20
            Next
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.Schedule

    Public Class DateRange
        Public Sub New()
        End Sub
        Public Sub New(start As Date, [end] As Date)
            Me.Start = start : Me.End = [end]
        End Sub
        Public Property Start As Date
        Public Property [End] As Date
    End Class

    ''' <summary>Stand-in: a yearly repetition of its appointment.</summary>
    Public Class RecurrencePattern
        Private m_master As ScheduleAppointment
        Friend Sub New(master As ScheduleAppointment)
            m_master = master
        End Sub
        Public Function GetOccurrences(range As DateRange) As ScheduleAppointment()
            Dim l As New List(Of ScheduleAppointment)
            Dim len = m_master.EndTime - m_master.StartTime
            For y = range.Start.Year To range.End.Year
                Dim s As Date
                Try
                    s = New Date(y, m_master.StartTime.Month, m_master.StartTime.Day) + m_master.StartTime.TimeOfDay
                Catch
                    Continue For
                End Try
                If s.Date >= range.Start.Date AndAlso s.Date <= range.End.Date Then l.Add(New ScheduleAppointment(s, s + len, m_master.Text) With {.MasterAppointment = m_master, .Description = m_master.Description})
            Next
            Return l.ToArray
        End Function
    End Class

    Public Class ScheduleAppointment
        Public Sub New()
            RecurrencePattern = New RecurrencePattern(Me)
        End Sub
        Public Sub New(start As Date, [end] As Date, text As String)
            Me.New()
            StartTime = start : EndTime = [end] : Me.Text = text
        End Sub
        Public Property StartTime As Date
        Public Property EndTime As Date
        Public Property Text As String = ""
        Public Property Description As String = ""
        Public Property Tag As Object
        Public Property Key As String
        Public Property AllDayEvent As Boolean
        Public Property ImageKey As String
        Public Property ImageIndex As Integer = -1
        Public Property FormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property MasterAppointment As ScheduleAppointment
        Public ReadOnly Property RecurrencePattern As RecurrencePattern
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs
        Public Sub New(a As ScheduleAppointment)
            Appointment = a
        End Sub
        Public ReadOnly Property Appointment As ScheduleAppointment
    End Class

    Public Class AppointmentChangeEventArgs
        Inherits AppointmentEventArgs
        Public Sub New(a As ScheduleAppointment)
            MyBase.New(a)
        End Sub
    End Class

    Public Class AppointmentDragEventArgs
        Inherits AppointmentEventArgs
        Public Sub New(a As ScheduleAppointment)
            MyBase.New(a)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Class DrawScheduleAreaEventArgs
        Inherits EventArgs
        Public Sub New(g As Graphics, bounds As Rectangle, area As OwnerDrawnArea, a As ScheduleAppointment)
            Graphics = g : Me.Bounds = bounds : OwnerDrawnArea = area : Appointment = a
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property OwnerDrawnArea As OwnerDrawnArea
        Public ReadOnly Property Appointment As ScheduleAppointment
        Public Property Handled As Boolean
        Public Sub PaintBackground()
            Graphics.FillRectangle(Brushes.LightSteelBlue, Bounds)
            Graphics.DrawRectangle(SystemPens.ControlDarkDark, Bounds)
        End Sub
    End Class

    ''' <summary>Stand-in: shows the appointments of its Dates, one column per day, one row per half hour
    ''' (all-day appointments on top); owner drawing through DrawScheduleArea.</summary>
    Public Class Schedule
        Inherits Control
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Event DatesChanged As EventHandler
        Public Event AppointmentDoubleClick As EventHandler(Of AppointmentEventArgs)
        Public Event AppointmentChanged As EventHandler(Of AppointmentChangeEventArgs)
        Public Event AppointmentDropped As EventHandler(Of AppointmentEventArgs)
        Public Event AppointmentDrag As EventHandler(Of AppointmentDragEventArgs)
        Public Event DrawScheduleArea As EventHandler(Of DrawScheduleAreaEventArgs)
        Private m_view As ScheduleView = ScheduleView.Week
        Private m_bounds As New List(Of KeyValuePair(Of Rectangle, ScheduleAppointment))
        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Window
            AddHandler Dates.ListChanged, Sub()
                                              Invalidate()
                                              RaiseEvent DatesChanged(Me, EventArgs.Empty)
                                          End Sub
            AddHandler Appointments.ListChanged, Sub() Invalidate()
        End Sub
        Public ReadOnly Property Dates As New BindingList(Of Date)
        Public ReadOnly Property Appointments As New BindingList(Of ScheduleAppointment)
        Public ReadOnly Property SelectedAppointments As New List(Of ScheduleAppointment)
        Public Property CurrentAppointment As ScheduleAppointment
        Public Property RowHeight As Integer = 20
        Public Property FirstVisibleTime As TimeSpan = TimeSpan.FromHours(7)
        Public Property VerticalScrollPosition As Integer
        Public Property OwnerDrawnArea As OwnerDrawnArea
        Public Property ShowToolTips As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property BorderStyle As BorderStyle
        Public Property DayFont As Font
        Public Property NextAppointmentText As String
        Public Property PreviousAppointmentText As String
        Public Property NewAppointmentText As String
        Public Property ImageList As ImageList
        Public Property TimeNavigatorFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property AllDayAreaBackgroundStyle As New Janus.Windows.UI.FormatStyle
        Public Property AlternatingMonthDaysFormatStyle As New Janus.Windows.UI.FormatStyle
        ''' <summary>The shown days: Day shows the first date, Week the 7 days from its Monday.</summary>
        Public Property View As ScheduleView
            Get
                Return m_view
            End Get
            Set(value As ScheduleView)
                ' Only Week gives several days; any other view reloads Dates with the single day
                ' of the first date, so this stub shows no month or work-week layout.
                m_view = value
                If Dates.Count > 0 Then SetDates(Dates(0))
            End Set
        End Property
        Public Property [Date] As Date
            Get
                Return If(Dates.Count = 0, Today, Dates(0))
            End Get
            Set(value As Date)
                SetDates(value)
            End Set
        End Property
        Friend Sub SetDates(d As Date)
            Dim first = d.Date
            Dim n = 1
            If m_view = ScheduleView.Week Then first = first.AddDays(-((CInt(first.DayOfWeek) + 6) Mod 7)) : n = 7
            Dates.RaiseListChangedEvents = False
            Dates.Clear()
            For i = 0 To n - 1
                Dates.Add(first.AddDays(i))
            Next
            Dates.RaiseListChangedEvents = True
            Dates.ResetBindings()
        End Sub
        Public Function GetAppointmentAt(x As Integer, y As Integer) As ScheduleAppointment
            For Each kv In m_bounds
                If kv.Key.Contains(x, y) Then Return kv.Value
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' The only results are None and Appointment; the cursor is read at the time of the call,
        ''' not taken from the last mouse event.
        ''' </summary>
        Public ReadOnly Property HitTest As HitTest
            Get
                Dim p = PointToClient(Cursor.Position)
                Return If(GetAppointmentAt(p.X, p.Y) Is Nothing, HitTest.None, HitTest.Appointment)
            End Get
        End Property
        Protected Overridable Sub OnDrawScheduleArea(e As DrawScheduleAreaEventArgs)
            RaiseEvent DrawScheduleArea(Me, e)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim p = PointToClient(Cursor.Position)
            Dim a = GetAppointmentAt(p.X, p.Y)
            If a IsNot Nothing Then RaiseEvent AppointmentDoubleClick(Me, New AppointmentEventArgs(a))
        End Sub
        ''' <summary>
        ''' A click only focuses and repaints here: it neither selects appointments nor sets
        ''' CurrentAppointment, and nothing can be dragged, so AppointmentDrag, AppointmentDropped
        ''' and AppointmentChanged are never raised by this stub.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            m_bounds.Clear()
            Dim days = If(Dates.Count = 0, New List(Of Date) From {Today}, Dates.ToList)
            Const timeW = 44, headH = 20, allDayH = 20
            Dim colW = Math.Max((ClientSize.Width - timeW) \ days.Count, 10)
            Dim g = e.Graphics
            Dim slot = Math.Max(RowHeight, 8)
            Dim top = headH + allDayH
            For r = 0 To (ClientSize.Height - top) \ slot
                Dim t = FirstVisibleTime + TimeSpan.FromMinutes(30 * r)
                g.DrawLine(SystemPens.ControlLight, 0, top + r * slot, ClientSize.Width, top + r * slot)
                If t.Minutes = 0 Then g.DrawString(t.ToString("hh\:mm"), Font, SystemBrushes.GrayText, 2, top + r * slot + 2)
            Next
            For i = 0 To days.Count - 1
                Dim x = timeW + i * colW
                g.DrawLine(SystemPens.ControlDark, x, 0, x, ClientSize.Height)
                g.DrawString(days(i).ToString("ddd dd.MM."), Font, SystemBrushes.ControlText, x + 2, 2)
                For Each a In Appointments
                    If a.StartTime.Date > days(i) OrElse a.EndTime < days(i) OrElse (a.EndTime = days(i) AndAlso a.EndTime > a.StartTime) Then Continue For
                    Dim rc As Rectangle
                    If a.AllDayEvent OrElse a.EndTime - a.StartTime >= TimeSpan.FromDays(1) Then
                        rc = New Rectangle(x + 1, headH, colW - 2, allDayH - 1)
                    Else
                        Dim y1 = top + CInt((a.StartTime.TimeOfDay - FirstVisibleTime).TotalMinutes / 30 * slot)
                        Dim y2 = top + CInt((a.EndTime.TimeOfDay - FirstVisibleTime).TotalMinutes / 30 * slot)
                        rc = New Rectangle(x + 3, y1, colW - 6, Math.Max(y2 - y1, slot))
                    End If
                    m_bounds.Add(New KeyValuePair(Of Rectangle, ScheduleAppointment)(rc, a))
                    g.FillRectangle(If(SelectedAppointments.Contains(a), SystemBrushes.Highlight, Brushes.LightSteelBlue), rc)
                    g.DrawRectangle(SystemPens.ControlDarkDark, rc)
                    Dim ev As New DrawScheduleAreaEventArgs(g, rc, OwnerDrawnArea, a)
                    If OwnerDrawnArea <> 0 Then OnDrawScheduleArea(ev)
                    If Not ev.Handled Then g.DrawString(a.Text, Font, Brushes.Black, rc)
                Next
            Next
        End Sub
    End Class

    ''' <summary>Stand-in: a month calendar; choosing days sets the Dates of its Schedule.</summary>
    Public Class Calendar
        Inherits MonthCalendar
        Implements ISupportInitialize
        Public Event DatesChanged As EventHandler
        Public Event SelectionChanged As EventHandler
        Private m_schedule As Schedule
        Public Sub New()
            MaxSelectionCount = 42
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property VisualStyle As VisualStyle
        Public Property BorderStyle As BorderStyle
        Public Property HideSelection As HideSelection
        Public Property SelectionStyle As CalendarSelectionStyle
        Public Property WeekRule As Globalization.CalendarWeekRule
        Public Property WeekNumbers As Boolean
            Get
                Return ShowWeekNumbers
            End Get
            Set(value As Boolean)
                ShowWeekNumbers = value
            End Set
        End Property
        Public Property HeaderFormat As String
        ''' <summary>
        ''' The getter returns the start of the selection, not the first month shown; the setter
        ''' moves the selection to that date through SetDate.
        ''' </summary>
        Public Property FirstMonth As Date
            Get
                Return SelectionStart
            End Get
            Set(value As Date)
                SetDate(value)
            End Set
        End Property
        Public Property Schedule As Schedule
            Get
                Return m_schedule
            End Get
            Set(value As Schedule)
                m_schedule = value
            End Set
        End Property
        Public Property SelectedDates As Date()
            Get
                Dim l As New List(Of Date)
                Dim d = SelectionStart.Date
                While d <= SelectionEnd.Date
                    l.Add(d) : d = d.AddDays(1)
                End While
                Return l.ToArray
            End Get
            Set(value As Date())
                If value IsNot Nothing AndAlso value.Length > 0 Then SelectionRange = New SelectionRange(value.Min, value.Max)
            End Set
        End Property
        Public ReadOnly Property HitTest As CalendarHitTest
            Get
                Dim p = PointToClient(Cursor.Position)
                Return If(MyBase.HitTest(p).HitArea = HitArea.Date, CalendarHitTest.CalendarArea, CalendarHitTest.None)
            End Get
        End Property
        Protected Overrides Sub OnDateChanged(e As DateRangeEventArgs)
            MyBase.OnDateChanged(e)
            If m_schedule IsNot Nothing Then
                m_schedule.Dates.RaiseListChangedEvents = False
                m_schedule.Dates.Clear()
                For Each d In SelectedDates
                    m_schedule.Dates.Add(d)
                Next
                m_schedule.Dates.RaiseListChangedEvents = True
                m_schedule.Dates.ResetBindings()
            End If
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            RaiseEvent DatesChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.ButtonBar

    Public Class GroupEventArgs
        Inherits EventArgs
        Public Sub New(group As ButtonBarGroup)
            Me.Group = group
        End Sub
        Public ReadOnly Property Group As ButtonBarGroup
    End Class

    Public Class ButtonBarStateStyles
        Public Property FormatStyle As New Janus.Windows.UI.FormatStyle
    End Class

    Public Class ButtonBarGroup
        Friend Button As New Button With {.Dock = DockStyle.Top, .TextImageRelation = TextImageRelation.ImageBeforeText, .TextAlign = ContentAlignment.MiddleLeft, .ImageAlign = ContentAlignment.MiddleLeft}
        Private m_icon As Icon
        Public Property Key As String
        Public Property StateStyles As New ButtonBarStateStyles
        Public Property Text As String
            Get
                Return Button.Text
            End Get
            Set(value As String)
                Button.Text = value
            End Set
        End Property
        Public Property Icon As Icon
            Get
                Return m_icon
            End Get
            Set(value As Icon)
                m_icon = value
                Button.Image = If(value Is Nothing, Nothing, value.ToBitmap)
            End Set
        End Property
    End Class

    Public Class ButtonBarGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of ButtonBarGroup)
        Private m_bar As ButtonBar
        Friend Sub New(bar As ButtonBar)
            m_bar = bar
        End Sub
        Public Sub AddRange(groups As ButtonBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        ''' <summary>
        ''' Only adding is handled: removing a group or clearing the collection leaves its button on
        ''' the bar, still wired to GroupClick, unlike the Janus bar, where a removed group
        ''' disappears.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As ButtonBarGroup)
            MyBase.InsertItem(index, item)
            m_bar.Controls.Add(item.Button)
            AddHandler item.Button.Click, Sub() m_bar.RaiseGroupClick(item)
        End Sub
    End Class

    ''' <summary>Stand-in: a bar of group buttons raising GroupClick.</summary>
    Public Class ButtonBar
        Inherits Panel
        Implements ISupportInitialize
        Public Event GroupClick As EventHandler(Of GroupEventArgs)
        Public Sub New()
            Groups = New ButtonBarGroupCollection(Me)
        End Sub
        Public ReadOnly Property Groups As ButtonBarGroupCollection
        Public Property VisualStyle As VisualStyle
        Public Property ShadowOnHover As Boolean
        Public Property UseCompatibleTextRendering As Boolean
        Friend Sub RaiseGroupClick(g As ButtonBarGroup)
            RaiseEvent GroupClick(Me, New GroupEventArgs(g))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

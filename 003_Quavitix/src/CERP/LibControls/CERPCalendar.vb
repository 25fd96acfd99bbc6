' Wraps a Janus Schedule, a Calendar navigator and an add-on grid in one control that passes their
' user actions on as its own events. Date and selection changes restart the TimeReload timer, so a
' burst of changes produces one RefreshView event, while F5 raises it at once. When Schedule.View
' equals 2, appointments whose text starts with a registered FormatStyle key take that style's
' image and all-day flag, and annual ones get a year count. A second timer polls the mouse to show
' a custom tooltip after a sustained hover, but only while the parent form is the active window.
Imports Janus.Windows.Schedule
Imports Janus.Windows.UI
Imports Janus.Windows.UI.Dock
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Namespace CERP.LibControls
<CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1001:TypesThatOwnDisposableFieldsShouldBeDisposable")> _
Partial Public Class CERPCalendar
    Implements IAppearanceCustom

    ''' <summary>
    ''' Matched against appointment text by a case-insensitive prefix in Schedule_DatesChanged;
    ''' ImageKey goes to ImageKey1, IsAllDay forces AllDayEvent and IsAnnually adds a year count to
    ''' each occurrence.
    ''' </summary>
    Public Structure FormatStyle
        Dim Key As String
        Dim ImageKey As String
        Dim IsAllDay As Boolean
        Dim IsAnnually As Boolean
    End Structure

    ''' <summary>
    ''' AppointmentDoubleClick is also raised with Nothing when the user double-clicks an empty
    ''' schedule area, so handlers must accept a missing argument.
    ''' </summary>
    Public Event AppointmentDoubleClick(e As AppointmentEventArgs)
    Public Event AddonDoubleClick(gr As Janus.Windows.GridEX.GridEXRow)
    Public Event RefreshView()
    Public Event AppointmentMouseUp(sender As Object, e As MouseEventArgs)
    Public Event AppointmentChanged(sender As Object, e As AppointmentChangeEventArgs)
    Public Event AppointmentDrag(sender As Object, e As AppointmentDragEventArgs)
    ''' <summary>
    ''' Receives a new list copied from the selection; the control itself removes nothing.
    ''' </summary>
    Public Event AppointmentDelete(sender As Object, l As List(Of Janus.Windows.Schedule.ScheduleAppointment))

    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Compared with the parent form's handle so that tooltips appear and stay only while that
    ''' form's window is active.
    ''' </summary>
    Private Declare Function GetActiveWindow Lib "user32" () As IntPtr

    ''' <summary>
    ''' Filled by callers through FormatStyles, which hands out this same list rather than a copy.
    ''' </summary>
    Private m_FormatStyles As New List(Of FormatStyle)
    ''' <summary>
    ''' Reapplied to Schedule after Calendar changes, and reread from Schedule.View whenever
    ''' visibility changes.
    ''' </summary>
    Private m_ScheduleView As ScheduleView
    Private m_ReloadPending As Boolean
    ''' <summary>
    ''' Remembers that EnableToolTips was set to False, so OnLoad does not start the polling timer
    ''' again.
    ''' </summary>
    Private m_ToolTipsOff As Boolean

    <CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2214:DoNotCallOverridableMethodsInConstructors")> _
    Public Property SuppressTooltip() As Boolean = False

    Public Property EnableToolTips As Boolean
        Get
            Return Me.TimerTooltip.Enabled
        End Get
        Set(value As Boolean)
            m_ToolTipsOff = Not value
            ' Both statements after Else belong to the Else branch, so disabling also hides a
            ' tooltip that is showing.
            If value = True Then Me.TimerTooltip.Start() Else Me.TimerTooltip.Stop() : Me.Tip.HideActiveToolTip()
        End Set
    End Property

    ReadOnly Property FormatStyles As List(Of FormatStyle)
        Get
            Return m_FormatStyles
        End Get
    End Property

    ReadOnly Property GridAddOn() As FolderGridEX
        Get
            Return grid_AddOn
        End Get
    End Property

    Property View As ScheduleView
        Set(value As ScheduleView)
            m_ScheduleView = value
            Schedule.View = m_ScheduleView
        End Set
        Get
            Return m_ScheduleView
        End Get
    End Property

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The hover polling starts only once the control is loaded, unless tooltips were disabled.
        If Not m_ToolTipsOff Then Me.TimerTooltip.Start()
    End Sub

    Private Sub CERPCalendar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The Schedule's built-in tooltips stay off because TimerTooltip_Tick shows its own
        ' through Tip.
        Me.Schedule.ShowToolTips = False
        m_ScheduleView = Me.Schedule.View
    End Sub

    Private Sub Schedule_AppointmentDoubleClick(sender As Object, e As AppointmentEventArgs) Handles Schedule.AppointmentDoubleClick
        RaiseEvent AppointmentDoubleClick(e)

    End Sub

    ''' <summary>
    ''' Debounces refreshes: three calendar clicks within one timer interval each restart the timer,
    ''' so RefreshView fires once, an interval after the last click. A forced call stops any pending
    ''' countdown so that no second refresh follows.
    ''' </summary>
    Private Sub UpdateData(Optional force As Boolean = False)
        If force Then
            Me.TimeReload.Stop()
            RaiseEvent RefreshView()
        Else
            ' Stopping and starting again resets the countdown to a full interval.
            If Me.TimeReload.Enabled Then
                Me.TimeReload.Stop()
                Me.TimeReload.Start()
            Else
                Me.TimeReload.Start()
            End If
        End If
    End Sub

    Private Sub UpdateTimer_Tick(sender As Object, e As EventArgs) Handles TimeReload.Tick
        ' Stopping first makes each Start yield exactly one Tick.
        Me.TimeReload.Stop()
        RaiseEvent RefreshView()
    End Sub

    Private Sub Schedule_DatesChanged(sender As Object, e As EventArgs) Handles Schedule.DatesChanged
        UpdateData()

        ' The range spans the first to the last entry of Schedule.Dates, which must not be empty
        ' here.
        If Schedule.View = 2 Then
            Dim r_start As DateTime = Schedule.Dates(0)
            Dim r_end As DateTime = Schedule.Dates(Schedule.Dates.Count - 1)


            For Each a As ScheduleAppointment In Schedule.Appointments
                For Each fm As FormatStyle In m_FormatStyles
                    ' Every matching style is applied in list order, so a later match overwrites
                    ' the ImageKey set by an earlier one.
                    If a.Text.ToLower.StartsWith(fm.Key.ToLower) Then
                        a.ImageKey1 = fm.ImageKey

                        If fm.IsAllDay Then a.AllDayEvent = True
                        If fm.IsAnnually Then
                            Dim r As New DateRange
                            r.Start = r_start
                            r.End = r_end
                            ' Appointments without a recurrence pattern yield an empty array and
                            ' get no year suffix.
                            Dim apps As ScheduleAppointment() = If(a.RecurrencePattern Is Nothing, New ScheduleAppointment() {}, a.RecurrencePattern.GetOccurrences(r))
                            For Each app As ScheduleAppointment In apps
                                Dim d1 As DateTime = app.MasterAppointment.StartTime
                                Dim d2 As DateTime = app.StartTime
                                ' Built from the master's text rather than the occurrence's, so
                                ' repeated date changes do not stack suffixes; a master starting
                                ' in year Y with an occurrence in year Y+34 reads as "text (34)".
                                app.Text = app.MasterAppointment.Text & " (" & (d2.Year - d1.Year) & ")"
                                app.AllDayEvent = True
                            Next
                            a.AllDayEvent = True
                        End If
                    End If
                Next
            Next
        End If

    End Sub

    ' REFRESH VIEW
    Private Sub Calendar_DatesChanged(sender As Object, e As EventArgs) Handles Calendar.DatesChanged
        UpdateData()
        ' Reapplies the cached view after the navigator changes the dates, so the layout the user
        ' chose is kept.
        Me.Schedule.View = m_ScheduleView

    End Sub

    ' REFRESH VIEW
    Private Sub Calendar_SelectionChanged(sender As Object, e As EventArgs) Handles Calendar.SelectionChanged
        UpdateData()
        Me.Schedule.View = m_ScheduleView

    End Sub

    Private Sub Schedule_KeyDown(sender As Object, e As KeyEventArgs) Handles Schedule.KeyDown
        If e.KeyCode = Keys.F5 Then UpdateData(True)

        ' Delete collects the current selection and leaves removal to the AppointmentDelete
        ' handler.
        If e.KeyCode = Keys.Delete Then
            If Schedule.SelectedAppointments.Count > 0 Then
                Dim a As New List(Of ScheduleAppointment)
                For Each d As ScheduleAppointment In Schedule.SelectedAppointments
                    a.Add(d)
                Next
                RaiseEvent AppointmentDelete(Me, a)
            End If
        End If
    End Sub

    Private Sub Calendar_KeyDown(sender As Object, e As KeyEventArgs) Handles Calendar.KeyDown
        If e.KeyCode = Keys.F5 Then UpdateData(True) : Exit Sub
    End Sub

    Private Sub grid_AddOn_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F5 Then UpdateData(True) : Exit Sub
    End Sub

    Private Sub Schedule_AppointmentChanged(sender As Object, e As AppointmentChangeEventArgs) Handles Schedule.AppointmentChanged
        RaiseEvent AppointmentChanged(sender, e)
    End Sub

    Private Sub Schedule_MouseUp(sender As Object, e As MouseEventArgs) Handles Schedule.MouseUp
        RaiseEvent AppointmentMouseUp(sender, e)
    End Sub

    Private Sub grid_AddOn_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles grid_AddOn.RowDoubleClick
        ' Group and header rows are ignored; the handler gets the grid's current row.
        If e.Row.RowType = RowType.Record Then

            RaiseEvent AddonDoubleClick(grid_AddOn.GetRow)
        End If
    End Sub

    Private Sub Schedule_DrawScheduleArea(sender As Object, e As DrawScheduleAreaEventArgs) Handles Schedule.DrawScheduleArea
        If e.OwnerDrawnArea = OwnerDrawnArea.AppointmentArea Then

            e.PaintBackground()
            e.Bounds.Inflate(3, 3)
            Dim Size As New SizeF(0, 0)
            Using fnt As New Font("Segoe UI", 8.0F, FontStyle.Bold)
                Size = e.Graphics.MeasureString(e.Appointment.Text, fnt, e.Bounds.Width)
                ' Caps the title height so that the description area below never starts outside
                ' the cell.
                If Size.Height > e.Bounds.Height - 3 Then Size.Height = e.Bounds.Height - 3
                Dim tRect As New Rectangle(e.Bounds.Left + 3, e.Bounds.Top + 5, e.Bounds.Width - 9, e.Bounds.Height - 8)
                Dim sf As New StringFormat
                sf.Trimming = StringTrimming.EllipsisCharacter
                e.Graphics.DrawString(e.Appointment.Text, fnt, Brushes.Black, tRect, sf)
            End Using


            Using fnt As New Font("Segoe UI", 8.0F, FontStyle.Regular)
                ' The description begins under the measured title: with a bounds height of 60 and
                ' a title height of 15, its rectangle starts 26 below the top and is 60-8-15-8 =
                ' 29 high.
                Dim tRect As New Rectangle(e.Bounds.Left + 3, e.Bounds.Top + 3 + Size.Height + 8, e.Bounds.Width - 9, e.Bounds.Height - 8 - Size.Height - 8)
                Dim sf As New StringFormat
                sf.Trimming = StringTrimming.EllipsisCharacter
                e.Graphics.DrawString(e.Appointment.Description, fnt, Brushes.Black, tRect, sf)
            End Using

            ' Marks the area as painted so that the Schedule does not draw its default appointment
            ' content over this one.
            e.Handled = True
        End If
    End Sub

    Private Sub Schedule_AppointmentDropped(sender As Object, e As AppointmentEventArgs) Handles Schedule.AppointmentDropped

    End Sub

    Private Sub Schedule_AppointmentDrag(sender As Object, e As AppointmentDragEventArgs) Handles Schedule.AppointmentDrag
        RaiseEvent AppointmentDrag(sender, e)

    End Sub

    Private Sub Schedule_DoubleClick(sender As Object, e As EventArgs) Handles Schedule.DoubleClick
        If Me.Schedule.HitTest = HitTest.None Then RaiseEvent AppointmentDoubleClick(Nothing)
    End Sub

    Private Sub TimerTooltip_Tick(sender As Object, e As EventArgs) Handles TimerTooltip.Tick
        ' Counts consecutive ticks spent over an appointment with no tip showing; the tip appears
        ' on the 11th such tick, and the count resets when the mouse leaves the appointment or the
        ' form loses activation.
        Static i As Integer
        Dim x As Integer = 0
        Dim y As Integer = 0

        x = Me.Schedule.PointToClient(MousePosition).X
        y = Me.Schedule.PointToClient(MousePosition).Y

        Dim A As ScheduleAppointment = Me.Schedule.GetAppointmentAt(x, y)

        ' SuppressTooltip hides a tip that is showing and resets the hover count, just as leaving
        ' the appointment does.
        If A Is Nothing OrElse SuppressTooltip Then
            Me.Tip.HideActiveToolTip()
            i = 0
            Exit Sub
        End If

        If Tip.Active = False Then
            i += 1
            If i > 10 AndAlso GetActiveWindow() = Me.ParentForm?.Handle = True Then

                If SuppressTooltip = False Then
                    Dim st As New Janus.Windows.Common.SuperTipSettings
                    st.Text = A.Description
                    st.HeaderText = A.Text
                    st.ToolTipStyle = Janus.Windows.Common.ToolTipStyle.Office2007
                    st.WordWrap = True

                    Me.Tip.BodyWidth = 350
                    Me.Tip.Show(st)
                End If
            End If
        End If

        ' Hides the tip as soon as another window becomes active, even while the mouse stays over
        ' an appointment.
        If GetActiveWindow <> Me?.ParentForm?.Handle Then
            Me.Tip.HideActiveToolTip()
            i = 0
        End If
    End Sub

    ''' <summary>
    ''' Styles Tip through CERPAppearance and turns the Schedule's own tooltips off again, so only
    ''' the custom tip is shown.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(Me.Tip, False)
        Me.Schedule.ShowToolTips = False
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)

    End Sub

    Private Sub Schedule_MouseDown(sender As Object, e As MouseEventArgs) Handles Schedule.MouseDown
        Dim app As ScheduleAppointment = Me.Schedule.GetAppointmentAt(e.X, e.Y)

        If Not app Is Nothing Then

            ' Only Ctrl held on its own adds to the selection; any other modifier combination,
            ' such as Ctrl+Shift, replaces the selection.
            If Not Control.ModifierKeys = Keys.Control Then Me.Schedule.SelectedAppointments.Clear()

            Me.Schedule.SelectedAppointments.Add(app)
            Me.Schedule.CurrentAppointment = app
        Else

            ' A click on empty space clears both the selection and the current appointment.
            Me.Schedule.SelectedAppointments.Clear()
            Me.Schedule.CurrentAppointment = Nothing
        End If

    End Sub
End Class
End Namespace

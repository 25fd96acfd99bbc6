' Extends the schedule control with fixed Segoe UI fonts, German appointment navigation texts, and
' owner-drawn appointment cells that show a bold title above the description. The built-in
' tooltips are switched off. Instead, a timer that starts when the control is created polls the
' mouse and shows a rich tooltip once the pointer has stayed on an appointment for enough ticks
' and the owning form is the active window. A mouse click selects an appointment, and holding Ctrl
' adds it to the selection.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.CERPAppearance
Imports Janus.Windows.Common
Imports Janus.Windows.Schedule
Namespace CERP.LibControls
Partial Public Class CERPSchedule
    Inherits Janus.Windows.Schedule.Schedule
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    Private Declare Function GetActiveWindow Lib "user32" () As IntPtr

    ''' <summary>
    ''' Checked on every tick; while true the tip is hidden and the hover count reset, but the timer
    ''' keeps running.
    ''' </summary>
    Public Property SuppressTooltip As Boolean = False
    ''' <summary>
    ''' Reading reports whether the timer runs; switching off also hides a tip that is already
    ''' visible.
    ''' </summary>
    Public Property EnableToolTips As Boolean
        Set(ByVal value As Boolean)
            If value Then
                TimerTooltip.Start()
            Else
                TimerTooltip.Stop()
                Tip.HideActiveToolTip()
            End If
        End Set
        Get
            Return TimerTooltip.Enabled
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        MyBase.VisualStyle = Janus.Windows.Schedule.VisualStyle.Windows7
        MyBase.DayFont = New Font("Segoe UI", 8.0F, FontStyle.Regular)
        Me.MonthFont = New Font("Segoe UI", 8.0F, FontStyle.Regular)
        Me.WeekFont = New Font("Segoe UI", 8.0F, FontStyle.Regular)
        MyBase.Font = New Font("Segoe UI", 8.0F, FontStyle.Regular)
        MyBase.NextAppointmentText = "Nächster Termin"
        MyBase.PreviousAppointmentText = "Vorheriger Termin"
        MyBase.RowHeight = 25
        ' Off so that only the timer-driven Tip appears.
        MyBase.ShowToolTips = False
        ' Makes the base control call OnDrawScheduleArea for appointment cells.
        MyBase.OwnerDrawnArea = Janus.Windows.Schedule.OwnerDrawnArea.Appointments
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.[Set](Tip, False)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' Tooltips are therefore on by default, without anyone setting EnableToolTips.
        If Not Me.TimerTooltip Is Nothing Then Me.TimerTooltip.Start()
    End Sub

    Private Sub TimerTooltip_Tick(sender As Object, e As EventArgs) Handles TimerTooltip.Tick
        Dim MouseX As Integer = 0
        Dim MouseY As Integer = 0
        ' Static, so the count survives between ticks; it counts ticks spent on an appointment
        ' while no tip is active, and the tip appears on the 11th.
        Static Resetcount As Integer = 0


        Dim am As Janus.Windows.Schedule.ScheduleAppointment

        MouseX = Me.PointToClient(MousePosition).X
        MouseY = Me.PointToClient(MousePosition).Y
        am = Me.GetAppointmentAt(MouseX, MouseY)

        ' Leaving all appointments or suppressing tips hides the tip and starts the delay over.
        If IsNothing(am) OrElse Me.SuppressTooltip Then
            Me.Tip.HideActiveToolTip()
            Resetcount = 0
        Else
            ' While a tip is shown the count stops, so the same tip is not shown again.
            If Me.Tip.Active = False Then
                Resetcount += 1
                'tooltips work like dialogs, so a modal window can't be active at the time.
                'take the time to check if the parent window is the active one at the moment
                If Resetcount > 10 AndAlso Me.FindForm() IsNot Nothing AndAlso GetActiveWindow() = Me.FindForm().Handle AndAlso Not Me.SuppressTooltip Then
                    ' Header is the appointment Text, body its Description, word-wrapped within
                    ' 350 pixels.
                    Dim cTip As New SuperTipSettings()
                    cTip.Text = am.Description
                    cTip.HeaderText = am.Text
                    cTip.ToolTipStyle = Janus.Windows.Common.ToolTipStyle.Office2007
                    cTip.WordWrap = True
                    Me.Tip.BodyWidth = 350
                    Me.Tip.Show(cTip)
                End If
            End If
        End If
        'this is to fix a very weird problem: the Janus ToolTips are created after the focus changed
        'from the owner form. It is nevertheless the same thread that does this. We have to hide the
        'tooltip if the control has lost focus. Checking the focus here would be difficult
        'because e.g. the DropDown usually causes the lost focus too.
        If Not GetActiveWindow() = Me?.FindForm()?.Handle Then
            ' Runs after either branch, so a tip is hidden and the count reset whenever another
            ' window is active, even while the mouse is on an appointment.
            Me.Tip.HideActiveToolTip()
            Resetcount = 0
        End If
    End Sub

    Protected Overrides Sub OnDrawScheduleArea(e As DrawScheduleAreaEventArgs)
        MyBase.OnDrawScheduleArea(e)
        ' Draws only appointment areas that no earlier handler has marked handled.
        If e.OwnerDrawnArea = Janus.Windows.Schedule.OwnerDrawnArea.Appointments AndAlso Not e.Handled Then
            e.PaintBackground()
            e.Bounds.Inflate(3, 3)
            Dim finalSize As New SizeF(0, 0)
            Using fontTitle As New Font("Segoe UI", 8, FontStyle.Bold)
                ' Title box is inset 3 from the left and 5 from the top, and is 9 narrower and 8
                ' shorter than the cell.
                Dim boundsTitle As New Rectangle(e.Bounds.Left + 3, e.Bounds.Top + 5, e.Bounds.Width - 9, e.Bounds.Height - 8)
                Using fmt As New StringFormat
                fmt.Trimming = StringTrimming.EllipsisCharacter
                finalSize = e.Graphics.MeasureString(e.Appointment.Text, fontTitle, boundsTitle.Width)
                ' The measured, wrapped title height is capped and then places the description;
                ' for a cell 60 high with a title measuring 15, the description starts 26 below
                ' the top and is 29 high.
                If finalSize.Height > e.Bounds.Height - 3 Then
                    finalSize.Height = e.Bounds.Height - 3
                End If
                e.Graphics.DrawString(e.Appointment.Text, fontTitle, Brushes.Black, boundsTitle, fmt)
                End Using
            End Using
            Using fontDescription As New Font("Segoe UI", 8, FontStyle.Regular)
                Dim boundsDesc As New Rectangle(e.Bounds.Left + 3, e.Bounds.Top + 3 + CInt(finalSize.Height) + 8, e.Bounds.Width - 9, CInt(e.Bounds.Height - 8 - finalSize.Height - 8))
                Using fmt As New StringFormat
                fmt.Trimming = StringTrimming.EllipsisCharacter
                e.Graphics.DrawString(e.Appointment.Description, fontDescription, Brushes.Black, boundsDesc, fmt)
                End Using
            End Using
            ' Stops the base control from drawing its own appointment content over this drawing.
            e.Handled = True
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim x As Janus.Windows.Schedule.ScheduleAppointment
        x = Me.GetAppointmentAt(e.X, e.Y)
        If Not x Is Nothing Then
            ' Exact comparison: only Ctrl by itself keeps the earlier selection, while Ctrl+Shift
            ' replaces it.
            If Not (ModifierKeys = Keys.Control) Then
                ' Clear the previous selection
                Me.SelectedAppointments.Clear()
            End If
            ' Select the new appointment
            Me.SelectedAppointments.Add(x)
            Me.CurrentAppointment = x
        Else
            ' Deselect all appointments if the empty schedule area is clicked
            Me.SelectedAppointments.Clear()
            Me.CurrentAppointment = Nothing
        End If
    End Sub

End Class
End Namespace

' Lets the user choose an ISO calendar week through a year box, a week list, previous and next
' buttons, a typed week number or a floating calendar, and raises WeekChanged after each change
' the user makes. All paths write the shared m_currentweek and then call UpdateState, which copies
' it into the year box, rebuilds the week list and selects the week. Setting those controls fires
' their own change handlers, so the m_isupdatingstate flag makes those handlers return early.
' Setting CurrentWeek from code refreshes the controls but does not raise WeekChanged.
Namespace CERP.LibControls
Public Class CalendarWeekPicker

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_currentweek = LibSystem.UtilDateTime.GetWeekNumberIso(Date.Today)
    End Sub

    Protected m_currentweek As LibSystem.WeekISO

    ''' <summary>
    ''' True while UpdateState is writing to the controls, so their change handlers do not treat
    ''' that write as user input.
    ''' </summary>
    Protected m_isupdatingstate As Boolean = False

    Public Event WeekChanged(sender As Object, w As LibSystem.WeekISO)

    Public Property CurrentWeek As LibSystem.WeekISO
        Get
            Return m_currentweek
        End Get
        Set(value As LibSystem.WeekISO)
            m_currentweek = value
            UpdateState()
        End Set
    End Property

    Public ReadOnly Property IsWeekNrPromptActive As Boolean
        Get
            If Me.ActiveControl Is txtWeekNrPrompt Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property WeekNrPromptText As String
        Get
            Return txtWeekNrPrompt.Text
        End Get
    End Property

    Protected Sub CalendarPickerClosed(sender As Object, e As EventArgs)
        If CType(sender, WinFloatingCalendar).DialogResult = DialogResult.OK Then
            Dim dt As Date = CType(sender, WinFloatingCalendar).Calendar.SelectedDates(0)
            m_currentweek = LibSystem.UtilDateTime.GetWeekNumberIso(dt)
            UpdateState()
            RaiseEvent WeekChanged(Me, m_currentweek)
        End If
    End Sub

    Protected Sub CreateCalendarWeeks()
        ' Walks every day of the calendar year and adds one entry for each ISO week that belongs
        ' to the same ISO year. Early January days that fall in the previous year's last week are
        ' skipped, and so are late December days that fall in week 1 of the next year. lastweeknr
        ' adds each week only once, so the list holds 52 or 53 entries whose value is the week
        ' number.
        Dim firstdate As Date = CDate("1.1." & m_currentweek.Year)
        Dim lastdate As Date = firstdate.AddYears(1).AddDays(-1)
        Dim curdate As Date = firstdate
        Dim lastweeknr As Integer = 0
        cmbWeek.Items.Clear()
        cmbWeek.SelectedValue = Nothing
        Do
            Dim curweek As LibSystem.WeekISO = LibSystem.UtilDateTime.GetWeekNumberIso(curdate)
            If curweek.Year = m_currentweek.Year Then
                If curweek.WeekNumber > lastweeknr Then
                    Dim firstdateofweek As Date = LibSystem.UtilDateTime.GetFirstDateOfWeekISO(curweek) 'Das erste Datum der entsprechenden KW
                    Dim lastdateofweek As Date = firstdateofweek.AddDays(6)
                    Dim curdisplay As String = "KW " & curweek.WeekNumber.ToString & "     " & Format(firstdateofweek, "dd.MM.yy") & " - " & Format(lastdateofweek, "dd.MM.yy")
                    lastweeknr = curweek.WeekNumber
                    cmbWeek.Items.Add(curdisplay, lastweeknr)
                End If
            End If
            curdate = curdate.AddDays(1)
        Loop While Not curdate > lastdate
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        UpdateState()
    End Sub

    Protected Sub UpdateState()
        ' Returns at once if already updating, so the rebuild cannot call itself again.
        If m_isupdatingstate Then Exit Sub
        m_isupdatingstate = True
        txtYear.Value = m_currentweek.Year
        CreateCalendarWeeks()
        cmbWeek.SelectedValue = m_currentweek.WeekNumber
        m_isupdatingstate = False
    End Sub

    Private Sub cmbWeek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWeek.SelectedIndexChanged
        If m_isupdatingstate Then Exit Sub
        If m_currentweek Is Nothing Then Exit Sub
        ' Keeps the year and changes only the week number, which is safe because the list holds
        ' only weeks of that year.
        m_currentweek.WeekNumber = CInt(cmbWeek.SelectedValue)
        UpdateState()
        RaiseEvent WeekChanged(Me, m_currentweek)
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        If m_currentweek Is Nothing Then Exit Sub
        ' Steps seven days from the first day of the week and recomputes the week. This way, going
        ' from the last week of a year lands on week 1 of the next year, and the year box follows.
        Dim newdate As Date = LibSystem.UtilDateTime.GetFirstDateOfWeekISO(m_currentweek)
        m_currentweek = LibSystem.UtilDateTime.GetWeekNumberIso(newdate.AddDays(7))
        UpdateState()
        RaiseEvent WeekChanged(Me, m_currentweek)
    End Sub

    Private Sub cmdPickDate_Click(sender As Object, e As EventArgs) Handles cmdPickDate.Click
        Dim f As New WinFloatingCalendar()
        f.StartPosition = FormStartPosition.Manual
        f.Location = cmdPickDate.PointToScreen(New Point(0, cmdPickDate.Height + 2))
        f.Calendar.WeekNumbers = True
        f.Calendar.WeekRule = Globalization.CalendarWeekRule.FirstFourDayWeek
        f.Calendar.SelectionStyle = Janus.Windows.Schedule.CalendarSelectionStyle.SingleDay
        Dim curyear As Integer = txtYear.Value
        ' Opens the calendar on the last day of the shown week, so the chosen week is marked as
        ' selected.
        f.Value = {LibSystem.UtilDateTime.GetFirstDateOfWeekISO(curyear, CInt(cmbWeek.SelectedValue)).AddDays(6)}
        AddHandler f.FormClosed, AddressOf CalendarPickerClosed
        f.Show(Me)
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        If m_currentweek Is Nothing Then Exit Sub
        Dim newdate As Date = LibSystem.UtilDateTime.GetFirstDateOfWeekISO(m_currentweek)
        m_currentweek = LibSystem.UtilDateTime.GetWeekNumberIso(newdate.AddDays(-7))
        UpdateState()
        RaiseEvent WeekChanged(Me, m_currentweek)
    End Sub

    Private Sub txtWeekNrPrompt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtWeekNrPrompt.KeyDown
        'Eingabe übernehmen
        If e.KeyCode = Keys.Enter Then
            Dim s As String = txtWeekNrPrompt.Text
            If IsNumeric(s) Then
                'Nach Möglichkeit in gültigen Bereich halten
                Dim newweek As Integer = CInt(Math.Max(1, Math.Min(53, CDbl(s))))
                Dim f As Date = LibSystem.UtilDateTime.GetFirstDateOfWeekISO(txtYear.Value, newweek)
                m_currentweek = LibSystem.UtilDateTime.GetWeekNumberIso(f)
                UpdateState()
                RaiseEvent WeekChanged(Me, m_currentweek)
                'Prompt aufräumen
                txtWeekNrPrompt.Text = ""
                e.SuppressKeyPress = True   'Piepser unterdrücken
            End If
        End If
    End Sub

    Private Sub txtYear_ValueChanged(sender As Object, e As EventArgs) Handles txtYear.ValueChanged
        If m_isupdatingstate Then Exit Sub
        If m_currentweek Is Nothing Then Exit Sub
        m_currentweek.Year = txtYear.Value
        ' December 28 always lies in the last ISO week of its year, so this gives 52 or 53. Week
        ' 53 becomes 52 when the new year has only 52 weeks.
        Dim lastweek As Integer = LibSystem.UtilDateTime.GetWeekNumberIso(New Date(m_currentweek.Year, 12, 28)).WeekNumber
        If m_currentweek.WeekNumber > lastweek Then m_currentweek.WeekNumber = lastweek
        UpdateState()
        RaiseEvent WeekChanged(Me, m_currentweek)
    End Sub

End Class
End Namespace

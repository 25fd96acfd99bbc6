Public Class DateTimeHelper

    ''' <summary>
    ''' Gets the span of a timerange projected on a timespan
    ''' </summary>
    ''' <param name="basedate">the base date</param>
    ''' <param name="d_from">date of starting point</param>
    ''' <param name="d_to">datum of ending point</param>
    ''' <remarks>Die Funktion addiert ggf. einen Tag zum Endzeitpunkt, wenn dieser kleiner als der Startzeitpunkt ist</remarks>
    Public Shared Function GetTimeDiff(ByVal basedate As Date, ByVal d_from As Date, ByVal d_to As Date) As TimeSpan
        Dim from As Date = basedate.Add(d_from - d_from.Date)
        Dim [to] As Date = basedate.Add(d_to - d_to.Date)
        ' Equal times give a zero span, never a full day.
        If [to] < from Then
            [to] = [to].AddDays(1)
        End If
        ' Both ends are converted to UTC, so for local times a daylight-saving change on the base
        ' date changes the span. Example: 22:00 to 06:00 gives 8 hours.
        Return [to].ToUniversalTime - from.ToUniversalTime
    End Function

    ''' <summary>
    ''' Adds the base date to times and adds one day to time2 if it is smaller as time1. Thus both become normalized dates.
    ''' </summary>
    ''' <param name="basedate">the base date</param>
    ''' <param name="time1">time for interval start for the second time variable (example: time_from)</param>
    ''' <param name="time2">time for interval end for the second time variable (example: time_to)</param>
    Public Shared Function GetNormalizedDatesFromTimes(basedate As DateTime, ByVal time1 As TimeSpan, ByVal time2 As TimeSpan, Optional ShiftDayWhenSmallerAsTime As Object = Nothing) As Date()
        Dim neu_start As Date = basedate.Add(time1)
        Dim neu_ende As Date = basedate.Add(time2)
        If neu_ende < neu_start Then
            neu_ende = neu_ende.AddDays(1)
        End If
        If Not ShiftDayWhenSmallerAsTime Is Nothing Then
            If TypeOf (ShiftDayWhenSmallerAsTime) Is TimeSpan Then
                ' Example: time1 01:00 with a limit of 06:00 moves both ends to the next day.
                If time1 < CType(ShiftDayWhenSmallerAsTime, TimeSpan) Then
                    neu_start = neu_start.AddDays(1)
                    neu_ende = neu_ende.AddDays(1)
                End If
            Else
                Throw New ArgumentException("Für den Parameter ShiftDayWhenSmallerAsTime wurde kein TimeSpan übergeben!", "ShiftDayWhenSmallerAsTime ")
            End If
        End If

        Return {neu_start, neu_ende}
    End Function

    ''' <summary>
    ''' Add times of d1 and d2 to the basedate then normalize interval
    ''' </summary>
    ''' <param name="d1">interval start</param>
    ''' <param name="d2">interval end</param>
    ''' <returns>normalized datetime array</returns>
    Public Shared Function GetNormalizedDatesFromDates(basedate As DateTime, d1 As Date, d2 As Date) As Date()
        Dim t1 As DateTime = basedate.Add(d1 - d1.Date)
        Dim t2 As DateTime = basedate.Add(d2 - d2.Date)
        Return GetNormalizedDatesFromDates(t1, t2)
    End Function

    ''' <summary>
    ''' normalize interval
    ''' </summary>
    ''' <param name="d1">interval start</param>
    ''' <param name="d2">interval end</param>
    ''' <returns>normalized datetime array</returns>
    Public Shared Function GetNormalizedDatesFromDates(d1 As Date, d2 As Date) As Date()
        Dim t1 As DateTime = d1
        Dim t2 As DateTime = d2
        If t2 < t1 Then
            t2 = t2.AddDays(1)
        End If
        Return {t1, t2}
    End Function

    ''' <summary>
    ''' returns Dates in chronological Interval
    ''' </summary>
    ''' <param name="i">normalized datetime array</param>
    ''' <returns>normalized datetime array</returns>
    Public Shared Function GetNormalizedDatesFromDateInterval(ByVal i() As DateTime) As Date()
        If i(0) > i(1) Then
            Return {i(1), i(0)}
        End If
        ' Returns the caller's own array when already ordered, so changing the result changes the
        ' input.
        Return i
    End Function

    Public Shared Function GetDateIntersection(interval1() As Date, interval2() As Date) As Date()
        If interval1(0) > interval1(1) Then
            Throw New ArgumentException("Ein Datumsinterval ist nicht normalisiert", "interval1")
        End If
        If interval2(0) > interval2(1) Then
            Throw New ArgumentException("Ein Datumsinterval ist nicht normalisiert", "interval2")
        End If

        ' Disjoint intervals give a zero-length interval at the start of the later one.
        If interval1(1) < interval2(0) Then
            Return {interval2(0), interval2(0)}
        End If

        If interval1(0) > interval2(1) Then
            Return {interval1(0), interval1(0)}
        End If

        Dim von As Date = If(interval1(0) < interval2(0), interval2(0), interval1(0))
        Dim bis As Date = If(interval1(1) > interval2(1), interval2(1), interval1(1))

        Return {von, bis}
    End Function

    Public Shared Function GetDateIntervalsByDay(basedate As Date, interval1() As Date) As SortedList(Of Date, Date())
        If interval1(0) > interval1(1) Then
            Throw New ArgumentException("Ein Datumsinterval ist nicht normalisiert", "interval1")
        End If

        Dim result As New SortedList(Of Date, Date())

        ' basedate must be a midnight value, or neither branch matches and the interval is split
        ' at basedate plus one day.
        If interval1(0).Date = basedate And interval1(1).Date = basedate Then
            result.Add(basedate, interval1)
            ' The day the interval does not touch gets a zero-length interval at its own midnight.
            result.Add(basedate.AddDays(1), {basedate.AddDays(1), basedate.AddDays(1)})
        ElseIf interval1(0).Date = basedate.AddDays(1) And interval1(1).Date = basedate.AddDays(1) Then
            result.Add(basedate, {basedate, basedate})
            result.Add(basedate.AddDays(1), interval1)
        Else
            ' Example: 22:00 to 06:00 next day gives 22:00 to midnight and midnight to 06:00.
            result.Add(basedate, {interval1(0), basedate.AddDays(1)})
            result.Add(basedate.AddDays(1), {basedate.AddDays(1), interval1(1)})
        End If


        Return result
    End Function

    'Source: http://www.lorem-ipsum.info/german/lorem-ipsum-woche-als-zahl.htm
    Public Shared Function GetWeekNumberISO(fromDate As Date) As WeekISO
        Dim year_first_day As Date = fromDate.AddDays(-fromDate.Day + 1).AddMonths(-fromDate.Month + 1)
        Dim year_last_day As Date = year_first_day.AddYears(1).AddDays(-1)
        ' Indexed by the DayOfWeek of January 1, with Sunday as 0.
        Dim dayOfWeegTransTable() As Integer = {6, 7, 8, 9, 10, 4, 5}
        Dim days_passed As Integer = fromDate.Subtract(year_first_day).Days + dayOfWeegTransTable(year_first_day.DayOfWeek)
        ' A count of 0 means the date belongs to the last week of the previous year, and 53 may
        ' belong to week 1 of the next year.
        Dim week_count As Integer = Math.Floor(days_passed / 7)
        Dim result As New WeekISO
        Select Case week_count
            'cas of week0
            Case 0
                ' Recurses with December 31 of the previous year to get that year's last week
                ' number.
                result.WeekNumber = GetWeekNumberISO(year_first_day.AddDays(-1)).WeekNumber
                result.Year = fromDate.Year - 1
                'case of week 53
            Case 53
                Select Case year_last_day.DayOfWeek
                    ' If December 31 falls on Sunday to Wednesday, the date is in week 1 of the
                    ' next year.
                    Case Is < 4
                        result.WeekNumber = 1
                        result.Year = fromDate.Year + 1
                    Case Else
                        result.WeekNumber = week_count
                        result.Year = fromDate.Year
                End Select
                'default case
            Case Else
                result.WeekNumber = week_count
                result.Year = fromDate.Year
        End Select

        Return result
    End Function

    Public Shared Function GetFirstDateOfWeekISO(wr As WeekISO) As Date
        ' Nothing gives the default Date value, not an error.
        If wr Is Nothing Then Return Nothing
        Return GetFirstDateOfWeekISO(wr.Year, wr.WeekNumber)
    End Function

    Public Shared Function GetFirstDateOfWeekISO(ByVal year As Integer, ByVal weekOfYear As Integer) As DateTime
        Try
            'Get jan 1st of the year
            Dim startOfYear As DateTime = New DateTime(year, 1, 1)
            'Get dayOfWeek on jan 1st
            Dim dayOfWeek As Integer = CType(startOfYear.DayOfWeek, Integer)
            ' DayOfWeek counts Sunday as 0, so targetDay is always the Thursday of the week
            ' holding January 1. Example: January 1 on a Friday gives December 31 of the previous
            ' year.
            Dim targetDay As DateTime = startOfYear.AddDays(4 - dayOfWeek)
            ' Ask the calendar to construct a calendar with rule 'FirstFourDayWeek' (as per ISO 8601)
            Dim cal As System.Globalization.Calendar = System.Globalization.CultureInfo.CurrentCulture.Calendar
            Dim firstWeek As Integer = cal.GetWeekOfYear(targetDay, System.Globalization.CalendarWeekRule.FirstFourDayWeek, System.DayOfWeek.Monday)

            Dim weeks As Integer = weekOfYear

            ' The Thursday lies in ISO week 1 or in the previous year's last week; only for week 1
            ' is one week taken off, so weekOfYear 1 lands on that Thursday's week.
            If firstWeek <= 1 Then weeks -= 1
            Dim result As DateTime = targetDay.AddDays(((weeks * 7)))
            ' Steps back from the Thursday to the Monday. Example: January 1 on a Friday, week 1:
            ' December 31 + 7 - 3 gives Monday January 4.
            Return result.AddDays(-3)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' A time "HH:mm[:ss]" as decimal hours: "07:30:00" gives 7.5.
    ''' </summary>
    Public Shared Function ParseTimeToDecimal(time As String) As Decimal
        Return CDec(TimeSpan.Parse(time).TotalHours)
    End Function
End Class

''' <summary>
''' contains the week no. in according to the ISO8601 Standart (http://www.iso.org/iso/home/store/catalogue_tc/catalogue_detail.htm?csnumber=40874)
''' </summary>
Public Class WeekISO
    ''' <summary>
    ''' Can differ from the calendar year of the date that the week was computed for.
    ''' </summary>
    Public Year As Integer
    Public WeekNumber As Integer
End Class

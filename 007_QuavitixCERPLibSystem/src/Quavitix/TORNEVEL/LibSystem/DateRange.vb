' Stores a start and end date and tests a single date or a date pair against them.
Imports Quavitix.CERP.LibSystem
Namespace Global.Quavitix.TORNEVEL.LibSystem
Public Class DateRange

    Public Property StartDate As Date
    Public Property EndDate As Date

    Sub New(ByVal startDate As Date, ByVal enddate As Date)

        Me.StartDate = startDate
        Me.EndDate = enddate

    End Sub

    Function isDateInDateRange(ByVal d As Date) As Boolean

        Dim b As Boolean = False

        ' Inclusive on both ends: d equal to StartDate or EndDate returns True.
        If (d >= Me.StartDate And d <= Me.EndDate) Then b = True

        Return b

    End Function

    Function isRangeInDateRange(ByVal startDate As Date, ByVal enddate As Date) As Boolean

        Dim b As Boolean = False
        ' Only an exact match of both bounds returns True; a narrower inner range returns False.
        If (startDate = Me.StartDate And enddate = Me.EndDate) Then b = True

        Return b

    End Function

End Class
End Namespace

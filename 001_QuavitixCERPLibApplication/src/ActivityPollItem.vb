''' <summary>
''' Represent a poll item of an activity
''' </summary>
Public Class ActivityPollItem
    Property ID As Integer
    Property Sorter As Integer
    ''' <summary>
    ''' poll key. this key is provided to the user object as an ID to identify which choice was selected
    ''' </summary>
    Property PollItemKey As String

    Enum PollItemTypes
        Mark1_6 = 1
        YesNo = 2
        Remarks = 30
        Description = 50
    End Enum

    Property PollItemType As PollItemTypes
    Property CategoryID As Integer
    Property PollItemValue As String
    ''' <summary>
    ''' The ID of the activity associated with this poll item
    ''' </summary>
    Property ActivityID As Integer

    Sub New(ByVal row As DataRow)
        ID = Quavitix.CERP.LibSystem.Conv.ToInteger(row("id"), 0)
        Sorter = Quavitix.CERP.LibSystem.Conv.ToInteger(row("sorter"), 0)
        ActivityID = Quavitix.CERP.LibSystem.Conv.ToInteger(row("activityid"), 0)
        PollItemKey = row("pollitemkey").ToString
        ' Type text is matched by name and ignores case. It is not matched by enum number.
        ' Text that matches no case leaves PollItemType at 0, which is no member of
        ' PollItemTypes.
        Select Case row("pollitemtype").ToString.ToLower
            Case "mark1_6" : PollItemType = PollItemTypes.Mark1_6
            Case "yesno" : PollItemType = PollItemTypes.YesNo
            Case "remarks" : PollItemType = PollItemTypes.Remarks
            Case "description" : PollItemType = PollItemTypes.Description
        End Select
        ' A DBNull value becomes an empty string.
        PollItemValue = row("pollitemvalue").ToString
        CategoryID = Quavitix.CERP.LibSystem.Conv.ToInteger(row("categoryid"), 0)
    End Sub

    ''' <summary>
    ''' Use this to instalize blanck item when creating new activity
    ''' </summary>
    Sub New(ByVal actid As Integer, ByVal row As DataRow)
        ID = Quavitix.CERP.LibSystem.Conv.ToInteger(row("id"), 0)
        Sorter = Quavitix.CERP.LibSystem.Conv.ToInteger(row("sorter"), 0)
        ' The activity ID comes from actid, so the row's activityid column is never read here.
        ActivityID = actid
        PollItemKey = row("pollitemkey").ToString
        ' This uses the same name matching as the other constructor. An unknown type here also
        ' leaves PollItemValue as Nothing.
        Select Case row("pollitemtype").ToString.ToLower
            Case "mark1_6"
                PollItemType = PollItemTypes.Mark1_6
                ' -1 lies outside the 1–6 range, so it cannot be taken for a given mark.
                PollItemValue = "-1"
            Case "yesno"
                PollItemType = PollItemTypes.YesNo
                PollItemValue = "0"
            Case "remarks"
                PollItemType = PollItemTypes.Remarks
                PollItemValue = ""
            Case "description"
                PollItemType = PollItemTypes.Description
                PollItemValue = ""
        End Select

        CategoryID = Quavitix.CERP.LibSystem.Conv.ToInteger(row("categoryid"), 0)
    End Sub

End Class

''' <summary>
''' Wert der Wiedervorlage einer Aktivität (flag_followup).
''' </summary>
Public Enum FollowupFlags
    None = 0
    Followup = 1
End Enum

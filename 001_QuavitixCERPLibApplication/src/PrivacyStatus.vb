''' <summary>
''' Privacy rating where OK=1, Warn=2 and Critical=3. It defaults to OK with a preset German
''' Message; PolicyMessage starts as Nothing.
''' </summary>
Public Class PrivacyStatus
    Public Enum PrivacyStatusValues
        OK = 1
        Warn
        Critical
    End Enum

    Public Property Value As PrivacyStatusValues = PrivacyStatusValues.OK
    Public Property Message As String = "Es sind keine Angaben zur datenschutzrechtlichen Verwendung vorhanden."
    Public Property PolicyMessage As String

End Class

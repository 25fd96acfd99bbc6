''' <summary>
''' Setzt Parameter in übersetzte Texte ein.
''' </summary>
Public Class LocalizationHelper

    ''' <summary>
    ''' Replaces the placeholders %p1% to %p4% of str with p1 to p4.
    ''' </summary>
    Public Shared Function LocalizeParameters(ByVal str As String, Optional ByVal p1 As String = "", Optional ByVal p2 As String = "", Optional ByVal p3 As String = "", Optional ByVal p4 As String = "") As String
        Return Conv.ToString(str, "").Replace("%p1%", p1).Replace("%p2%", p2).Replace("%p3%", p3).Replace("%p4%", p4)
    End Function

End Class

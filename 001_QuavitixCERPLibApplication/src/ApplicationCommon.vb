' Offers LocStr, which forwards a string plus up to four optional parameters (empty by default) to
' LocalizationHelper.LocalizeParameters.
Imports Quavitix.CERP.LibSystem

Public Module ApplicationCommon
    Public Function LocStr(ByVal str As String, Optional ByVal p1 As String = "", Optional ByVal p2 As String = "", Optional ByVal p3 As String = "", Optional ByVal p4 As String = "") As String
        Return LocalizationHelper.LocalizeParameters(str, p1, p2, p3, p4)
    End Function
End Module

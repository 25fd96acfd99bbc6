' Two IComparer implementations order values that hold dates, possibly as text. The first puts
' every date-convertible value after any value that is not, and ranks two non-dates as equal; the
' second requires both values to convert with CDate.
Imports System
Imports System.Collections

Namespace CERP.LibControls

 Public Class CERPGridExDateAsStringComparer
        Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If IsDate(x) And IsDate(y) Then
            Return Date.Compare(x, y)
        ElseIf IsDate(x) And Not IsDate(y) Then
            Return 1
        ElseIf Not IsDate(x) And IsDate(y) Then
            Return -1
        Else
            Return 0
        End If
    End Function
End Class

Public Class CERPGridExUnsafeDateAsStringComparer
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return CDate(x).CompareTo(CDate(y))
    End Function
End Class
End Namespace

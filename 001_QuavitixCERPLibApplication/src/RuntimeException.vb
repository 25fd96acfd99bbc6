''' <summary>
''' Script runtime error whose position is stored in Data under "position".
''' </summary>
Public Class RuntimeException : Inherits ACPL.ACPLException
    Public Sub New(ByVal msg As String, ByVal pos As Integer)
        MyBase.New(msg)

        Data.Add("position", pos)
    End Sub

End Class

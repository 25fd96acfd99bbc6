''' <summary>
''' SQL-specific database exception that adds nothing and passes its id, message and inner exception
''' unchanged to CERPDatabaseException.
''' </summary>
Public Class CERPSqlDatabaseException
    Inherits CERPDatabaseException

    Public Sub New(id As Integer, message As String, Optional innerexception As Exception = Nothing)
        MyBase.New(id, message, innerexception)
    End Sub

End Class

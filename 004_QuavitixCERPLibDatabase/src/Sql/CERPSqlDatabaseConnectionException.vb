' A subclass of CERPSqlDatabaseException that adds no members and passes its id, message and
' optional inner exception to the base constructor.
#Region " Imports "


#End Region ' Imports

#Region " CERP "

Namespace Sql
    Public Class CERPSqlDatabaseConnectionException
        Inherits CERPSqlDatabaseException

        Public Sub New(ByVal id As Integer, ByVal message As String, Optional ByVal innerexception As Exception = Nothing)
            MyBase.New(id, message, innerexception)
        End Sub

    End Class

End Namespace

#End Region ' CERP

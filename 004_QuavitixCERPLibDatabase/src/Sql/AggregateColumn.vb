' Holds a column key and a flag for removing duplicates, set through the constructor or later
' through the properties.
Namespace Sql

    Public Class AggregateColumn

        Public Property ColumnKey As String = ""
        Public Property RemoveDuplicates As Boolean = False

        Public Sub New(ByVal key As String,
                       Optional ByVal removeduplicates As Boolean = False)

            Me.ColumnKey = key
            Me.RemoveDuplicates = removeduplicates

        End Sub

    End Class

End Namespace

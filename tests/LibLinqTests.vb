Imports Quavitix.CERP.LibLinq
Imports Xunit

''' <summary>
''' The job of part 006 (LibLinq): a query result becomes a DataTable.
''' </summary>
Public Class LibLinqTests

    <Fact>
    Public Sub LinqQueryToDataTable_GivesAColumnPerPropertyAndARowPerObject()
        ' Amount is typed Double? in every row and is Nothing only for i = 2; for i = 3 it is 3 *
        ' 1.5 = 4.5.
        Dim q = From i In {1, 2, 3} Select CObj(New With {.Nr = i, .Name = "Pos " & i, .Amount = If(i = 2, CType(Nothing, Double?), i * 1.5)})
        Dim dt As DataTable = LinqHelper.LinqQueryToDataTable(q)
        Assert.Equal({"Nr", "Name", "Amount"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        ' The column takes the nullable's underlying Double, and the Nothing of row index 1 is
        ' stored as DBNull.
        Assert.Equal(GetType(Double), dt.Columns("Amount").DataType)
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("Pos 3", dt.Rows(2)("Name"))
        Assert.Equal(4.5, dt.Rows(2)("Amount"))
        Assert.True(IsDBNull(dt.Rows(1)("Amount")))
    End Sub
End Class

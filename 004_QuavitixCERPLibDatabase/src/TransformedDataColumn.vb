''' ----------------------------------------------------------------------------
''' Project		: QUAVITIX.CERP.LibDatabase
''' Class		: TransformedDataColumn
''' 
''' ----------------------------------------------------------------------------
''' <remarks>
''' </remarks>
Public Class TransformedDataColumn

    ''' <summary>
    ''' The constructor sets nothing, so each property holds its type's default until a caller
    ''' assigns it.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' These auto-implemented properties do no validation and store any value given, including
    ''' Nothing.
    ''' </summary>
    Public Property SourceColumnDataMember() As String

    Public Property TargetColumnDataMember() As String

    Public Property ColumnType() As System.Type

    Public Property TransformType() As Sql.CERPSqlDataObject.TransformTypes

    Public Property ValueList() As DataTable

    Public Property ValueListValueColumn() As String

    Public Property ValueListDisplayColumn() As String

    Public Property ValueListFormatString() As String


End Class

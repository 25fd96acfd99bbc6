''' <summary>
''' The PivotUtil class contains public properites and global declarations used in the pivot classes
''' </summary>
Public Class PivotUtil

    ''' <summary>
    ''' Layout options for a pivot result. Every property has a default except additionalData, which
    ''' stays Nothing until a caller assigns a list.
    ''' </summary>
    Public Class PivotTableSettings
        Public Property StartColumn As Integer = 0
        Public Property StartRow As Integer = 1
        Public Property ShowPositionColumn As Boolean = True
        Public Property PositionColumnName As String = "Pos."
        Public Property SourceExcelPath As String = ""
        Public Property ShowHeadlineRow As Boolean = True
        Public Property AutoSize As Boolean = True
        Public Property additionalData As SortedList(Of String, String)

    End Class


    ''' <summary>
    ''' One source column mapping. There is no parameterless constructor, so the constructor
    ''' argument always overwrites the True default of IsSumColumn. The constructor never sets
    ''' TargetGroupValue or TargetValue, so they start as Nothing.
    ''' </summary>
    Public Class PivotElement
        Public Property SourceColumnKey As String
        Public Property SourceColumnName As String
        Public Property SourceColumnTarget As String
        Public Property SourceColumnValue As String
        Public Property TargetGroupValue As String
        Public Property [TargetValue] As Object
        Public Property PivotDataType As PivotUtil.PivotDataTypes
        Public Property IsSumColumn As Boolean = True

        ''' <summary>
        ''' Initialise a single PivotElement
        ''' </summary>
        ''' <param name="sourceColumnKey">SourceColunmKey is used to identifiy the result cell</param>
        ''' <param name="sourceColumnName">SourceColumnName contains the name which is used for the headline of the result grid</param>
        ''' <param name="sourceColumnTarget">SourceColumnTarget contains the element which will be copied to the result grid without any changes/operations</param>
        ''' <param name="sourceColumnValue">SourceColumnValue contains the element which will be used for the PivotTableOperator function</param>
        ''' <param name="pivotDataType">PivotDataType defines how the data in the column should be processed</param>
        ''' <param name="isSumColumn">isSumColumn defines if the column is hidden or visible in the result grid</param>
        Public Sub New(sourceColumnKey As String, sourceColumnName As String, sourceColumnTarget As String, sourceColumnValue As String, pivotDataType As PivotUtil.PivotDataTypes, isSumColumn As Boolean)
            Me.SourceColumnKey = sourceColumnKey
            Me.SourceColumnName = sourceColumnName
            Me.SourceColumnTarget = sourceColumnTarget
            Me.SourceColumnValue = sourceColumnValue
            Me.PivotDataType = pivotDataType
            Me.IsSumColumn = isSumColumn
        End Sub


    End Class

    ''' <summary>
    ''' Pairs a column name with one value of that column.
    ''' </summary>
    Public Class PivotGroup
        Public Property GroupColumn As String
        Public Property GroupColumnValue As String

    End Class

    ''' <summary>
    ''' The enum PivotDataTypes defines how the data in the source columns should be processed
    ''' </summary>
    Public Enum PivotDataTypes
        ''' <summary>
        ''' Members take implicit values 0 to 4 in this order. Inserting or reordering members
        ''' changes the number behind each name.
        ''' </summary>
        Text
        Number
        Text_Concat
        empty
        formula
    End Enum


End Class

''' <summary>
''' Types that configure a pivot build and describe its cells. There is no build logic in this
''' class.
''' </summary>
Public Class PivotUtil


#Region "Basic Properties"

    Public Class PivotTableSettings
        Public Property StartColumn As Integer = 0
        Public Property StartRow As Integer = 1
        ''' <summary>
        ''' In der Pivot Tabelle wird eine "Pos." Spalte ganz am Anfang der Tabelle eingefügt
        ''' </summary>
        Public Property ShowPositionColumn As Boolean = True
        Public Property PositionColumnName As String = "Pos."
        Public Property SourceExcelPath As String = ""
        Public Property ShowHeadlineRow As Boolean = True
        Public Property AutoSize As Boolean = True
        ''' <summary>
        ''' additionalData has no initializer, so it stays Nothing until a caller assigns a list.
        ''' </summary>
        Public Property additionalData As SortedList(Of String, String)
    End Class

#End Region

#Region "PivotElement"

    ''' <summary>
    ''' One source value to be pivoted. The only constructor takes all six source arguments, so
    ''' IsSumColumn always comes from the caller.
    ''' </summary>
    Public Class PivotElement
        ''' <summary>
        ''' die kann z.B. der Feldname in der Datenbank sein
        ''' Idee -> sollte jeden Spaltenwert der Quelle der jeweiligen Spalte eindeutig identifizieren können (oder eine Gruppe)
        ''' auf Basis dieser Werte wird später die Pivot Tabelle "gebaut"
        ''' </summary>
        Public Property SourceColumnKey As String

        ''' <summary>
        ''' Der Spaltenname... z.B. "Kundennr." 
        ''' ...das ist der Wert, welcher später als neue Spalte verwendet werden soll
        ''' </summary>
        Public Property SourceColumnName As String

        ''' <summary>
        ''' der Wert, welcher in diesem Spaltenwert später eine eigene Spalte werden soll
        ''' </summary>
        Public Property SourceColumnTarget As String

        ''' <summary>
        ''' der Cellwert der Quellgenerierung
        ''' </summary>
        Public Property SourceColumnValue As String

        Public Property TargetGroupValue As String

        Public Property TargetValue As Object

        Public Property PivotDataType As PivotDataTypes

        Public Property IsSumColumn As Boolean = True


        ''' <summary>
        ''' TargetGroupValue and TargetValue are not set here and stay Nothing until assigned later.
        ''' </summary>
        Public Sub New(sourceColumnKey As String, sourceColumnName As String, sourceColumnTarget As String, sourceColumnValue As String, pivotDataType As PivotDataTypes, isSumColumn As Boolean)
            Me.SourceColumnKey = sourceColumnKey
            Me.SourceColumnName = sourceColumnName
            Me.SourceColumnTarget = sourceColumnTarget
            Me.SourceColumnValue = sourceColumnValue
            Me.PivotDataType = pivotDataType
            Me.IsSumColumn = isSumColumn
        End Sub

    End Class

#End Region

#Region "Pivot Group"

    Public Class PivotGroup

        Public Property GroupColumn As String
        Public Property GroupColumnValue As String

    End Class

#End Region

    Public Enum PivotDataTypes
        ''' <summary>
        ''' Wert wird als String in zelle geschrieben
        ''' </summary>
        Text

        Number

        ''' <summary>
        ''' mehrere Datensätze werden zusammengefasst in einem String (der String kann eigene Formatierungen enthalten)
        ''' </summary>
        Text_Concat

        ''' <summary>
        ''' leerer Wert -> leere Zelle - KEIN NULL
        ''' </summary>
        empty

        ''' <summary>
        ''' Zellinhalt ist ein Formel-String
        ''' </summary>
        formula

    End Enum

End Class

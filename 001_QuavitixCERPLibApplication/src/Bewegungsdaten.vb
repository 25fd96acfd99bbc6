''' <summary>
''' Konkrete Bewegungsdaten
''' </summary>
''' <remarks></remarks>
Public Class Bewegungsdaten
    Implements IDatevLodasBauteil


    ''' <summary>
    ''' The constructor replaces the initialized list with its argument, so that argument must not
    ''' be Nothing or GetResult fails on the loop.
    ''' </summary>
    Public Property Bewegungsdaten As New List(Of BewegungsdatenRow)

    Sub New(bewegungsdaten As List(Of BewegungsdatenRow))
        Me.Bewegungsdaten = bewegungsdaten
    End Sub

    Public ReadOnly Property Überschrift As String Implements IDatevLodasBauteil.Überschrift
        Get
            Return "[Bewegungsdaten]"
        End Get
    End Property

    Public Function GetResult() As String Implements IDatevLodasBauteil.GetResult
        Dim result = ""
        result = Me.Überschrift + vbCrLf
        ' Each row becomes one line and keeps the trailing delimiter that GetRowData appends.
        For Each Bewegung In Me.Bewegungsdaten
            Dim rowData = Bewegung.GetRowData
            result += rowData + (vbCrLf)
        Next
        Return result
    End Function

End Class

''' <summary>
''' Konkrete Stammdaten
''' </summary>
''' <remarks></remarks>
Public Class Stammdaten
    Implements IDatevLodasBauteil

    ''' <summary>
    ''' The constructor replaces this list, so a Nothing argument makes GetResult fail.
    ''' </summary>
    Public Property Stammdaten As New List(Of StammdatenRow)

    Sub New(stammdaten As List(Of StammdatenRow))
        Me.Stammdaten = stammdaten
    End Sub

    Public ReadOnly Property Überschrift As String Implements IDatevLodasBauteil.Überschrift
        Get
            Return "[Stammdaten]"
        End Get
    End Property

    Public Function GetResult() As String Implements IDatevLodasBauteil.GetResult
        Dim result = ""
        result = Me.Überschrift + vbCrLf
        ' One line per row, in list order, under the "[Stammdaten]" header.
        For Each Stamm In Me.Stammdaten
            result += Stamm.GetRowData + (vbCrLf)
        Next
        Return result
    End Function


End Class

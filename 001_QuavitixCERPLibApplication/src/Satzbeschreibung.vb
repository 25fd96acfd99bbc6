' Produces the [Satzbeschreibung] section, either from ready-made rows or from database rows. Each
' database row's table_number, table_key and table_values become one SatzbeschreibungRow with ";"
' as delimiter. GetResult writes the header, then one line per row.
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Alle Tabellen, und dessen Felder, welcher wo gültig sind
''' </summary>
''' <remarks></remarks>
Public Class Satzbeschreibung
    Implements IDatevLodasBauteil

    Public Property Satzbeschreibungen As New List(Of SatzbeschreibungRow)


    Sub New(satzbeschreibungen As List(Of SatzbeschreibungRow))
        Me.Satzbeschreibungen = satzbeschreibungen
    End Sub

    ''' <summary>
    ''' This constructor appends to the initialized list. The whole table_values text becomes a
    ''' single field, so names already separated inside it pass through unchanged. The delimiter is
    ''' fixed to ";" whatever Feldtrennzeichen says.
    ''' </summary>
    Sub New(databaseSatzbeschreibungsRows As DataRow())
        For Each dbrowSatzbesch In databaseSatzbeschreibungsRows
            Dim felder As New List(Of String)
            felder.Add(Conv.ToString(dbrowSatzbesch("table_values"), ""))
            Satzbeschreibungen.Add(New SatzbeschreibungRow(Conv.ToString(dbrowSatzbesch("table_number"), ""),
                                                    Conv.ToString(dbrowSatzbesch("table_key"), ""),
                                                    ";",
                                                    felder))

        Next
    End Sub

    ''' <summary>
    ''' Although Private, the header is still reachable through the interface member.
    ''' </summary>
    Private ReadOnly Property Überschrift As String Implements IDatevLodasBauteil.Überschrift
        Get
            Return "[Satzbeschreibung]"
        End Get
    End Property

    Public Function GetResult() As String Implements IDatevLodasBauteil.GetResult
        Dim result As String = ""
        result = Me.Überschrift + vbCrLf
        For Each zeile In Me.Satzbeschreibungen
            result += zeile.GetRowData + vbCrLf
        Next
        Return result
    End Function

End Class

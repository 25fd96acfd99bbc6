''' <summary>
''' Formats one movement-data line: Satzartnummer, then each value in order, each followed by
''' Feldbegrenzung. For example "10", ";" and values "a","b" give "10;a;b;". An empty value list
''' yields just "10;".
''' </summary>
Public Class BewegungsdatenRow

    Public Property Satzartnummer As String
    Public Property FeldWertListe As List(Of String)
    Public Property Feldbegrenzung As String

    Sub New(satzartnummer As String, feldbegrenzung As String, feldwertliste As List(Of String))
        Me.Satzartnummer = satzartnummer
        Me.Feldbegrenzung = feldbegrenzung
        Me.FeldWertListe = feldwertliste
    End Sub

    Public Function GetRowData() As String
        Dim result = ""
        result = Me.Satzartnummer + Feldbegrenzung
        For Each Feld In Me.FeldWertListe
            result += Feld + Feldbegrenzung
        Next
        Return result
    End Function

End Class

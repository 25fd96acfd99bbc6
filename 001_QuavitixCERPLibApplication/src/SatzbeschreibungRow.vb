''' <summary>
''' Formats one record-description line: Satzartnummer, Tabellenname, then each field name, each
''' followed by Feldbegrenzung. For example "10", "T", ";" and ["a;b"] give "10;T;a;b;".
''' </summary>
Public Class SatzbeschreibungRow

    Public Property Satzartnummer As String
    Public Property Tabellenname As String
    Public Property FeldnamenListe As List(Of String)
    Public Property Feldbegrenzung As String

    Sub New(satzartnummer As String, tabellenname As String, feldbegrenzung As String, feldnamenliste As List(Of String))
        Me.Satzartnummer = satzartnummer
        Me.Tabellenname = tabellenname
        Me.Feldbegrenzung = feldbegrenzung
        Me.FeldnamenListe = feldnamenliste
    End Sub

    Public Function GetRowData() As String
        Dim result = ""
        result = Me.Satzartnummer + Feldbegrenzung
        result += Me.Tabellenname + Feldbegrenzung
        For Each Feld In Me.FeldnamenListe
            result += Feld + Feldbegrenzung
        Next
        Return result
    End Function

End Class

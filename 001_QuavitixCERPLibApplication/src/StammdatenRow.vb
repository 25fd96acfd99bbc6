''' <summary>
''' Holds one record as a record-type number, a delimiter and a list of field values. GetRowData
''' writes the delimiter after every element; for example, "10", ";" and {"A","B"} give "10;A;B;".
''' </summary>
Public Class StammdatenRow
    Public Property Satzartnummer As String
    Public Property FeldWertListe As List(Of String)
    Public Property Feldbegrenzung As String

    Public Sub New(satzartnummer As String, feldbegrenzung As String, feldwertliste As List(Of String))
        Me.Satzartnummer = satzartnummer
        Me.Feldbegrenzung = feldbegrenzung
        Me.FeldWertListe = feldwertliste
    End Sub

    Public Function GetRowData() As String
        Dim rowData As String = ""
        rowData = Me.Satzartnummer & Me.Feldbegrenzung
        For Each wert As String In Me.FeldWertListe
            rowData = rowData & wert & Me.Feldbegrenzung
        Next
        Return rowData
    End Function
End Class

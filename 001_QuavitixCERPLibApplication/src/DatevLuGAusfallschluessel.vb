' Resolves an absence key against a table of DataRows and copies that row's attributes into typed
' properties. The constructor stores the table and validates at once. If a table is given and no
' row matches, it throws a CERPException. With no table, any key is accepted and the attributes
' keep their defaults.
Imports Quavitix.CERP.LibSystem

Public Class DatevLuGAusfallschluessel
    Public Property Ausfallschlüssel As String
    Public Property Bezeichnung As String
    Public Property Festbezugskürzung As Festbezugskürzungen
    Public Property AnspruchLohnzahlung As Boolean
    Public Property ArbeitsStunden As Boolean
    Public Property Unterbrechnungstatbestand As Unterbrechnungstatbestände
    Public Property FehlzeitUnbezahlt As FehlzeitenUnbezahlt
    Public Property IstUrlaub As Boolean = False
    Public Property IstKrankheit As Boolean = False
    Public Property AusfallschlüsselDatevList As DataRow()

    Public Sub New(ByVal ausfallschlüssel As String, ByVal ausfallschlüsselDatevListe As DataRow())
        Me.AusfallschlüsselDatevList = ausfallschlüsselDatevListe
        SetAusfallschlüssel(ausfallschlüssel)
    End Sub

    Private Sub SetAusfallschlüssel(ByVal ausfallschlüsselWert As String)
        Dim ausfallschlüsselFound As Boolean = False

        If AusfallschlüsselDatevList IsNot Nothing Then
            For Each row In AusfallschlüsselDatevList
                ' The loop never exits early, so when several rows match, the last one's values
                ' win; an empty key matches every row, which leaves the attributes of the table's
                ' last row.
                If Conv.ToString(row("ausfallschluessel"), "") = ausfallschlüsselWert Or ausfallschlüsselWert = "" Then
                    ausfallschlüsselFound = True
                    Bezeichnung = Conv.ToString(row("bezeichnung"), "")
                    ' Missing or null columns convert to 0, which casts to the first member of
                    ' each enum (Nein or Keine).
                    Festbezugskürzung = CType(Conv.ToInteger(row("festbezugskuerzung"), 0), Festbezugskürzungen)
                    AnspruchLohnzahlung = Conv.ToBool(row("anspruchlohnzahlung"), False)
                    ArbeitsStunden = Conv.ToBool(row("arbeitsstunden"), False)
                    Unterbrechnungstatbestand = CType(Conv.ToInteger(row("unterbrechungstatbestand"), 0), Unterbrechnungstatbestände)
                    FehlzeitUnbezahlt = CType(Conv.ToInteger(row("fehlzeitunbezahlt"), 0), FehlzeitenUnbezahlt)

                    ' Url/Krankheit definieren
                    Select Case ausfallschlüsselWert
                        ' These flags are set only inside a matching row, so with no table they
                        ' stay False even for "K" or "U".
                        Case "K", "KB", "KF", "RH"
                            IstKrankheit = True
                        Case "U"
                            IstUrlaub = True
                    End Select

                End If
            Next
        End If

        ' An empty table with a non-empty or empty key finds no row and throws, unlike a Nothing
        ' table.
        If ausfallschlüsselFound = True Or AusfallschlüsselDatevList Is Nothing Then
            Me.Ausfallschlüssel = ausfallschlüsselWert
        Else
            Throw New LibSystem.CERPException(LibSystem.CERPException.ERROR_NUMBERS.UNDEFINED_ERROR_OR_EXCEPTION, "Der angegebene Ausfallschlüssel ist ungültig", Nothing, False)
        End If

    End Sub

    Public Enum Festbezugskürzungen
        Nein = 0
        NachTagen = 1
        NachStunden = 2
    End Enum

    Public Enum Unterbrechnungstatbestände
        Nein = 0
        Ja = 1
        JaArbeitskampf = 2
        JaUnbezahlterUrlaub = 3
        JaMonatsfrist = 4
    End Enum

    Public Enum FehlzeitenUnbezahlt
        Keine = 0
        Entschuldigt = 1
        Unentschuldigt = 2
    End Enum
End Class

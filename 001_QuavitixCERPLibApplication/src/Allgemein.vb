''' <summary>
''' In diesem Teil werden die grundsätzlichen Informationen an Lodas übergeben
''' </summary>
''' <remarks></remarks>
Public Class Allgemein
    Implements IDatevLodasBauteil


    ''' <summary>
    ''' Defaults to "LODAS", but the constructor always overwrites it with its required `ziel`
    ''' argument.
    ''' </summary>
    Public Property Ziel As String = "LODAS"

    'kann leer sein
    Public Property Version_SST As String

    'kann leer sein
    Public Property Version_DB As String

    Public Property BeraterNr As String

    Public Property MandantenNr As String

    Public Property Feldtrennzeichen As String = ";"

    'Alle Strings werden durch dieses Zeichen begrenzt
    Public Property Stringbegrenzer As String = """"
    ''' <summary>
    ''' These settings are private and set only through the constructor. GetResult writes each one
    ''' only when it differs from the LODAS default that is hard-coded there.
    ''' </summary>
    Dim Datumsformat As String = "DD.MM.YYYY" 'Lodas default
    Dim Zahlenkomma As String = ","
    Dim Kommentarkennzeichen As String = "*"
    Dim StammdatenGueltigAb As Date
    Public Enum DatevYesNo
        nein = 0
        ja = 1
    End Enum
    ''' <summary>
    ''' Anything other than `nein` adds a BetrieblichePNrVerwenden line to the section.
    ''' </summary>
    Dim BetrieblichePNrVerwenden As DatevYesNo = DatevYesNo.nein

    ''' <summary>
    ''' The optional defaults match the defaults that GetResult checks, so leaving an argument out
    ''' also leaves its line out of the output. GetResult calls Equals on every string argument
    ''' except the three required ones, so none of those may be Nothing.
    ''' </summary>
    Sub New(ziel As String,
            beraternummer As String,
            mandantennummer As String,
            Optional version_SST As String = "",
            Optional version_db As String = "",
            Optional feldtrennzeichen As String = ";",
            Optional stringbegrenzer As String = """",
            Optional datumsformat As String = "DD.MM.YYYY",
            Optional zahlenkomma As String = ",",
            Optional kommentarkennzeichen As String = "*",
            Optional betrieblicheersonalnummerverwenden As DatevYesNo = DatevYesNo.nein
            )
        Me.Ziel = ziel
        Me.BeraterNr = beraternummer
        Me.MandantenNr = mandantennummer
        Me.Version_SST = version_SST
        Me.Version_DB = version_db
        Me.Feldtrennzeichen = feldtrennzeichen
        Me.Stringbegrenzer = stringbegrenzer
        Me.Datumsformat = datumsformat
        Me.Zahlenkomma = zahlenkomma
        Me.Kommentarkennzeichen = kommentarkennzeichen
        Me.BetrieblichePNrVerwenden = betrieblicheersonalnummerverwenden


    End Sub

    Public ReadOnly Property Überschrift As String Implements IDatevLodasBauteil.Überschrift
        Get
            Return "[Allgemein]"
        End Get
    End Property

    Public Function GetResult() As String Implements IDatevLodasBauteil.GetResult
        ' The header comes first, then Ziel, the non-empty versions, BeraterNr and MandantenNr,
        ' then only the non-default settings, each ending in CRLF. Example with all defaults:
        ' "[Allgemein]", "Ziel=LODAS", "BeraterNr=…", "MandantenNr=…", four lines.
        Dim result As String = Me.Überschrift + vbCrLf
        result += "Ziel=" + Me.Ziel + vbCrLf
        ' An empty version string means the line is omitted, not written as "Version_SST=".
        If Not Me.Version_SST.Equals("") Then
            result += "Version_SST=" + Me.Version_SST + vbCrLf
        End If
        If Not Me.Version_DB.Equals("") Then
            result += "Version_DB=" + Me.Version_DB + vbCrLf
        End If


        result += "BeraterNr=" + Me.BeraterNr + vbCrLf
        result += "MandantenNr=" + Me.MandantenNr + vbCrLf
        'bei default Einstellungen nicht schreiben
        If Not Me.Datumsformat.Equals("DD.MM.YYYY") Then
            result += "Datumsformat=" + Me.Datumsformat + vbCrLf
        End If

        ' The comparison literal must stay equal to the constructor default. If only one of them
        ' changes, a default value gets written or a changed one is silently dropped.
        If Not Me.Feldtrennzeichen.Equals(";") Then
            result += "Feldtrennzeichen=" + Me.Feldtrennzeichen + vbCrLf
        End If

        If Not Me.Stringbegrenzer.Equals("""") Then
            result += "Stringbegrenzer=" + Me.Stringbegrenzer + vbCrLf
        End If

        If Not Me.Zahlenkomma.Equals(",") Then
            result += "Zahlenkomma=" + Me.Zahlenkomma + vbCrLf
        End If

        If Not Me.Kommentarkennzeichen.Equals("*") Then
            result += "Kommentarkennzeichen=" + Me.Kommentarkennzeichen + vbCrLf
        End If

        If Me.BetrieblichePNrVerwenden <> DatevYesNo.nein Then
            ' Enum ToString gives the member name, so the line reads
            ' "BetrieblichePNrVerwenden=ja", not "=1".
            result += "BetrieblichePNrVerwenden=" + Me.BetrieblichePNrVerwenden.ToString() + vbCrLf
        End If


        Return result
    End Function

End Class

''' <summary>
''' Shared helpers turn loosely typed values, such as database fields that may hold DBNull, into
''' typed values with a caller-chosen fallback, and spell amounts as German words. Most To*
''' converters first map DBNull, Nothing or empty text to the default, then parse or cast; a few can
''' still throw. The string variants all pass through ToString before casing and trimming.
''' CCurrencyString splits the integer part into five three-digit groups, has GetGruppe spell each
''' one, and calls itself again to spell the fraction digits.
''' </summary>
Public Class Conv
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Accepts numbers, numeric strings and Booleans; DBNull, Nothing, empty text and non-numeric
    ''' input give defaultvalue, and halves round away from zero, so "2.5" gives 3 and "-2.5" gives
    ''' -3.
    ''' </summary>
    Public Shared Function ToInteger(obj As Object, Optional defaultvalue As Integer = 0) As Integer
        If IsDBNull(obj) Then
            Return defaultvalue
        End If

        If obj Is Nothing Then
            Return defaultvalue
        End If

        If obj.ToString() = "" Then
            Return defaultvalue
        End If

        If TypeOf obj Is Boolean Then
            ' CInt(True) is -1 in VB, so Abs turns True into 1, while False stays 0.
            obj = Math.Abs(CInt(obj))
        End If

        If Not IsNumeric(obj) Then
            Return defaultvalue
        End If

        Dim str As String = obj.ToString()

        Dim d As Decimal = 1
        ' Parses with the current culture, so the decimal separator follows the user's settings.
        Dim res As Boolean = Decimal.TryParse(str, d)

        If res Or TypeOf obj Is Integer Then
            ' Convert.ToInt32 throws OverflowException for results outside the Int32 range.
            Return Convert.ToInt32(System.Math.Round(d, 0, MidpointRounding.AwayFromZero))
        End If

        ' moege das schicksal dieser Funktion und derer die sie nutzen gnaedig sein
        Return CInt(obj)
    End Function

    ''' <summary>
    ''' Only DBNull and blank or whitespace-only strings give defaultvalue; every other value goes
    ''' to CBool.
    ''' </summary>
    Public Shared Function ToBool(obj As Object, Optional defaultvalue As Boolean = False) As Boolean
        If IsDBNull(obj) Then
            Return defaultvalue
        End If

        If (TypeOf obj Is String) Then
            If CStr(obj).Trim.Length = 0 Then Return defaultvalue
        End If

        ' letzter versuch
        Return CBool(obj)
    End Function

    Public Shared Function ToDouble(obj As Object, Optional defaultvalue As Double = 0.0) As Double
        If IsDBNull(obj) Or (obj Is Nothing) Then
            Return defaultvalue
        End If

        If obj.ToString() = "" Then
            Return defaultvalue
        End If

        ' CDbl uses the current culture and throws InvalidCastException for text that is not a
        ' number.
        Return CDbl(obj)
    End Function

    Public Shared Function ToDecimal(obj As Object, Optional defaultvalue As Decimal = 0, Optional decimals As Integer = 2) As Decimal
        If IsDBNull(obj) Or (obj Is Nothing) Then
            Return defaultvalue
        End If

        If obj.ToString() = "" Then
            Return defaultvalue
        End If

        Dim d As Decimal = 0

        ' Commas become dots before an invariant-culture parse, so "1,5" and "1.5" both give 1.5,
        ' but "1.234,56" turns into "1.234.56" and falls back to defaultvalue.
        Dim res As Boolean = Decimal.TryParse(obj.ToString.Replace(",", "."), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, d)
        If Not res Then
            Return defaultvalue
        End If
        ' Rounds halves away from zero to the given places: 2.345 with decimals 2 gives 2.35.
        Return Math.Round(d, decimals, MidpointRounding.AwayFromZero)
    End Function

    Public Shared Function ToUDecimal(obj As Object, Optional defaultvalue As Decimal = 0) As Decimal
        If IsDBNull(obj) Or (obj Is Nothing) Then
            Return defaultvalue
        End If

        If obj.ToString() = "" Then
            Return defaultvalue
        End If

        Dim d As Decimal = 0

        ' Uses the same comma-tolerant invariant parse as ToDecimal, but does not round.
        Dim res As Boolean = Decimal.TryParse(obj.ToString.Replace(",", "."), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, d)

        If res Then
            Return d
        End If

        ' Unlike ToDecimal, unparseable text raises an error here instead of returning
        ' defaultvalue.
        Throw New System.InvalidOperationException("Fehler bei der Konvertierung zu Dezimal")

    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in ein .NET-Timespan
    ''' </summary>
    ''' <param name="obj">Zeitspanne</param>
    ''' <param name="defaultvalue">Standardwert</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToTimeSpan(obj As Object, Optional defaultvalue As TimeSpan = Nothing) As TimeSpan
        ' If defaultvalue is omitted, DBNull, Nothing or empty text give TimeSpan.Zero.
        If IsDBNull(obj) Or (obj Is Nothing) Then
            Return defaultvalue
        End If

        If obj.ToString() = "" Then
            Return defaultvalue
        End If

        Return CType(obj, TimeSpan)
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen String
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="defaultvalue"></param>
    ''' <returns></returns>
    Public Shared Function ToString(obj As Object, Optional defaultvalue As String = "") As String
        ' Only DBNull and Nothing give defaultvalue; an empty string comes back unchanged.
        If IsDBNull(obj) OrElse obj Is Nothing Then
            Return defaultvalue
        End If

        Return obj.ToString()
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen String und trimmt diesen
    ''' </summary>
    Public Shared Function ToStringT(obj As Object, Optional defaultvalue As String = "") As String
        ' Trimming happens after the fallback, so defaultvalue is trimmed too.
        Return Conv.ToString(obj, defaultvalue).Trim
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen String, konvertiert ihn in Großschrift und trimmt ihn
    ''' </summary>
    Public Shared Function ToStringUT(obj As Object, Optional defaultvalue As String = "") As String
        ' Casing and trimming also apply to defaultvalue, and ToUpper uses the current culture.
        Return Conv.ToString(obj, defaultvalue).ToUpper.Trim
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen String, konvertiert ihn in Kleinschrift und trimmt ihn
    ''' </summary>
    Public Shared Function ToStringLT(obj As Object, Optional defaultvalue As String = "") As String
        Return Conv.ToString(obj, defaultvalue).ToLower.Trim
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen String, konvertiert ihn in Großschrift
    ''' </summary>
    Public Shared Function ToStringU(obj As Object, Optional defaultvalue As String = "") As String
        Return Conv.ToString(obj, defaultvalue).ToUpper
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen String, konvertiert ihn in Kleinschrift
    ''' </summary>
    Public Shared Function ToStringL(obj As Object, Optional defaultvalue As String = "") As String
        Return Conv.ToString(obj, defaultvalue).ToLower
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in ein Datum
    ''' </summary>
    ''' <param name="obj">Das zu konvertierende Objekt</param>
    ''' <returns>Das Datum oder den Standardwert</returns>
    Public Shared Function ToDateTime(obj As Object, Optional defaultvalue As DateTime = #12:00:00 AM#) As DateTime
        ' Only DBNull is caught here; Nothing goes on to CDate, which yields DateTime.MinValue
        ' whatever defaultvalue is.
        If IsDBNull(obj) Then
            Return defaultvalue
        End If

        Try
            ' Any value CDate cannot convert, such as text that is not a date, returns
            ' defaultvalue instead of throwing.
            Return CDate(obj)
        Catch
            Return defaultvalue
        End Try

    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen datetime-basierten String im angegebenen Format
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="defaultvalue"></param>
    ''' <param name="fmt">Formatierung</param>
    ''' <returns></returns>
    Public Shared Function ToDateStr(obj As Object, Optional defaultvalue As Object = #12:00:00 AM#, Optional fmt As String = "d") As String
        Dim xd As DateTime

        If (IsDBNull(obj)) Then
            ' For DBNull input, a date-like defaultvalue is formatted; any other defaultvalue is
            ' returned as its own text, so a default of "-" yields "-".
            If IsDate(defaultvalue) Then
                xd = CDate(defaultvalue)
            Else
                Return defaultvalue.ToString
            End If
        Else
            ' Input other than DBNull is not guarded, so text that is not a date throws from
            ' CDate.
            xd = CDate(obj)
        End If

        ' The default format "d" gives the current culture's short date pattern.
        Return Format(xd, fmt)
    End Function

    ''' <summary>
    ''' Spells an amount in German, e.g. 12.5 with Stellen 2 gives "zwölf Komma fünfzig"; Stellen
    ''' pads the fraction digits with zeros on the right.
    ''' </summary>
    Public Shared Function CCurrencyString(Betrag As Double, Optional Stellen As Byte = 0) As String
        Dim Komma As String = vbNullString     'Dine Deklarationen
        Dim Grand As String
        Dim Count As Integer
        Dim Tmp As String
        Dim CntGruppe(4) As String
        Dim Norm(4) As String
        Dim Gruppe(5) As String


        Dim Nachkommastelle As Single

        Dim NachkommastellenText As String

        ' This fractional part is 0 for whole amounts, and then the Komma part is built only when
        ' Stellen > 0.
        Nachkommastelle = CSng(Betrag - Fix(Betrag))

        If Nachkommastelle > 0 Or Stellen > 0 Then
            Komma = " Komma "

            ' Dropping the first two characters removes the leading "0" and the separator, so 0.5
            ' gives "5" whichever decimal separator the culture uses.
            NachkommastellenText = Mid(CStr(Nachkommastelle), 3)
            Count = Stellen - Len(NachkommastellenText)

            If Count > 0 Then
                NachkommastellenText = NachkommastellenText & StrDup(Count, "0")
            End If


            ' Leading zeros are spoken one by one, so 0.05 with Stellen 2 gives "null Komma
            ' nullfünf".
            While Left(NachkommastellenText, 1) = "0"
                Komma = Komma & "null"
                NachkommastellenText = Mid(NachkommastellenText, 2)
            End While

            If NachkommastellenText <> "" Then
                Komma = Komma & CCurrencyString(CLng(NachkommastellenText), 0)
            End If

            ' CCurrencyString(7, 2) has fraction "00", which the loop turns into "nullnull"; this
            ' collapses it to one "null", giving "sieben Komma null".
            If Komma = " Komma nullnull" Then
                Komma = " Komma null"
            End If

        End If

        Betrag = Fix(Betrag)

        If Betrag = 0 Then Return "null" & Komma

        ' Index i pairs the singular word used when group i is exactly "001" with the plural
        ' suffix used otherwise; group 5, the units, needs neither.
        CntGruppe(1) = "einebillion"
        Norm(1) = "billionen"
        CntGruppe(2) = "einemilliarde"
        Norm(2) = "milliarden"
        CntGruppe(3) = "einemillion"
        Norm(3) = "millionen"
        CntGruppe(4) = "eintausend"
        Norm(4) = "tausend"

        ' Str puts a leading space before positive numbers, hence LTrim; the digits are then
        ' left-padded to 15 so they split into five three-digit groups.
        Grand = LTrim(Str(CDbl(Betrag)))
        Grand = Left(Grand, 15)
        Grand = StrDup(15 - Len(Grand), "0") & Grand

        Dim i As Integer
        For i = 1 To 5
            ' Group i covers digits (i-1)*3+1 to i*3, e.g. 2001000 pads to 000000002001000 and
            ' yields "zweimillionen" plus "eintausend".
            Tmp = Mid(Grand, (i - 1) * 3 + 1, 3)

            If Tmp <> "000" Then
                If i = 5 Then
                    Gruppe(i) = GetGruppe(Tmp)
                ElseIf Tmp = "001" Then
                    Gruppe(i) = CntGruppe(i)
                Else
                    Gruppe(i) = GetGruppe(Tmp) & Norm(i)
                End If
            End If
        Next i


        ' Groups that were "000" are still Nothing and join as empty text.
        Return Gruppe(1) & Gruppe(2) & Gruppe(3) & Gruppe(4) & Gruppe(5) & Komma
    End Function


    ''' <summary>
    ''' Spells one three-digit string from 000 to 999 in German order: hundreds, then units ending
    ''' in "und", then tens, so "121" gives "einhunderteinundzwanzig".
    ''' </summary>
    Private Shared Function GetGruppe(Gruppe As String) As String
        Dim Einer As String = vbNullString
        Dim Zehner As String = vbNullString
        Dim Hund As String = vbNullString

        If Val(Mid(Gruppe, 1, 1)) > 0 Then

            If Mid(Gruppe, 1, 1) = "1" Then
                Hund = "einhundert"
            Else
                Hund = Choose(1 + Val(Mid(Gruppe, 1, 1)), "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun").ToString() & "hundert"
            End If

        End If

        ' 10 to 19 have their own words and skip the separate tens and units lookups.
        If Val(Right(Gruppe, 2)) >= 10 And Val(Right(Gruppe, 2)) < 20 Then
            Einer = Choose(Val(Right(Gruppe, 2)) - 9, "zehn", "elf", "zwölf", "dreizehn", "vierzehn", "fünfzehn", "sechzehn", "siebzehn", "achtzehn", "neunzehn").ToString
        Else
            If Val(Mid(Gruppe, 2, 1)) > 1 Then
                ' Choose is 1-based, so tens digit 2 selects index 1, "zwanzig".
                Zehner = Choose(Val(Mid(Gruppe, 2, 1)) - 1, "zwanzig", "dreißig", "vierzig", "fünfzig", "sechzig", "siebzig", "achtzig", "neunzig").ToString
            End If

            If Val(Mid(Gruppe, 3, 1)) > 0 Then

                If Zehner = "" Then
                    ' Without tens the units stand alone, so "101" ends in "eins".
                    Einer = Choose(1 + Val(Mid(Gruppe, 3, 1)), "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun").ToString
                Else

                    If Mid(Gruppe, 3, 1) = "1" Then
                        ' With tens, 1 becomes "einund" and not "einsund".
                        Einer = "einund"
                    Else
                        Einer = Choose(1 + Val(Mid(Gruppe, 3, 1)), "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun").ToString & "und"
                    End If

                End If

            End If

        End If

        ' Units come before tens because of the "und" form, e.g. "045" gives "fünfundvierzig".
        Return Hund & Einer & Zehner
    End Function

    ''' <summary>
    ''' Konvertiert einen Wert in einen datetime-basierten String im angegebenen Format
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="defaultvalue"></param>
    ''' <param name="formatString">A, B, C, D ...</param>
    ''' <returns></returns>
    Public Shared Function ToDateStrF(obj As Object, formatString As String, Optional defaultvalue As DateTime = #12:00:00 AM#) As String
        Dim xd As DateTime

        ' DBNull or Nothing use defaultvalue; other values go to CDate, which throws for text that
        ' is not a date.
        If (IsDBNull(obj) Or obj Is Nothing) Then
            xd = defaultvalue
        Else
            xd = CDate(obj)
        End If

        ' Formats with the application's culture, so month and day names follow it.
        Return xd.ToString(formatString, My.Application.Culture)
    End Function
End Class

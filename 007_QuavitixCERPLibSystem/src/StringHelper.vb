Imports System.IO
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS

''' <summary>
''' Various helper methods for handling strings
''' </summary>
Public Class StringHelper

    ''' <summary>
    ''' Removes all formatting tag from an HTML string
    ''' </summary>
    ''' <param name="s">Source string containing HTML</param>
    ''' <returns>Text string stripped of all formatting tags</returns>
    Public Shared Function StripHTML(s As String) As String
        ' The lazy quantifier ends each match at the first ">", so "<b>x</b>" gives "x". "(.|\n)"
        ' lets a tag span lines, since "." alone excludes newline. Entities such as &amp; are
        ' kept. Nothing input throws.
        Dim pattern = "<(.|\n)*?>"
        Return System.Text.RegularExpressions.Regex.Replace(s, pattern, String.Empty)
    End Function

    ''' <summary>
    ''' Generate a random set of alphanumeric characters, 8 character default length
    ''' </summary>
    ''' <param name="length">Number of characters to generate</param>
    Public Shared Function GetRandomString(Optional length As Integer = 8) As String
        Dim s As String = ""
        Dim validChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            ' Four random bytes per character are read as an unsigned 32-bit value, and the modulo
            ' keeps the index inside validChars. A length of zero or less returns "".
            Dim buffer(3) As Byte
            For i = 1 To length
                rng.GetBytes(buffer)
                ' Example: a value of 100 gives 100 Mod 36 = 28, which is "2" (A-Z fill 0-25, then
                ' digits start at 26).
                Dim index = CInt(BitConverter.ToUInt32(buffer, 0) Mod CUInt(validChars.Length))
                s &= validChars.Substring(index, 1)
            Next
        End Using
        Return s
    End Function

    ''' <summary>
    ''' Generate a random set of digits, 4 character default length
    ''' </summary>
    ''' <param name="length">Number of characters to generate</param>
    Public Shared Function GetRandomPIN(Optional length As Integer = 4) As String
        Dim s As String = ""
        Dim validChars As String = "0123456789"
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            Dim buffer(3) As Byte
            For i = 1 To length
                rng.GetBytes(buffer)
                ' Example: a value of 1234 gives 1234 Mod 10 = 4. Leading zeros are possible, so
                ' the PIN must stay a String.
                Dim index = CInt(BitConverter.ToUInt32(buffer, 0) Mod CUInt(validChars.Length))
                s &= validChars.Substring(index, 1)
            Next
        End Using
        Return s
    End Function

    ''' <summary>
    ''' Converts an HTML string to an RTF string.
    ''' </summary>
    Public Shared Function ConvertHtmlToRtf(html As String, Optional htmlsyles As String = "") As String
        Dim rtf As String = ""
        ' Neither html nor htmlsyles may be Nothing, because Trim is called on both.
        If htmlsyles.Trim.Length > 0 Then
            Dim html2 = ""
            html2 = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.0 Transitional//EN""><html><head><meta content=""text/html; charset=unicode"" http-equiv=""Content-Type"" />"
            html2 &= "<style>" & htmlsyles & "</style>"
            html2 &= "</head><body>" & html & "</body></html>"
            html = html2
        End If

        If html.Trim.Length > 0 Then
            ' Empty or blank html skips the HTML parser and produces the RTF of an empty document
            ' instead, so callers always get RTF text.
            Dim htmlBytes = System.Text.Encoding.UTF8.GetBytes(html)
            Dim stream As New MemoryStream(htmlBytes)
            Dim doc As New WordDocument(stream, FormatType.Html, XHTMLValidationType.Transitional)
            Dim MemStream As New MemoryStream
            doc.Save(MemStream, FormatType.Rtf)
            Dim outStream As New StreamReader(MemStream)
            ' After Save the position is at the end. Without this rewind ReadToEnd returns "".
            MemStream.Seek(0, SeekOrigin.Begin)
            rtf = outStream.ReadToEnd
            doc.Close()
            doc.Dispose()
            stream.Dispose()
            MemStream.Dispose()
            outStream.Dispose()
        Else
            Dim doc As New WordDocument()
            Dim ms As New MemoryStream
            doc.Save(ms, FormatType.Rtf)
            Dim outStream As New StreamReader(ms)
            ms.Seek(0, SeekOrigin.Begin)
            rtf = outStream.ReadToEnd
            doc.Close()
            doc.Dispose()
            ms.Dispose()
            outStream.Dispose()
        End If

        Return rtf
    End Function

    ''' <summary>
    ''' Container object for a phone number
    ''' </summary>
    Public Class PhoneNumber
        Public Property RawNumber As String = ""
        Public Property CountryPrefix As String = ""
        Public Property RegionPrefix As String = ""
        Public Property Number As String = ""
        Public Property Place As String = ""
        Public Enum ParseStates
            ParseOK = 1
            ParseInvalid = 9
        End Enum
        Public Property ParseState As ParseStates

        ''' <summary>
        ''' Example: "+44", "20", "7946", "0000" gives "+44 (20) 7946-0000". Empty parts drop out
        ''' together with their separator.
        ''' </summary>
        Public ReadOnly Property CompleteNumber As String
            Get
                Dim pn As String = ""
                pn = Me.CountryPrefix.Trim
                If pn.Length > 0 AndAlso Me.RegionPrefix.Length > 0 Then pn &= " "
                If Me.RegionPrefix.Trim.Length > 0 Then pn &= "(" & Me.RegionPrefix.Trim & ")"
                If pn.Length > 0 AndAlso Me.Number.Length > 0 Then pn &= " "
                pn &= Me.Number.Trim
                If pn.Length > 0 AndAlso Me.Place.Length > 0 Then pn &= "-"
                pn &= Me.Place.Trim
                Return pn
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Breaks a raw phone number into its components
    ''' </summary>
    ''' <param name="rawNumber">Mixed phone number, possibly with extraneous characters.</param>
    ''' <returns>Phone number object</returns>
    Public Shared Function ParsePhoneNumber(rawNumber As String) As PhoneNumber

        Dim pn As New PhoneNumber
        Dim s As String = rawNumber

        ' Keeps digits, # * ( ) + - and whitespace. Parentheses are then padded with spaces so
        ' they split groups like spaces do. rawNumber must not be Nothing.
        s = System.Text.RegularExpressions.Regex.Replace(s, "[^0123456789#\*()+\-\s]", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        s = s.Replace("(", " (")
        s = s.Replace(")", ") ")
        s = s.Replace("  ", " ")
        s = s.Trim()

        ' country code
        If (s.StartsWith("+") Or s.StartsWith("00")) AndAlso s.Contains(" ") Then
            ' Only a number starting with + or 00 that contains a space gets a country prefix: the
            ' text before the first space, e.g. "0044" becomes "+44". A lone "+" is dropped.
            pn.CountryPrefix = s.Substring(0, s.IndexOf(" "))
            If pn.CountryPrefix.StartsWith("00") Then pn.CountryPrefix = "+" & pn.CountryPrefix.Substring(2)
            If pn.CountryPrefix.StartsWith("01") Then pn.CountryPrefix = "+" & pn.CountryPrefix.Substring(2)
            If pn.CountryPrefix.Trim = "+" Then pn.CountryPrefix = ""
            s = s.Substring(s.IndexOf(" ") + 1)
        End If

        ' region code
        If s.Contains("(") AndAlso s.Contains(")") AndAlso s.IndexOf("(") < s.IndexOf(")") Then
            ' A parenthesised group is taken as the region first. Otherwise the first
            ' space-separated group is used, e.g. "+44 (20) 7946-0000" gives region "20".
            s = s.Substring(s.IndexOf("(") + 1)
            pn.RegionPrefix = s.Substring(0, s.IndexOf(")"))
            s = s.Substring(s.IndexOf(")") + 1)
        ElseIf s.Contains(" ") Then
            pn.RegionPrefix = s.Substring(0, s.IndexOf(" "))
            s = s.Substring(s.IndexOf(" ") + 1)
        End If

        ' phone number
        If s.Contains("-") Then
            ' Text after the first hyphen becomes Place. The rest, with only digits, # and * kept,
            ' becomes Number.
            pn.Place = s.Substring(s.IndexOf("-") + 1)
            s = s.Substring(0, s.IndexOf("-"))
        End If
        pn.Number = s.Replace(" ", "")
        pn.Number = System.Text.RegularExpressions.Regex.Replace(pn.Number, "[^0123456789#\*]", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        Return pn
    End Function

    ''' <summary>
    ''' Removes trailing dots (and the blanks around them), so the text can be followed by its own
    ''' sentence end: "Error." gives "Error".
    ''' </summary>
    Public Shared Function StripDots(s As String) As String
        Return Conv.ToString(s, "").TrimEnd("."c, " "c)
    End Function

End Class

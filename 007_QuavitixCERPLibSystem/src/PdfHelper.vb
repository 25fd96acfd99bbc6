Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics

''' <summary>
''' Erzeugt PDF-Dokumente aus HTML-Vorlagen des Repositorys (pdf\templates\&lt;Sprache&gt;\).
''' </summary>
Public Class PdfHelper

    ''' <summary>
    ''' Fills the placeholders %KEY% of the template with the fields (HTML-encoded when
    ''' htmlEncodeValues is set) and writes the text of the page into a new PDF temp file named
    ''' targetfilename. The template is taken from templatefolder, or when that is empty from the
    ''' repository folder pdf\templates\languageDirectory. margin is in points.
    ''' </summary>
    Public Shared Function CreatePDFFromHTMLTemplate(ByVal template As String, ByVal targetfilename As String, ByVal fields As SortedList(Of String, String), Optional ByVal htmlEncodeValues As Boolean = False, Optional ByVal templatefolder As String = "", Optional ByVal languageDirectory As String = "language-default", Optional ByVal margin As Integer = 0) As TempFile
        If templatefolder.Length = 0 Then
            templatefolder = IO.Path.Combine(CERPRegistry.GetStringValue("Paths", "repository", "", CERPRegistry.Hives.UsePredefined), "pdf", "templates", languageDirectory)
        End If
        Dim html As String = IO.File.ReadAllText(IO.Path.Combine(templatefolder, template))
        If fields IsNot Nothing Then
            For Each f In fields
                html = html.Replace("%" & f.Key & "%", If(htmlEncodeValues, Web.HttpUtility.HtmlEncode(f.Value), f.Value))
            Next
        End If

        ' HTML to plain text: head, styles and scripts dropped, block ends become line breaks.
        Dim rx = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline
        html = Text.RegularExpressions.Regex.Replace(html, "<(head|style|script)\b.*?</\1>", "", rx)
        html = Text.RegularExpressions.Regex.Replace(html, "\s+", " ", rx)
        html = Text.RegularExpressions.Regex.Replace(html, "<br\s*/?>|</(p|div|tr|li|h\d|table)>", vbLf, rx)
        html = Text.RegularExpressions.Regex.Replace(html, "</t[dh]>", " ", rx)
        Dim lines = Web.HttpUtility.HtmlDecode(StringHelper.StripHTML(html)).Split(CChar(vbLf)).Select(Function(l) l.Trim)

        Dim result As New TempFile("", targetfilename)
        Dim doc As New PdfDocument()
        Dim font As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 10)
        Dim maxchars As Integer = CInt((595 - 2 * margin) / 5)
        Dim page As PdfPage = Nothing
        Dim y As Single = 842
        For Each l As String In lines
            Do
                If page Is Nothing OrElse y > 842 - margin - 14 Then
                    page = doc.Pages.Add()
                    y = margin
                End If
                Dim part As String = If(l.Length > maxchars, l.Substring(0, maxchars), l)
                page.Graphics.DrawString(part, font, PdfBrushes.Black, New PointF(margin, y))
                y += 14
                l = l.Substring(part.Length)
            Loop While l.Length > 0
        Next
        doc.Save(result.Path)
        doc.Close(True)
        Return result
    End Function

End Class

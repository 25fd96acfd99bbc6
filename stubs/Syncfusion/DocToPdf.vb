' Stand-in for the Syncfusion libraries (Syncfusion.DocToPDFConverter): lays out a Word document's body
' (paragraphs with their size, weight and alignment; tables as bordered grids) onto A4 pages with PDFsharp.
Imports PdfSharp.Drawing
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.Pdf
Imports Ox = DocumentFormat.OpenXml.Wordprocessing

Namespace Syncfusion.DocToPDFConverter
    Public Class DocToPDFConverterSettings
        Public Property PdfConformanceLevel As PdfConformanceLevel = PdfConformanceLevel.None
    End Class

    Public Class DocToPDFConverter
        Implements IDisposable
        ''' <summary>
        ''' Page geometry is fixed here: 56-point margins on a 595 × 842-point (A4) page, whereas
        ''' Syncfusion takes page size and margins from the document's section properties.
        ''' </summary>
        Private Const Margin As Double = 56
        Private Pdf As PdfDocument
        Private Doc As WordDocument
        Private G As XGraphics
        Private Y As Double
        Private Head, Foot As DocumentFormat.OpenXml.OpenXmlElement
        Public ReadOnly Property Settings As New DocToPDFConverterSettings

        ''' <summary>
        ''' Unlike Syncfusion, which keeps the document's own fonts, colors, page setup and other
        ''' body content, this stub draws only paragraphs and tables, in black Arial.
        ''' </summary>
        Public Function ConvertToPDF(doc As WordDocument) As PdfDocument
            Pdf = New PdfDocument(Settings.PdfConformanceLevel)
            Me.Doc = doc
            Head = Part(doc, True)
            Foot = Part(doc, False)
            NewPage()
            Dim w = 595 - 2 * Margin
            For Each el In doc.Body.ChildElements
                If TypeOf el Is Ox.Paragraph Then
                    Dim h = Para(CType(el, Ox.Paragraph), Margin, Y, w, False)
                    If Y + h > 842 - Margin Then NewPage()
                    Y += Para(CType(el, Ox.Paragraph), Margin, Y, w, True)
                ElseIf TypeOf el Is Ox.Table Then
                    For Each row In el.Elements(Of Ox.TableRow)
                        Dim cells = row.Elements(Of Ox.TableCell).ToList
                        ' Every column gets an equal share of the width and every cell gets a
                        ' black border, whereas Syncfusion uses the table's own column widths and
                        ' borders.
                        Dim cw = w / Math.Max(1, cells.Count)
                        Dim rh = cells.Select(Function(c) Cell(c, 0, 0, cw, False)).DefaultIfEmpty(0).Max + 4
                        If Y + rh > 842 - Margin Then NewPage()
                        For i = 0 To cells.Count - 1
                            Cell(cells(i), Margin + i * cw, Y, cw, True)
                            G.DrawRectangle(XPens.Black, Margin + i * cw, Y, cw, rh)
                        Next
                        Y += rh
                    Next
                End If
            Next
            Return Pdf
        End Function
        ''' <summary>The section's default header or footer (Nothing if it has none).</summary>
        Private Function Part(doc As WordDocument, header As Boolean) As DocumentFormat.OpenXml.OpenXmlElement
            ' Only the default header and footer are used; Syncfusion also honors first-page and
            ' even-page headers and footers.
            Dim r = doc.Body.Descendants(Of Ox.HeaderFooterReferenceType).FirstOrDefault(Function(x) (TypeOf x Is Ox.HeaderReference) = header AndAlso (x.Type Is Nothing OrElse x.Type.Value = Ox.HeaderFooterValues.Default))
            Return If(r Is Nothing, Nothing, doc.Pkg.MainDocumentPart.GetPartById(r.Id).RootElement)
        End Function
        Private Sub NewPage()
            G = Pdf.Pages.Add().Graphics.G
            Dim hy = 20.0, fy = 842 - Margin + 10
            For Each p In If(Head?.Elements(Of Ox.Paragraph), {})
                hy += Para(p, Margin, hy, 595 - 2 * Margin, True)
            Next
            For Each p In If(Foot?.Elements(Of Ox.Paragraph), {})
                fy += Para(p, Margin, fy, 595 - 2 * Margin, True)
            Next
            Y = Math.Max(Margin, hy)
        End Sub
        Private Function Cell(c As Ox.TableCell, x As Double, y As Double, w As Double, draw As Boolean) As Double
            Dim h = 2.0
            For Each p In c.Elements(Of Ox.Paragraph)
                h += Para(p, x + 3, y + h, w - 6, draw)
            Next
            Return h
        End Function
        ''' <summary>Draws (or only measures) a paragraph word-wrapped into the width, and its pictures below; gives its height.</summary>
        Private Function Para(p As Ox.Paragraph, x As Double, y As Double, w As Double, draw As Boolean) As Double
            Dim sb As New Text.StringBuilder
            For Each e In p.Descendants
                If TypeOf e Is Ox.Text Then sb.Append(CType(e, Ox.Text).Text)
                If TypeOf e Is Ox.Break Then sb.Append(vbLf)
                If TypeOf e Is Ox.TabChar Then sb.Append("    ")
            Next
            ' The first run's size and bold apply to the whole paragraph, and italic, underline
            ' and color are ignored, whereas Syncfusion formats each run on its own.
            Dim rp = p.Descendants(Of Ox.RunProperties).FirstOrDefault
            Dim size = If(rp?.FontSize?.Val Is Nothing, 11, Val(rp.FontSize.Val.Value) / 2)
            Dim font As New XFont("Arial", size, If(rp?.Bold IsNot Nothing, XFontStyleEx.Bold, XFontStyleEx.Regular))
            Dim sp = p.ParagraphProperties?.SpacingBetweenLines
            Dim h = Val(sp?.Before?.Value) / 20, lh = font.GetHeight
            Dim jc = p.ParagraphProperties?.Justification?.Val?.Value
            For Each hard In sb.ToString.Split(CChar(vbLf))
                Dim line = ""
                For Each word In (hard & " ").Split(" "c)
                    Dim t = If(line = "", word, line & " " & word)
                    If line <> "" AndAlso G.MeasureString(t, font).Width > w Then
                        If draw Then Put(line, font, x, y + h, w, jc)
                        h += lh
                        t = word
                    End If
                    line = t
                Next
                If draw Then Put(line, font, x, y + h, w, jc)
                h += lh
            Next
            For Each b In p.Descendants(Of DocumentFormat.OpenXml.Drawing.Blip)
                Dim ext = b.Ancestors(Of Ox.Drawing).FirstOrDefault?.Descendants(Of DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent).FirstOrDefault
                Dim ih = If(ext Is Nothing, 72, ext.Cy.Value / 12700.0)
                If draw Then
                    Dim ms As New IO.MemoryStream
                    Doc.PartOf(p.Ancestors.Last).GetPartById(b.Embed.Value).GetStream.CopyTo(ms)
                    ms.Position = 0
                    G.DrawImage(XImage.FromStream(ms), x, y + h, If(ext Is Nothing, 72, ext.Cx.Value / 12700.0), ih)
                End If
                h += ih
            Next
            Return h + If(sp?.After Is Nothing, 6, Val(sp.After.Value) / 20)
        End Function
        Private Sub Put(s As String, font As XFont, x As Double, y As Double, w As Double, jc As Ox.JustificationValues?)
            Dim dx = If(jc = Ox.JustificationValues.Center, (w - G.MeasureString(s, font).Width) / 2, If(jc = Ox.JustificationValues.Right, w - G.MeasureString(s, font).Width, 0))
            G.DrawString(s, font, XBrushes.Black, x + dx, y, XStringFormats.TopLeft)
        End Sub
        ''' <summary>
        ''' Dispose does nothing in this stub.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

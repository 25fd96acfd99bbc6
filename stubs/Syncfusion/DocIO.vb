' Stand-in for the Syncfusion libraries (Syncfusion.DocIO, DocIO.DLS): a Word document is read and written as a
' real .docx through DocumentFormat.OpenXml; the classes below are views onto its XML.
Imports System.IO
Imports System.Text.RegularExpressions
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports Ox = DocumentFormat.OpenXml.Wordprocessing

Namespace Syncfusion.DocIO
    Public Enum FormatType
        Docx
        Rtf
        Txt
        Html
    End Enum
    Public Enum FieldType
        FieldMergeField
    End Enum
    Public Enum XHTMLValidationType
        None
        Transitional
    End Enum
End Namespace

Namespace Syncfusion.DocIO.DLS
    Public Enum EntityType
        TextRange
        Field
        BookmarkStart
        BookmarkEnd
        Picture
    End Enum
    Public Enum BorderStyle
        None
        [Single]
    End Enum
    Public Enum VerticalAlignment
        Top
        Middle
    End Enum
    Public Enum HorizontalAlignment
        Left
        Center
    End Enum
    Public Enum TextWrappingStyle
        Inline
        Square
    End Enum

    Public Interface IWSection
        ReadOnly Property PageSetup As WPageSetup
        ReadOnly Property Body As WTextBody
        Function AddParagraph() As IWParagraph
    End Interface
    Public Interface IWParagraph
        ReadOnly Property ParagraphFormat As WParagraphFormat
        ReadOnly Property ChildEntities As ParagraphItemCollection
        Function AppendText(text As String) As IWTextRange
        Function AppendField(name As String, type As FieldType) As WField
    End Interface
    Public Interface IWTextRange
        ReadOnly Property CharacterFormat As WCharacterFormat
    End Interface
    Public Interface IWTable
        ReadOnly Property Rows As List(Of WTableRow)
        Sub ResetCells(rows As Integer, columns As Integer, format As RowFormat, cellWidth As Single)
    End Interface

    ''' <summary>A Word document held in memory as a .docx package.</summary>
    Public Class WordDocument
        Implements IDisposable
        Friend Pkg As WordprocessingDocument
        Private ReadOnly Bookmarks As New Dictionary(Of String, Integer)
        Public ReadOnly Property MailMerge As MailMerge

        Public Sub New()
            Pkg = WordprocessingDocument.Create(New MemoryStream, WordprocessingDocumentType.Document)
            Pkg.AddMainDocumentPart().Document = New Ox.Document(New Ox.Body(New Ox.SectionProperties(New Ox.PageSize With {.Width = 11906, .Height = 16838}, New Ox.PageMargin With {.Top = 1417, .Bottom = 1134, .Left = 1417, .Right = 1417})))
            MailMerge = New MailMerge(Me)
        End Sub
        Public Sub New(path As String)
            ' Opening by path picks the format from the extension alone: ".txt" and ".rtf" are
            ' read as text, and any other file, HTML included, is opened as a .docx package,
            ' whereas Syncfusion detects the format itself.
            Me.New(New MemoryStream(File.ReadAllBytes(path)), If(path.ToLower.EndsWith(".txt"), FormatType.Txt, If(path.ToLower.EndsWith(".rtf"), FormatType.Rtf, FormatType.Docx)))
        End Sub
        ''' <summary>
        ''' The validation argument is ignored in this stub.
        ''' </summary>
        Public Sub New(stream As Stream, type As FormatType, Optional validation As XHTMLValidationType = XHTMLValidationType.None)
            Me.New()
            Dim text = New StreamReader(stream).ReadToEnd
            Select Case type
                Case FormatType.Html : LoadHtml(text)
                Case FormatType.Txt : LoadText(text)
                ' RTF is not parsed as Syncfusion does it; control words, groups and tables are
                ' stripped by pattern and what is left is loaded as plain paragraphs, so all
                ' formatting is lost.
                Case FormatType.Rtf : LoadText(Regex.Replace(Regex.Replace(Regex.Replace(text, "\{\\\*[^{}]*\}|\{\\fonttbl.*?\}\}|\{\\colortbl[^}]*\}", ""), "\\pard?\b", vbLf), "\\'[0-9a-f]{2}|\\[a-z]+-?\d* ?|[{}]|\r|\n(?=\n)", ""))
                Case Else
                    Pkg.Dispose()
                    Dim ms As New MemoryStream
                    stream.Position = 0
                    stream.CopyTo(ms)
                    Pkg = WordprocessingDocument.Open(ms, True)
            End Select
        End Sub
        Private Sub LoadText(text As String)
            For Each l In text.Replace(vbCr, "").Split(CChar(vbLf))
                Sections(0).AddParagraph().AppendText(l)
            Next
        End Sub
        ''' <summary>Paragraph-level HTML: block tags and br start paragraphs, b/strong make bold runs.</summary>
        Private Sub LoadHtml(html As String)
            html = Regex.Replace(html, "<(head|style|script)[\s\S]*?</\1>", "", RegexOptions.IgnoreCase)
            For Each block In Regex.Split(html, "<br\s*/?>|</?(p|div|li|h\d|tr)\b[^>]*>", RegexOptions.IgnoreCase)
                If block Is Nothing OrElse Regex.IsMatch(block, "^(p|div|li|h\d|tr)$", RegexOptions.IgnoreCase) OrElse block.Trim = "" Then Continue For
                Dim p = Sections(0).AddParagraph(), bold = False
                For Each part In Regex.Split(block, "(<[^>]+>)")
                    If part.StartsWith("<") Then
                        If Regex.IsMatch(part, "^</?(b|strong)\b", RegexOptions.IgnoreCase) Then bold = Not part.StartsWith("</")
                    ElseIf part <> "" Then
                        p.AppendText(Net.WebUtility.HtmlDecode(Regex.Replace(part, "\s+", " "))).CharacterFormat.Bold = bold
                    End If
                Next
            Next
        End Sub

        Friend ReadOnly Property Body As Ox.Body
            Get
                Return Pkg.MainDocumentPart.Document.Body
            End Get
        End Property
        ''' <summary>The document's body and its headers and footers.</summary>
        Friend Function Roots() As IEnumerable(Of OpenXmlElement)
            Dim l As New List(Of OpenXmlElement) From {Body}
            l.AddRange(Pkg.MainDocumentPart.HeaderParts.Select(Function(h) CType(h.Header, OpenXmlElement)))
            l.AddRange(Pkg.MainDocumentPart.FooterParts.Select(Function(f) CType(f.Footer, OpenXmlElement)))
            Return l
        End Function
        ''' <summary>The part (document, header or footer) whose XML has this root.</summary>
        Friend Function PartOf(root As OpenXmlElement) As OpenXmlPart
            Dim main = Pkg.MainDocumentPart
            Return If(main.Document Is root, main, If(CType(main.HeaderParts.FirstOrDefault(Function(h) h.Header Is root), OpenXmlPart), main.FooterParts.First(Function(f) f.Footer Is root)))
        End Function
        Friend Function BookmarkId(name As String) As String
            If Not Bookmarks.ContainsKey(name) Then Bookmarks(name) = 100000 + Bookmarks.Count
            Return Bookmarks(name).ToString
        End Function

        ''' <summary>The whole body as one section.</summary>
        Public ReadOnly Property Sections As List(Of WSection)
            Get
                Return New List(Of WSection) From {New WSection(Me)}
            End Get
        End Property
        ''' <summary>
        ''' Adds nothing here: it returns the single existing section, where Syncfusion appends a
        ''' new section to the document.
        ''' </summary>
        Public Function AddSection() As IWSection
            Return Sections(0)
        End Function

        ''' <summary>
        ''' Only Rtf gets its own output in this stub; Txt and Html are still written as a .docx
        ''' package, unlike Syncfusion, which writes the chosen format.
        ''' </summary>
        Public Sub Save(path As String, Optional type As FormatType = FormatType.Docx)
            Using fs As New FileStream(path, FileMode.Create)
                Save(fs, type)
            End Using
        End Sub
        Public Sub Save(stream As Stream, type As FormatType)
            If type = FormatType.Rtf Then
                Dim w As New StreamWriter(stream, Text.Encoding.ASCII)
                w.Write(ToRtf())
                w.Flush()
                Return
            End If
            For Each tc In Body.Descendants(Of Ox.TableCell).Where(Function(c) Not c.Elements(Of Ox.Paragraph).Any).ToList
                tc.AppendChild(New Ox.Paragraph)
            Next
            Dim ms As New MemoryStream
            Using c = CType(Pkg.Clone(ms), WordprocessingDocument)
                c.ChangeDocumentType(WordprocessingDocumentType.Document)
            End Using
            Dim b = ms.ToArray
            stream.Write(b, 0, b.Length)
        End Sub
        ''' <summary>
        ''' The RTF written here keeps only run text, bold and paragraph breaks; tables, fonts,
        ''' sizes, colours, pictures, headers and footers are left out.
        ''' </summary>
        Private Function ToRtf() As String
            Dim sb As New Text.StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs20 ")
            For Each p In Body.Descendants(Of Ox.Paragraph)
                For Each r In p.Descendants(Of Ox.Run)
                    Dim t = String.Concat(r.Elements(Of Ox.Text).Select(Function(x) x.Text))
                    Dim esc = String.Concat(t.Select(Function(ch) If(ch = "\"c OrElse ch = "{"c OrElse ch = "}"c, "\" & ch, If(AscW(ch) > 127, "\u" & AscW(ch) & "?", CStr(ch)))))
                    sb.Append(If(r.RunProperties?.Bold IsNot Nothing, "{\b " & esc & "}", esc))
                Next
                sb.Append("\par" & vbCrLf)
            Next
            Return sb.Append("}").ToString
        End Function
        ''' <summary>
        ''' Does nothing in this stub; only Dispose releases the package.
        ''' </summary>
        Public Sub Close()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Pkg.Dispose()
        End Sub
    End Class

    Public Class WTextBody
        Friend ReadOnly Doc As WordDocument
        Friend ReadOnly El As OpenXmlCompositeElement
        Friend Sub New(doc As WordDocument, el As OpenXmlCompositeElement)
            Me.Doc = doc
            Me.El = el
        End Sub
        ''' <summary>
        ''' A paragraph is an ooxml w:p that is a direct child of the body or cell; paragraphs
        ''' inside tables are not counted here, matching Syncfusion, which also lists them only
        ''' under the table's cells.
        ''' </summary>
        Public ReadOnly Property Paragraphs As New WParagraphCollection(Me)
        Public ReadOnly Property LastParagraph As WParagraph
            Get
                Return Paragraphs(Paragraphs.Count - 1)
            End Get
        End Property
        Friend Sub Add(e As OpenXmlElement)
            If TypeOf El.LastChild Is Ox.SectionProperties Then El.InsertBefore(e, El.LastChild) Else El.AppendChild(e)
        End Sub
        Public Function AddParagraph() As IWParagraph
            Dim p As New Ox.Paragraph
            Add(p)
            Return New WParagraph(Doc, p)
        End Function
        Public Function AddTable() As IWTable
            Dim t As New Ox.Table(New Ox.TableProperties(New Ox.TableWidth With {.Type = Ox.TableWidthUnitValues.Auto, .Width = "0"}))
            Add(t)
            Return New WTable(Doc, t)
        End Function
    End Class

    Public Class WParagraphCollection
        Implements IEnumerable
        Private ReadOnly Owner As WTextBody
        Friend Sub New(owner As WTextBody)
            Me.Owner = owner
        End Sub
        Private Function List() As List(Of Ox.Paragraph)
            Return Owner.El.Elements(Of Ox.Paragraph).ToList
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As WParagraph
            Get
                Return New WParagraph(Owner.Doc, List(index))
            End Get
        End Property
        Public Sub RemoveAt(index As Integer)
            List(index).Remove()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.Select(Function(p) New WParagraph(Owner.Doc, p)).GetEnumerator
        End Function
    End Class

    Public Class WSection
        Inherits WTextBody
        Implements IWSection
        Friend Sub New(doc As WordDocument)
            MyBase.New(doc, doc.Body)
        End Sub
        Public ReadOnly Property Body As WTextBody Implements IWSection.Body
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property PageSetup As New WPageSetup(Me) Implements IWSection.PageSetup
        Public ReadOnly Property HeadersFooters As New WHeadersFooters(Me)
        Private Function AddParagraph1() As IWParagraph Implements IWSection.AddParagraph
            Return AddParagraph()
        End Function
        Friend ReadOnly Property SectPr As Ox.SectionProperties
            Get
                If Doc.Body.Elements(Of Ox.SectionProperties).LastOrDefault Is Nothing Then Doc.Body.AppendChild(New Ox.SectionProperties)
                Return Doc.Body.Elements(Of Ox.SectionProperties).Last
            End Get
        End Property
    End Class

    Public Class WPageSetup
        Public ReadOnly Property Margins As WMargins
        Friend Sub New(s As WSection)
            Margins = New WMargins(s)
        End Sub
    End Class
    Public Class WMargins
        Private ReadOnly S As WSection
        Friend Sub New(s As WSection)
            Me.S = s
        End Sub
        Public WriteOnly Property All As Single
            Set(value As Single)
                Dim t = CInt(value * 20)
                S.SectPr.RemoveAllChildren(Of Ox.PageMargin)()
                S.SectPr.InsertAfter(New Ox.PageMargin With {.Top = t, .Bottom = t, .Left = CUInt(t), .Right = CUInt(t)}, S.SectPr.Elements(Of Ox.PageSize).FirstOrDefault)
            End Set
        End Property
    End Class

    ''' <summary>The section's headers and footers; one is made (with its part) when first asked for.</summary>
    Public Class WHeadersFooters
        Private ReadOnly S As WSection
        Friend Sub New(s As WSection)
            Me.S = s
        End Sub
        Public ReadOnly Property Header As WTextBody
            Get
                Return Part(True, Ox.HeaderFooterValues.Default)
            End Get
        End Property
        Public ReadOnly Property Footer As WTextBody
            Get
                Return Part(False, Ox.HeaderFooterValues.Default)
            End Get
        End Property
        Public ReadOnly Property FirstPageHeader As WTextBody
            Get
                Return Part(True, Ox.HeaderFooterValues.First)
            End Get
        End Property
        Public ReadOnly Property FirstPageFooter As WTextBody
            Get
                Return Part(False, Ox.HeaderFooterValues.First)
            End Get
        End Property
        Private Function Part(header As Boolean, type As Ox.HeaderFooterValues) As WTextBody
            Dim main = S.Doc.Pkg.MainDocumentPart
            Dim refs = S.SectPr.Elements(Of Ox.HeaderFooterReferenceType).Where(Function(r) (TypeOf r Is Ox.HeaderReference) = header AndAlso If(r.Type Is Nothing, Ox.HeaderFooterValues.Default, r.Type.Value) = type)
            Dim id = refs.FirstOrDefault?.Id?.Value
            If id Is Nothing Then
                Dim p As OpenXmlPart
                If header Then
                    Dim hp = main.AddNewPart(Of HeaderPart)()
                    hp.Header = New Ox.Header(New Ox.Paragraph)
                    p = hp
                    S.SectPr.InsertAt(New Ox.HeaderReference With {.Type = type, .Id = main.GetIdOfPart(p)}, 0)
                Else
                    Dim fp = main.AddNewPart(Of FooterPart)()
                    fp.Footer = New Ox.Footer(New Ox.Paragraph)
                    p = fp
                    S.SectPr.InsertAt(New Ox.FooterReference With {.Type = type, .Id = main.GetIdOfPart(p)}, 0)
                End If
                If type = Ox.HeaderFooterValues.First AndAlso S.SectPr.Elements(Of Ox.TitlePage).Count = 0 Then
                    Dim after = S.SectPr.ChildElements.LastOrDefault(Function(e) Not (TypeOf e Is Ox.TextDirection OrElse TypeOf e Is Ox.BiDi OrElse TypeOf e Is Ox.GutterOnRight OrElse TypeOf e Is Ox.DocGrid OrElse TypeOf e Is Ox.PrinterSettingsReference))
                    S.SectPr.InsertAfter(New Ox.TitlePage, after)
                End If
                id = main.GetIdOfPart(p)
            End If
            Return New WTextBody(S.Doc, CType(main.GetPartById(id).RootElement, OpenXmlCompositeElement))
        End Function
    End Class

    Public Class WParagraph
        Implements IWParagraph
        Friend ReadOnly Doc As WordDocument
        Friend ReadOnly El As Ox.Paragraph
        Friend Sub New(doc As WordDocument, el As Ox.Paragraph)
            Me.Doc = doc
            Me.El = el
        End Sub
        Public ReadOnly Property Items As New ParagraphItemCollection(Me)
        Public ReadOnly Property ChildEntities As ParagraphItemCollection Implements IWParagraph.ChildEntities
            Get
                Return Items
            End Get
        End Property
        Public ReadOnly Property Text As String
            Get
                Return String.Concat(El.Descendants(Of Ox.Text).Select(Function(t) t.Text))
            End Get
        End Property
        Public ReadOnly Property ParagraphFormat As New WParagraphFormat(Me) Implements IWParagraph.ParagraphFormat
        Public Function AppendText(text As String) As IWTextRange Implements IWParagraph.AppendText
            Dim r As New WTextRange(Doc)
            r.Text = text
            El.AppendChild(r.Els(0))
            Return r
        End Function
        Public Function AppendField(name As String, type As FieldType) As WField Implements IWParagraph.AppendField
            Dim f As New Ox.SimpleField(New Ox.Run(New Ox.Text("«" & name & "»"))) With {.Instruction = " MERGEFIELD " & name & " \* MERGEFORMAT "}
            El.AppendChild(f)
            Return New WField(Doc, f)
        End Function
        Friend ReadOnly Property PPr As Ox.ParagraphProperties
            Get
                If El.ParagraphProperties Is Nothing Then El.PrependChild(New Ox.ParagraphProperties)
                Return El.ParagraphProperties
            End Get
        End Property
    End Class

    Public Class WParagraphFormat
        Private ReadOnly P As WParagraph
        Friend Sub New(p As WParagraph)
            Me.P = p
        End Sub
        Private ReadOnly Property Spacing As Ox.SpacingBetweenLines
            Get
                If P.PPr.SpacingBetweenLines Is Nothing Then P.PPr.SpacingBetweenLines = New Ox.SpacingBetweenLines
                Return P.PPr.SpacingBetweenLines
            End Get
        End Property
        Public Property BeforeSpacing As Single
            Get
                Return CSng(Val(Spacing.Before?.Value) / 20)
            End Get
            Set(value As Single)
                Spacing.Before = CInt(value * 20).ToString
            End Set
        End Property
        Public Property AfterSpacing As Single
            Get
                Return CSng(Val(Spacing.After?.Value) / 20)
            End Get
            Set(value As Single)
                Spacing.After = CInt(value * 20).ToString
            End Set
        End Property
        Public WriteOnly Property HorizontalAlignment As HorizontalAlignment
            Set(value As HorizontalAlignment)
                P.PPr.Justification = New Ox.Justification With {.Val = {Ox.JustificationValues.Left, Ox.JustificationValues.Center}(value)}
            End Set
        End Property
    End Class

    ''' <summary>Runs, fields (simple or begin..end), bookmark marks and pictures of a paragraph, read from its XML each time.</summary>
    Public Class ParagraphItemCollection
        Private ReadOnly P As WParagraph
        Friend Sub New(p As WParagraph)
            Me.P = p
        End Sub
        Friend Function List() As List(Of ParagraphItem)
            Dim res As New List(Of ParagraphItem), cur As WField = Nothing, depth = 0
            For Each c In P.El.ChildElements
                If cur IsNot Nothing Then
                    cur.Els.Add(c)
                    For Each fc In c.Elements(Of Ox.FieldChar)
                        depth += If(fc.FieldCharType.Value = Ox.FieldCharValues.Begin, 1, If(fc.FieldCharType.Value = Ox.FieldCharValues.End, -1, 0))
                    Next
                    If depth = 0 Then cur = Nothing
                ElseIf TypeOf c Is Ox.Run AndAlso c.Elements(Of Ox.FieldChar).Any(Function(f) f.FieldCharType.Value = Ox.FieldCharValues.Begin) Then
                    cur = New WField(P.Doc, c)
                    depth = 1
                    res.Add(cur)
                ElseIf TypeOf c Is Ox.SimpleField Then
                    res.Add(New WField(P.Doc, c))
                ElseIf TypeOf c Is Ox.Run Then
                    res.Add(New WTextRange(P.Doc, c))
                ElseIf TypeOf c Is Ox.BookmarkStart Then
                    res.Add(New BookmarkStart(P.Doc, c))
                ElseIf TypeOf c Is Ox.BookmarkEnd Then
                    res.Add(New BookmarkEnd(P.Doc, c))
                End If
            Next
            Return res
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ParagraphItem
            Get
                Return List(index)
            End Get
        End Property
        Public Sub Remove(item As ParagraphItem)
            For Each e In item.Els
                e.Remove()
            Next
        End Sub
        Public Sub Insert(index As Integer, item As ParagraphItem)
            Dim l = List()
            item.Attach(P)
            For Each e In item.Els
                If index < l.Count Then P.El.InsertBefore(e, l(index).Els(0)) Else P.El.AppendChild(e)
            Next
        End Sub
        Public Sub Add(item As ParagraphItem)
            Insert(Count, item)
        End Sub
    End Class

    Public MustInherit Class ParagraphItem
        Friend ReadOnly Doc As WordDocument
        Friend ReadOnly Els As New List(Of OpenXmlElement)
        Protected Sub New(doc As WordDocument, el As OpenXmlElement)
            Me.Doc = doc
            Els.Add(el)
        End Sub
        Public MustOverride ReadOnly Property EntityType As EntityType
        Friend Overridable Sub Attach(p As WParagraph)
        End Sub
    End Class

    Public Class WTextRange
        Inherits ParagraphItem
        Implements IWTextRange
        Public Sub New(doc As WordDocument)
            MyBase.New(doc, New Ox.Run)
        End Sub
        Friend Sub New(doc As WordDocument, el As OpenXmlElement)
            MyBase.New(doc, el)
        End Sub
        Public Overrides ReadOnly Property EntityType As EntityType = EntityType.TextRange
        Public Property Text As String
            Get
                Return String.Concat(Els(0).Elements(Of Ox.Text).Select(Function(t) t.Text))
            End Get
            Set(value As String)
                Dim r = CType(Els(0), Ox.Run)
                r.RemoveAllChildren(Of Ox.Text)()
                r.RemoveAllChildren(Of Ox.Break)()
                Dim lines = value.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                For i = 0 To lines.Length - 1
                    If i > 0 Then r.AppendChild(New Ox.Break)
                    r.AppendChild(New Ox.Text(lines(i)) With {.Space = SpaceProcessingModeValues.Preserve})
                Next
            End Set
        End Property
        Public ReadOnly Property CharacterFormat As New WCharacterFormat(CType(Els(0), Ox.Run)) Implements IWTextRange.CharacterFormat
    End Class

    Public Class WCharacterFormat
        Private ReadOnly R As Ox.Run
        Friend Sub New(r As Ox.Run)
            Me.R = r
        End Sub
        Private ReadOnly Property RPr As Ox.RunProperties
            Get
                If R.RunProperties Is Nothing Then R.PrependChild(New Ox.RunProperties)
                Return R.RunProperties
            End Get
        End Property
        Public WriteOnly Property Bold As Boolean
            Set(value As Boolean)
                RPr.Bold = If(value, New Ox.Bold, Nothing)
            End Set
        End Property
        Public WriteOnly Property FontName As String
            Set(value As String)
                RPr.RunFonts = New Ox.RunFonts With {.Ascii = value, .HighAnsi = value, .ComplexScript = value}
            End Set
        End Property
        Public WriteOnly Property FontSize As Single
            Set(value As Single)
                RPr.FontSize = New Ox.FontSize With {.Val = CInt(value * 2).ToString}
            End Set
        End Property
        Public WriteOnly Property TextColor As Color
            Set(value As Color)
                RPr.Color = New Ox.Color With {.Val = (value.ToArgb And &HFFFFFF).ToString("X6")}
            End Set
        End Property
    End Class

    ''' <summary>A field: a w:fldSimple, or the runs from its begin mark to its end mark.</summary>
    Public Class WField
        Inherits ParagraphItem
        Friend Sub New(doc As WordDocument, el As OpenXmlElement)
            MyBase.New(doc, el)
        End Sub
        Public Overrides ReadOnly Property EntityType As EntityType = EntityType.Field
        Public ReadOnly Property FieldCode As String
            Get
                If TypeOf Els(0) Is Ox.SimpleField Then Return CType(Els(0), Ox.SimpleField).Instruction.Value.Trim
                Return String.Concat(Els.SelectMany(Function(e) e.Elements(Of Ox.FieldCode)).Select(Function(c) c.Text)).Trim
            End Get
        End Property
        ''' <summary>The merge field's name ("" for other fields).</summary>
        Friend ReadOnly Property MergeName As String
            Get
                Dim m = Regex.Match(FieldCode, "^MERGEFIELD\s+(""([^""]*)""|(\S+))", RegexOptions.IgnoreCase)
                Return If(m.Success, m.Groups(2).Value & m.Groups(3).Value, "")
            End Get
        End Property
        ''' <summary>Puts a run with the text (in the field result's look) where the field stood.</summary>
        Friend Sub Replace(text As String)
            Dim rpr = Els.SelectMany(Function(e) e.Descendants(Of Ox.Run)).Where(Function(r) r.Elements(Of Ox.Text).Any).Select(Function(r) r.RunProperties).FirstOrDefault
            Dim nr As New WTextRange(Doc)
            If rpr IsNot Nothing Then nr.Els(0).AppendChild(rpr.CloneNode(True))
            nr.Text = text
            Els(0).InsertBeforeSelf(nr.Els(0))
            For Each e In Els
                e.Remove()
            Next
        End Sub
    End Class

    Public Class BookmarkStart
        Inherits ParagraphItem
        Public Sub New(doc As WordDocument, name As String)
            MyBase.New(doc, New Ox.BookmarkStart With {.Name = name, .Id = doc.BookmarkId(name)})
        End Sub
        Friend Sub New(doc As WordDocument, el As OpenXmlElement)
            MyBase.New(doc, el)
        End Sub
        Public Overrides ReadOnly Property EntityType As EntityType = EntityType.BookmarkStart
    End Class

    Public Class BookmarkEnd
        Inherits ParagraphItem
        Public Sub New(doc As WordDocument, name As String)
            MyBase.New(doc, New Ox.BookmarkEnd With {.Id = doc.BookmarkId(name)})
        End Sub
        Friend Sub New(doc As WordDocument, el As OpenXmlElement)
            MyBase.New(doc, el)
        End Sub
        Public Overrides ReadOnly Property EntityType As EntityType = EntityType.BookmarkEnd
    End Class

    ''' <summary>A floating picture; its image goes into the part (document, header or footer) it is added to.</summary>
    Public Class WPicture
        Inherits ParagraphItem
        Private Png As Byte()
        Private Size As Size
        Public Property TextWrappingStyle As TextWrappingStyle = TextWrappingStyle.Inline
        Public Property HorizontalPosition As Single
        Public Property VerticalPosition As Single
        Public Property Rotation As Single
        Public Sub New(doc As WordDocument)
            MyBase.New(doc, New Ox.Run)
        End Sub
        Public Overrides ReadOnly Property EntityType As EntityType = EntityType.Picture
        Public Sub LoadImage(img As Image)
            Dim ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            Png = ms.ToArray
            Size = img.Size
        End Sub
        Friend Overrides Sub Attach(p As WParagraph)
            Dim part As Object = Doc.PartOf(p.El.Ancestors.Last)
            Dim ip As ImagePart = part.AddImagePart(ImagePartType.Png)
            ip.FeedData(New MemoryStream(Png))
            Dim cx = Size.Width * 9525L, cy = Size.Height * 9525L, id = New Random().Next(1000, 100000)
            Dim pic = "<a:graphic xmlns:a=""http://schemas.openxmlformats.org/drawingml/2006/main""><a:graphicData uri=""http://schemas.openxmlformats.org/drawingml/2006/picture""><pic:pic xmlns:pic=""http://schemas.openxmlformats.org/drawingml/2006/picture""><pic:nvPicPr><pic:cNvPr id=""0"" name=""image.png""/><pic:cNvPicPr/></pic:nvPicPr><pic:blipFill><a:blip r:embed=""" & part.GetIdOfPart(ip) & """ xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""/><a:stretch><a:fillRect/></a:stretch></pic:blipFill><pic:spPr><a:xfrm rot=""" & CInt(Rotation * 60000) & """><a:off x=""0"" y=""0""/><a:ext cx=""" & cx & """ cy=""" & cy & """/></a:xfrm><a:prstGeom prst=""rect""><a:avLst/></a:prstGeom></pic:spPr></pic:pic></a:graphicData></a:graphic>"
            Dim ext = "<wp:extent cx=""" & cx & """ cy=""" & cy & """/><wp:effectExtent l=""0"" t=""0"" r=""0"" b=""0""/>"
            Dim docPr = "<wp:docPr id=""" & id & """ name=""Picture " & id & """/>"
            Dim wp = "xmlns:wp=""http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing"""
            Dim drawing = If(TextWrappingStyle = TextWrappingStyle.Inline,
                "<wp:inline " & wp & ">" & ext & docPr & pic & "</wp:inline>",
                "<wp:anchor " & wp & " distT=""0"" distB=""0"" distL=""114300"" distR=""114300"" simplePos=""0"" relativeHeight=""251659264"" behindDoc=""0"" locked=""0"" layoutInCell=""1"" allowOverlap=""1""><wp:simplePos x=""0"" y=""0""/><wp:positionH relativeFrom=""column""><wp:posOffset>" & CLng(HorizontalPosition * 12700) & "</wp:posOffset></wp:positionH><wp:positionV relativeFrom=""paragraph""><wp:posOffset>" & CLng(VerticalPosition * 12700) & "</wp:posOffset></wp:positionV>" & ext & "<wp:wrapSquare wrapText=""bothSides""/>" & docPr & pic & "</wp:anchor>")
            Els(0).AppendChild(New Ox.Drawing With {.InnerXml = drawing})
        End Sub
    End Class

    Public Class BookmarksNavigator
        Private ReadOnly Doc As WordDocument
        Private Current As String
        Public Sub New(doc As WordDocument)
            Me.Doc = doc
        End Sub
        ''' <summary>
        ''' This stub only checks that the bookmark exists in the body, headers or footers and
        ''' remembers its name, and it has no members for reading or replacing bookmark content.
        ''' </summary>
        Public Sub MoveToBookmark(name As String)
            If Not Doc.Roots.Any(Function(r) r.Descendants(Of Ox.BookmarkStart).Any(Function(b) b.Name?.Value = name)) Then Throw New ArgumentException("Bookmark not found: " & name)
            Current = name
        End Sub
    End Class

    ''' <summary>Fills merge fields: Execute by name, ExecuteGroup repeats the TableStart:name..TableEnd:name region per row.</summary>
    Public Class MailMerge
        Private ReadOnly Doc As WordDocument
        Friend Sub New(doc As WordDocument)
            Me.Doc = doc
        End Sub
        Private Function Fields(roots As IEnumerable(Of OpenXmlElement)) As List(Of WField)
            Return roots.SelectMany(Function(r) If(TypeOf r Is Ox.Paragraph, {CType(r, Ox.Paragraph)}, r.Descendants(Of Ox.Paragraph))).ToList _
                .SelectMany(Function(p) New WParagraph(Doc, p).Items.List.OfType(Of WField)).ToList
        End Function
        Public Function GetMergeFieldNames() As String()
            Return Fields(Doc.Roots).Select(Function(f) f.MergeName).Where(Function(n) n <> "").Distinct.ToArray
        End Function
        Public Sub Execute(names As String(), values As String())
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To names.Length - 1
                d(names(i)) = values(i)
            Next
            For Each f In Fields(Doc.Roots)
                If d.ContainsKey(f.MergeName) Then f.Replace(d(f.MergeName))
            Next
        End Sub
        ''' <summary>
        ''' A region is filled only when its start and end fields sit in the same parent, either as
        ''' two rows of one table or as two elements of one body; other layouts are silently
        ''' skipped, and nested groups are not handled.
        ''' </summary>
        Public Sub ExecuteGroup(table As DataTable)
            Dim all = Fields(Doc.Roots)
            Dim fs = all.FirstOrDefault(Function(f) f.MergeName.Equals("TableStart:" & table.TableName, StringComparison.OrdinalIgnoreCase))
            Dim fe = all.FirstOrDefault(Function(f) f.MergeName.Equals("TableEnd:" & table.TableName, StringComparison.OrdinalIgnoreCase))
            If fs Is Nothing OrElse fe Is Nothing Then Return
            Dim a As OpenXmlElement = fs.Els(0).Parent, b As OpenXmlElement = fe.Els(0).Parent
            Dim ra = a.Ancestors(Of Ox.TableRow).FirstOrDefault, rb = b.Ancestors(Of Ox.TableRow).FirstOrDefault
            If ra IsNot Nothing AndAlso rb IsNot Nothing AndAlso ra.Parent Is rb.Parent Then
                a = ra
                b = rb
            End If
            If a.Parent IsNot b.Parent Then Return
            Dim block As New List(Of OpenXmlElement)
            Dim e = a
            Do
                block.Add(e)
                If e Is b Then Exit Do
                e = e.NextSibling
            Loop While e IsNot Nothing
            For Each row As DataRow In table.Rows
                Dim copies = block.Select(Function(x) x.CloneNode(True)).ToList
                For Each c In copies
                    a.InsertBeforeSelf(c)
                Next
                For Each f In Fields(copies)
                    If f.MergeName.StartsWith("TableStart:", StringComparison.OrdinalIgnoreCase) OrElse f.MergeName.StartsWith("TableEnd:", StringComparison.OrdinalIgnoreCase) Then
                        f.Replace("")
                    ElseIf table.Columns.Contains(f.MergeName) Then
                        f.Replace(Convert.ToString(row(f.MergeName)))
                    End If
                Next
            Next
            For Each x In block
                x.Remove()
            Next
        End Sub
    End Class

    Public Class Border
        Friend Setter As Action(Of BorderStyle)
        Private _type As BorderStyle
        Public Property BorderType As BorderStyle
            Get
                Return _type
            End Get
            Set(value As BorderStyle)
                _type = value
                If Setter IsNot Nothing Then Setter(value)
            End Set
        End Property
    End Class

    Public Class Borders
        Inherits Border
        Public Property LineWidth As Single = 0.5
        Public Property Color As Color = Color.Black
        Public ReadOnly Property Top As New Border
        Public ReadOnly Property Left As New Border
        Public ReadOnly Property Bottom As New Border
        Public ReadOnly Property Right As New Border
        Friend Shared Function Val(s As BorderStyle) As Ox.BorderValues
            Return {Ox.BorderValues.None, Ox.BorderValues.Single}(s)
        End Function
    End Class

    Public Class RowFormat
        Public ReadOnly Property Borders As New Borders
    End Class

    Public Class WTable
        Implements IWTable
        Private ReadOnly Doc As WordDocument
        Private ReadOnly El As Ox.Table
        Friend Sub New(doc As WordDocument, el As Ox.Table)
            Me.Doc = doc
            Me.El = el
        End Sub
        Public ReadOnly Property Rows As List(Of WTableRow) Implements IWTable.Rows
            Get
                Return El.Elements(Of Ox.TableRow).Select(Function(r) New WTableRow(Doc, r)).ToList
            End Get
        End Property
        Public Sub ResetCells(rows As Integer, columns As Integer, format As RowFormat, cellWidth As Single) Implements IWTable.ResetCells
            El.RemoveAllChildren(Of Ox.TableRow)()
            El.RemoveAllChildren(Of Ox.TableGrid)()
            Dim b = format.Borders, v = Borders.Val(b.BorderType), sz = CUInt(b.LineWidth * 8), col = (b.Color.ToArgb And &HFFFFFF).ToString("X6")
            El.GetFirstChild(Of Ox.TableProperties).TableBorders = New Ox.TableBorders(
                New Ox.TopBorder With {.Val = v, .Size = sz, .Color = col}, New Ox.LeftBorder With {.Val = v, .Size = sz, .Color = col},
                New Ox.BottomBorder With {.Val = v, .Size = sz, .Color = col}, New Ox.RightBorder With {.Val = v, .Size = sz, .Color = col},
                New Ox.InsideHorizontalBorder With {.Val = v, .Size = sz, .Color = col}, New Ox.InsideVerticalBorder With {.Val = v, .Size = sz, .Color = col})
            Dim w = CInt(cellWidth * 20).ToString
            El.AppendChild(New Ox.TableGrid(Enumerable.Range(0, columns).Select(Function(i) New Ox.GridColumn With {.Width = w})))
            For r = 1 To rows
                El.AppendChild(New Ox.TableRow(Enumerable.Range(0, columns).Select(Function(i) New Ox.TableCell(New Ox.TableCellProperties(New Ox.TableCellWidth With {.Type = Ox.TableWidthUnitValues.Dxa, .Width = w})))))
            Next
        End Sub
    End Class

    Public Class WTableRow
        Private ReadOnly Doc As WordDocument
        Private ReadOnly El As Ox.TableRow
        Friend Sub New(doc As WordDocument, el As Ox.TableRow)
            Me.Doc = doc
            Me.El = el
        End Sub
        Public ReadOnly Property Cells As List(Of WTableCell)
            Get
                Return El.Elements(Of Ox.TableCell).Select(Function(c) New WTableCell(Doc, c)).ToList
            End Get
        End Property
        Public Property Height As Single
            Get
                Return CSng(If(El.TableRowProperties?.GetFirstChild(Of Ox.TableRowHeight)?.Val?.Value, 0UI) / 20)
            End Get
            Set(value As Single)
                If value <= 0 Then Return
                If El.TableRowProperties Is Nothing Then El.PrependChild(New Ox.TableRowProperties)
                El.TableRowProperties.RemoveAllChildren(Of Ox.TableRowHeight)()
                El.TableRowProperties.AppendChild(New Ox.TableRowHeight With {.Val = CUInt(value * 20)})
            End Set
        End Property
    End Class

    Public Class WTableCell
        Inherits WTextBody
        Friend Sub New(doc As WordDocument, el As Ox.TableCell)
            MyBase.New(doc, el)
        End Sub
        Public ReadOnly Property CellFormat As New CellFormat(CType(El, Ox.TableCell))
    End Class

    Public Class CellFormat
        Private ReadOnly C As Ox.TableCell
        Public ReadOnly Property Borders As New Borders
        Friend Sub New(c As Ox.TableCell)
            Me.C = c
            ' Cell borders always get size 4 with no colour; the LineWidth and Color of a cell's
            ' Borders are ignored, unlike Syncfusion, which applies them.
            Borders.Top.Setter = Sub(s) Tb.TopBorder = New Ox.TopBorder With {.Val = DLS.Borders.Val(s), .Size = 4}
            Borders.Left.Setter = Sub(s) Tb.LeftBorder = New Ox.LeftBorder With {.Val = DLS.Borders.Val(s), .Size = 4}
            Borders.Bottom.Setter = Sub(s) Tb.BottomBorder = New Ox.BottomBorder With {.Val = DLS.Borders.Val(s), .Size = 4}
            Borders.Right.Setter = Sub(s) Tb.RightBorder = New Ox.RightBorder With {.Val = DLS.Borders.Val(s), .Size = 4}
        End Sub
        Private ReadOnly Property Pr As Ox.TableCellProperties
            Get
                If C.TableCellProperties Is Nothing Then C.PrependChild(New Ox.TableCellProperties)
                Return C.TableCellProperties
            End Get
        End Property
        Private ReadOnly Property Tb As Ox.TableCellBorders
            Get
                If Pr.TableCellBorders Is Nothing Then Pr.TableCellBorders = New Ox.TableCellBorders
                Return Pr.TableCellBorders
            End Get
        End Property
        Public WriteOnly Property VerticalAlignment As VerticalAlignment
            Set(value As VerticalAlignment)
                Pr.TableCellVerticalAlignment = New Ox.TableCellVerticalAlignment With {.Val = {Ox.TableVerticalAlignmentValues.Top, Ox.TableVerticalAlignmentValues.Center}(value)}
            End Set
        End Property
        Public WriteOnly Property BackColor As Color
            Set(value As Color)
                Pr.Shading = If(value.IsEmpty, Nothing, New Ox.Shading With {.Val = Ox.ShadingPatternValues.Clear, .Color = "auto", .Fill = (value.ToArgb And &HFFFFFF).ToString("X6")})
            End Set
        End Property
    End Class
End Namespace

' Stand-in for Microsoft Word's COM automation object ("Word.Application"), as ACPLWordDocument and its
' table, row and cell wrappers call it late-bound: the document is a real .docx, opened, edited and saved
' through DocumentFormat.OpenXml. Positions count as Word counts them: each character of text, one for
' each paragraph mark and one for each end of a table row.
Imports System.IO
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Word

    <ProgId("Word.Application")>
    Public Class Application
        Public ReadOnly Property Documents As New Documents(Me)
        ''' <summary>Word's window; there is none here.</summary>
        Public Property Visible As Boolean
        Friend ActiveDocument As Document
        ''' <summary>Ends Word; there is no process to end here.</summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
        End Sub
        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property
    End Class

    Public Class Documents
        Private ReadOnly App As Application
        Private Count As Integer
        Friend Sub New(app As Application)
            Me.App = app
        End Sub
        ''' <summary>A new empty document; Save writes it as DocumentN.docx in My Documents, where Word's Save As starts.</summary>
        Public Function Add() As Document
            Count += 1
            App.ActiveDocument = New Document(Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "Document" & Count & ".docx"), False)
            Return App.ActiveDocument
        End Function
        Public Function Open(FileName As String) As Document
            ' The file is read into memory and not kept open, so unlike Word it is not locked
            ' while the document is in use; Save writes the whole package back over it.
            App.ActiveDocument = New Document(FileName, True)
            Return App.ActiveDocument
        End Function
    End Class

    Public Class Document
        Private ReadOnly Pkg As WordprocessingDocument, FullName As String
        Public ReadOnly Selection As Selection
        Friend Sub New(name As String, open As Boolean)
            FullName = name
            Dim ms As New MemoryStream
            If open Then
                Dim b = File.ReadAllBytes(name)
                ms.Write(b, 0, b.Length)
                Pkg = WordprocessingDocument.Open(ms, True)
            Else
                Pkg = WordprocessingDocument.Create(ms, WordprocessingDocumentType.Document)
                Pkg.AddMainDocumentPart().Document = New W.Document(New Body(New Paragraph))
            End If
            Selection = New Selection(Me)
        End Sub
        Friend ReadOnly Property Body As Body
            Get
                Return Pkg.MainDocumentPart.Document.Body
            End Get
        End Property
        ''' <summary>The document's one window, which holds its Selection.</summary>
        Public ReadOnly Property ActiveWindow As Document = Me
        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me, Body.Elements(Of W.Table).ToList)
            End Get
        End Property
        Public ReadOnly Property Bookmarks As New Bookmarks(Me)
        Public Function Range(Start As Integer, [End] As Integer) As Range
            Return New Range(Me, Start, [End])
        End Function
        Public Sub Save()
            Dim ms As New MemoryStream
            Pkg.Clone(ms).Dispose()
            File.WriteAllBytes(FullName, ms.ToArray)
        End Sub
        ''' <summary>Closes the document, saving it first if SaveChanges is True.</summary>
        Public Sub Close(SaveChanges As Boolean, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
            ' Word's SaveChanges takes -1 (save), 0 (do not save) or -2 (prompt); here any nonzero
            ' value converts to True and saves without asking.
            If SaveChanges Then Save()
            Pkg.Dispose()
        End Sub

        ''' <summary>Start and end position of each element of the body.</summary>
        Friend Function Layout() As Dictionary(Of OpenXmlElement, Integer())
            Dim d As New Dictionary(Of OpenXmlElement, Integer()), pos = 0
            Walk(Body, d, pos)
            Return d
        End Function
        Private Shared Sub Walk(e As OpenXmlElement, d As Dictionary(Of OpenXmlElement, Integer()), ByRef pos As Integer)
            Dim s = pos
            If TypeOf e Is W.Text Then pos += CType(e, W.Text).Text.Length
            For Each c In e.ChildElements
                Walk(c, d, pos)
            Next
            If TypeOf e Is Paragraph OrElse TypeOf e Is TableRow Then pos += 1
            d(e) = {s, pos}
        End Sub
        Friend Function RangeOf(e As OpenXmlElement) As Range
            Dim p = Layout()(e)
            Return New Range(Me, p(0), p(1))
        End Function
        ''' <summary>Puts text at a position: into the text there (at a boundary: the text that follows), or as a new run of the empty paragraph there.</summary>
        Friend Sub Insert(pos As Integer, s As String)
            Dim d = Layout()
            Dim t = Body.Descendants(Of W.Text).LastOrDefault(Function(x) d(x)(0) <= pos AndAlso pos <= d(x)(1))
            If t Is Nothing Then
                t = New W.Text
                Body.Descendants(Of Paragraph).First(Function(x) d(x)(0) <= pos AndAlso pos < d(x)(1)).AppendChild(New Run(t))
            End If
            t.Text = t.Text.Insert(pos - If(d.ContainsKey(t), d(t)(0), pos), s)
            t.Space = SpaceProcessingModeValues.Preserve
        End Sub
        ''' <summary>Removes the text between two positions; paragraphs and tables stay.</summary>
        Friend Sub Delete(s As Integer, e As Integer)
            Dim d = Layout()
            For Each t In Body.Descendants(Of W.Text).ToList
                Dim a = System.Math.Max(s, d(t)(0)), b = System.Math.Min(e, d(t)(1))
                If b > a Then t.Text = t.Text.Remove(a - d(t)(0), b - a)
            Next
        End Sub
    End Class

    Public Class Range
        Friend ReadOnly D As Document
        Public Start As Integer, [End] As Integer
        ''' <summary>
        ''' The copied rows are kept in this field, which every document and range shares, not on
        ''' the system clipboard, where Word's Copy puts them.
        ''' </summary>
        Private Shared Clip As List(Of OpenXmlElement)
        Friend Sub New(d As Document, s As Integer, e As Integer)
            Me.D = d
            Start = s
            [End] = e
        End Sub
        ''' <summary>The elements that the range touches (a collapsed range: the one it stands in).</summary>
        Friend Function Within(Of T As OpenXmlElement)(items As IEnumerable(Of T)) As List(Of T)
            Dim l = D.Layout()
            Return items.Where(Function(x) l(x)(0) < System.Math.Max([End], Start + 1) AndAlso (l(x)(1) > Start OrElse l(x)(0) = Start)).ToList
        End Function
        ''' <summary>
        ''' Write-only here, while Word's Range.Text can also be read.
        ''' </summary>
        Public WriteOnly Property Text As String
            Set(value As String)
                D.Delete(Start, [End])
                D.Insert(Start, value)
                [End] = Start + value.Length
            End Set
        End Property
        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(D, Within(D.Body.Elements(Of W.Table)))
            End Get
        End Property
        Public ReadOnly Property Cells(Index As Integer) As Cell
            Get
                Return New Cell(D, Within(D.Body.Descendants(Of TableCell))(Index - 1))
            End Get
        End Property
        Public ReadOnly Property Borders(Index As Integer) As Border
            Get
                Return New Border(Me, Index)
            End Get
        End Property
        ''' <summary>Copies the table rows of the range.</summary>
        Public Sub Copy()
            Clip = Within(D.Body.Descendants(Of TableRow)).Select(Function(r) r.CloneNode(True)).ToList
        End Sub
        ''' <summary>Pastes the copied rows above the first row of the range.</summary>
        Public Sub Paste()
            Dim r = Within(D.Body.Descendants(Of TableRow)).First
            For Each c In Clip
                r.InsertBeforeSelf(c.CloneNode(True))
            Next
        End Sub

        ' Word's ParagraphFormat, Font (with Fill.ForeColor) and Shading of a range: here the range itself.
        Public ReadOnly Property ParagraphFormat As Range = Me
        Public ReadOnly Property Font As Range = Me
        Public ReadOnly Property Fill As Range = Me
        Public ReadOnly Property ForeColor As Range = Me
        Public ReadOnly Property Shading As Range = Me
        Private Function Paragraphs() As List(Of ParagraphProperties)
            Return Within(D.Body.Descendants(Of Paragraph)).Select(Function(p) If(p.ParagraphProperties, p.PrependChild(New ParagraphProperties))).ToList
        End Function
        ''' <summary>The run properties of the range; an empty paragraph gets an empty run that later text goes into.</summary>
        Private Function Runs() As List(Of RunProperties)
            For Each p In Within(D.Body.Descendants(Of Paragraph)).Where(Function(x) Not x.Elements(Of Run).Any)
                p.AppendChild(New Run(New W.Text))
            Next
            Return Within(D.Body.Descendants(Of Run)).Select(Function(r) If(r.RunProperties, r.PrependChild(New RunProperties))).ToList
        End Function
        ''' <summary>In points.</summary>
        Public WriteOnly Property SpaceAfter As Single
            Set(value As Single)
                For Each p In Paragraphs()
                    If p.SpacingBetweenLines Is Nothing Then p.SpacingBetweenLines = New SpacingBetweenLines
                    p.SpacingBetweenLines.After = CStr(CInt(value * 20))
                Next
            End Set
        End Property
        ''' <summary>0 left, 1 centre, 2 right, 3 justify.</summary>
        Public WriteOnly Property Alignment As Integer
            Set(value As Integer)
                For Each p In Paragraphs()
                    ' Only 0 to 3 map to an entry here; Word also accepts its higher alignment
                    ' values, such as distributed, which fall outside this array.
                    p.Justification = New Justification With {.Val = {JustificationValues.Left, JustificationValues.Center, JustificationValues.Right, JustificationValues.Both}(value)}
                Next
            End Set
        End Property
        ''' <summary>-1 on, 0 off.</summary>
        Public WriteOnly Property Bold As Integer
            Set(value As Integer)
                For Each r In Runs()
                    r.Bold = New W.Bold With {.Val = OnOffValue.FromBoolean(value <> 0)}
                Next
            End Set
        End Property
        ''' <summary>The text colour, as Word's colour integer (red in the low byte).</summary>
        Public WriteOnly Property RGB As Integer
            Set(value As Integer)
                For Each r In Runs()
                    r.Color = New W.Color With {.Val = Hex6(value)}
                Next
            End Set
        End Property
        ''' <summary>The shading of the range's table cells.</summary>
        Public WriteOnly Property BackgroundPatternColor As Integer
            Set(value As Integer)
                For Each c In Within(D.Body.Descendants(Of TableCell))
                    CellProps(c).Shading = New W.Shading With {.Val = ShadingPatternValues.Clear, .Fill = Hex6(value)}
                Next
            End Set
        End Property
        Friend Shared Function Hex6(c As Integer) As String
            Return String.Format("{0:X2}{1:X2}{2:X2}", c And 255, (c >> 8) And 255, (c >> 16) And 255)
        End Function
        Friend Shared Function CellProps(c As TableCell) As TableCellProperties
            Return If(c.TableCellProperties, c.PrependChild(New TableCellProperties))
        End Function
    End Class

    Public Class Selection
        Inherits Range
        Friend Sub New(d As Document)
            MyBase.New(d, 0, 0)
        End Sub
        Public ReadOnly Property Range As Word.Range
            Get
                Return New Word.Range(D, Start, [End])
            End Get
        End Property
        ''' <summary>Types over the selection and leaves the cursor after the text.</summary>
        Public Sub TypeText(Text As String)
            Me.Text = Text
            Start = [End]
        End Sub
        ''' <summary>Deletes the selection, or the character after the cursor.</summary>
        Public Sub Delete()
            D.Delete(Start, System.Math.Max([End], Start + 1))
            [End] = Start
        End Sub
        ''' <summary>Adds an empty row like the last selected one below it.</summary>
        Public Sub InsertRowsBelow()
            Dim r = Within(D.Body.Descendants(Of TableRow)).Last
            Dim n = CType(r.CloneNode(True), TableRow)
            For Each t In n.Descendants(Of W.Text).ToList
                t.Remove()
            Next
            r.InsertAfterSelf(n)
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly D As Document, L As List(Of W.Table)
        Friend Sub New(d As Document, l As List(Of W.Table))
            Me.D = d
            Me.L = l
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return L.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As Table
            Get
                Return New Table(D, L(Index - 1))
            End Get
        End Property
        ''' <summary>A table with single borders and equal columns, put before the paragraph at the range's start.</summary>
        Public Function Add(Range As Word.Range, NumRows As Integer, NumColumns As Integer, Optional DefaultTableBehavior As Object = Nothing, Optional AutoFitBehavior As Object = Nothing) As Table
            ' DefaultTableBehavior and AutoFitBehavior are ignored, while Word applies them; the
            ' table goes before the body element at Range.Start, whereas Word's table replaces a
            ' range that is not collapsed. The 9000 twips are split evenly, e.g. 3 columns of
            ' 3000.
            Dim cw = CStr(9000 \ NumColumns)
            Dim t As New W.Table(New TableProperties(New TableWidth With {.Type = TableWidthUnitValues.Auto, .Width = "0"},
                New TableBorders(New TopBorder With {.Val = BorderValues.Single, .Size = 4UI}, New LeftBorder With {.Val = BorderValues.Single, .Size = 4UI},
                    New BottomBorder With {.Val = BorderValues.Single, .Size = 4UI}, New RightBorder With {.Val = BorderValues.Single, .Size = 4UI},
                    New InsideHorizontalBorder With {.Val = BorderValues.Single, .Size = 4UI}, New InsideVerticalBorder With {.Val = BorderValues.Single, .Size = 4UI})),
                New TableGrid(Enumerable.Range(0, NumColumns).Select(Function(i) New GridColumn With {.Width = cw})))
            For r = 1 To NumRows
                t.AppendChild(New TableRow(Enumerable.Range(0, NumColumns).Select(Function(i) New TableCell(New TableCellProperties(New TableCellWidth With {.Width = cw, .Type = TableWidthUnitValues.Dxa}), New Paragraph))))
            Next
            Dim l = D.Layout(), p = D.Body.ChildElements.First(Function(x) l.ContainsKey(x) AndAlso l(x)(0) <= Range.Start AndAlso Range.Start < l(x)(1))
            p.InsertBeforeSelf(t)
            ' Added at the cursor, the table takes the cursor into its first cell.
            If Range.Start = D.Selection.Start Then D.Selection.Start = l(p)(0) : D.Selection.End = l(p)(0)
            Return New Table(D, t)
        End Function
    End Class

    Public Class Table
        Private ReadOnly D As Document, T As W.Table
        Friend Sub New(d As Document, t As W.Table)
            Me.D = d
            Me.T = t
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Return D.RangeOf(T)
            End Get
        End Property
        Public ReadOnly Property Rows(Index As Integer) As Row
            Get
                Return New Row(D, T.Elements(Of TableRow).ElementAt(Index - 1))
            End Get
        End Property
        Public ReadOnly Property Columns(Index As Integer) As Column
            Get
                Return New Column(T, Index)
            End Get
        End Property
        Private Function Props() As TableProperties
            Return If(T.GetFirstChild(Of TableProperties), T.PrependChild(New TableProperties))
        End Function
        ''' <summary>A style name (Word's built-in style numbers are not known here).</summary>
        Public WriteOnly Property Style As Object
            Set(value As Object)
                If TypeOf value IsNot String Then Throw New NotSupportedException("Word built-in style " & CStr(value))
                Dim s = D.Body.Ancestors(Of W.Document).First.MainDocumentPart.StyleDefinitionsPart?.Styles?.Elements(Of W.Style).FirstOrDefault(Function(x) String.Equals(x.StyleName?.Val?.Value, CStr(value), StringComparison.OrdinalIgnoreCase))
                Props().TableStyle = New TableStyle With {.Val = If(s IsNot Nothing, s.StyleId.Value, CStr(value).Replace(" ", ""))}
            End Set
        End Property
        ''' <summary>0 fixed column widths, 1 fit to the contents, 2 fit to the window.</summary>
        Public Sub AutoFitBehavior(Behavior As Integer)
            ' Only the layout type and table width are written; the grid and cell widths stay as
            ' they are, whereas Word's AutoFitBehavior resizes the columns at once.
            Props().TableLayout = New TableLayout With {.Type = If(Behavior = 0, TableLayoutValues.Fixed, TableLayoutValues.Autofit)}
            Props().TableWidth = If(Behavior = 2, New TableWidth With {.Width = "5000", .Type = TableWidthUnitValues.Pct}, New TableWidth With {.Width = "0", .Type = TableWidthUnitValues.Auto})
        End Sub
    End Class

    Public Class Column
        Private ReadOnly T As W.Table, I As Integer
        Friend Sub New(t As W.Table, i As Integer)
            Me.T = t
            Me.I = i
        End Sub
        ''' <summary>Width in points; RulerStyle 1 changes the columns to the right proportionally so the table keeps its width.</summary>
        Public Sub SetWidth(ColumnWidth As Single, RulerStyle As Integer)
            Dim g = T.GetFirstChild(Of TableGrid).Elements(Of GridColumn).ToList
            Dim old = CInt(g(I - 1).Width.Value), rest = g.Skip(I).Sum(Function(c) CInt(c.Width.Value)), cw = CInt(ColumnWidth * 20)
            g(I - 1).Width = CStr(cw)
            ' Only RulerStyle 1 is handled; Word's values 2 (adjust the first column) and 3 (same
            ' width) leave the other columns unchanged here. Example: columns 3000, 2000 and 1000
            ' twips, with the first set to 100 pt (2000): the rest, 3000, must fill 4000, so they
            ' become 2667 and 1333.
            If RulerStyle = 1 AndAlso rest > 0 Then
                For Each c In g.Skip(I)
                    c.Width = CStr(CInt(CInt(c.Width.Value) * (rest - cw + old) / rest))
                Next
            End If
            For Each r In T.Elements(Of TableRow)
                Dim k = 0
                For Each c In r.Elements(Of TableCell)
                    If k < g.Count Then Range.CellProps(c).TableCellWidth = New TableCellWidth With {.Width = g(k).Width.Value, .Type = TableWidthUnitValues.Dxa}
                    k += 1
                Next
            Next
        End Sub
    End Class

    Public Class Row
        Private ReadOnly D As Document, R As TableRow
        Friend Sub New(d As Document, r As TableRow)
            Me.D = d
            Me.R = r
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Return D.RangeOf(R)
            End Get
        End Property
        Public ReadOnly Property Cells(Index As Integer) As Cell
            Get
                Return New Cell(D, R.Elements(Of TableCell).ElementAt(Index - 1))
            End Get
        End Property
        Public Sub Delete()
            R.Remove()
        End Sub
        Public Sub [Select]()
            Dim g = Range
            D.Selection.Start = g.Start
            D.Selection.End = g.End
        End Sub
    End Class

    Public Class Cell
        Private ReadOnly D As Document
        Friend ReadOnly C As TableCell
        Friend Sub New(d As Document, c As TableCell)
            Me.D = d
            Me.C = c
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Return D.RangeOf(C)
            End Get
        End Property
        Public ReadOnly Property RowIndex As Integer
            Get
                Return C.Parent.Parent.Elements(Of TableRow).ToList.IndexOf(CType(C.Parent, TableRow)) + 1
            End Get
        End Property
        Private Function Margin() As TableCellMargin
            Dim p = Word.Range.CellProps(C)
            If p.TableCellMargin Is Nothing Then p.TableCellMargin = New TableCellMargin
            Return p.TableCellMargin
        End Function
        ''' <summary>In points.</summary>
        Public WriteOnly Property TopPadding As Single
            Set(value As Single)
                Margin().TopMargin = New TopMargin With {.Width = CStr(CInt(value * 20)), .Type = TableWidthUnitValues.Dxa}
            End Set
        End Property
        Public WriteOnly Property BottomPadding As Single
            Set(value As Single)
                Margin().BottomMargin = New BottomMargin With {.Width = CStr(CInt(value * 20)), .Type = TableWidthUnitValues.Dxa}
            End Set
        End Property
        ''' <summary>Merges the cells from this one to the other, in one row or one column, into the first; their text goes with it.</summary>
        Public Sub Merge(MergeTo As Object)
            Dim o = CType(MergeTo, Cell).C, row = CType(C.Parent, TableRow), cs = row.Elements(Of TableCell).ToList, l As List(Of TableCell)
            If o.Parent Is row Then
                l = cs.GetRange(System.Math.Min(cs.IndexOf(C), cs.IndexOf(o)), System.Math.Abs(cs.IndexOf(C) - cs.IndexOf(o)) + 1)
                Word.Range.CellProps(l(0)).GridSpan = New GridSpan With {.Val = l.Sum(Function(x) If(x.TableCellProperties?.GridSpan?.Val?.Value, 1))}
            Else
                Dim rows = row.Parent.Elements(Of TableRow).ToList, a = rows.IndexOf(row), b = rows.IndexOf(CType(o.Parent, TableRow))
                l = rows.GetRange(System.Math.Min(a, b), System.Math.Abs(a - b) + 1).Select(Function(x) x.Elements(Of TableCell).ElementAt(cs.IndexOf(C))).ToList
                For Each x In l
                    Word.Range.CellProps(x).VerticalMerge = New VerticalMerge With {.Val = If(x Is l(0), MergedCellValues.Restart, MergedCellValues.Continue)}
                Next
            End If
            For Each x In l.Skip(1)
                For Each p In x.Elements(Of Paragraph).Where(Function(y) y.Descendants(Of W.Text).Any(Function(t) t.Text <> "")).ToList
                    p.Remove()
                    l(0).AppendChild(p)
                Next
                If o.Parent Is row Then x.Remove() Else If Not x.Elements(Of Paragraph).Any Then x.AppendChild(New Paragraph)
            Next
        End Sub
    End Class

    Public Class Border
        Private ReadOnly G As Range, I As Integer
        Friend Sub New(g As Range, i As Integer)
            Me.G = g
            Me.I = i
        End Sub
        ''' <summary>Word's line style (0 none, 1 single, 2 dotted ... 8 triple) of this side (-1 top, -2 left, -3 bottom, -4 right) of the range's cells.</summary>
        Public WriteOnly Property LineStyle As Integer
            Set(value As Integer)
                ' Word also has line styles past 8; here they all become single lines.
                Dim v = If(value >= 0 AndAlso value <= 8, {BorderValues.Nil, BorderValues.Single, BorderValues.Dotted, BorderValues.DashSmallGap, BorderValues.Dashed, BorderValues.DotDash, BorderValues.DotDotDash, BorderValues.Double, BorderValues.Triple}(value), BorderValues.Single)
                For Each c In G.Within(G.D.Body.Descendants(Of TableCell))
                    Dim p = Range.CellProps(c)
                    If p.TableCellBorders Is Nothing Then p.TableCellBorders = New TableCellBorders
                    ' Only the four outer sides are handled; other indexes, such as Word's inside
                    ' borders (-5 horizontal, -6 vertical), change nothing here.
                    Select Case I
                        Case -1 : p.TableCellBorders.TopBorder = New TopBorder With {.Val = v, .Size = 4UI}
                        Case -2 : p.TableCellBorders.LeftBorder = New LeftBorder With {.Val = v, .Size = 4UI}
                        Case -3 : p.TableCellBorders.BottomBorder = New BottomBorder With {.Val = v, .Size = 4UI}
                        Case -4 : p.TableCellBorders.RightBorder = New RightBorder With {.Val = v, .Size = 4UI}
                    End Select
                Next
            End Set
        End Property
    End Class

    Public Class Bookmarks
        Private ReadOnly D As Document
        Friend Sub New(d As Document)
            Me.D = d
        End Sub
        Private Function Find(Name As String) As BookmarkStart
            Return D.Body.Descendants(Of BookmarkStart).FirstOrDefault(Function(b) String.Equals(b.Name?.Value, Name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function Exists(Name As String) As Boolean
            Return Find(Name) IsNot Nothing
        End Function
        Default Public ReadOnly Property Item(Name As String) As Bookmark
            Get
                Dim b = Find(Name), e = D.Body.Descendants(Of BookmarkEnd).First(Function(x) x.Id.Value = b.Id.Value), l = D.Layout()
                Return New Bookmark With {.Range = New Range(D, l(b)(0), l(e)(0))}
            End Get
        End Property
    End Class

    Public Class Bookmark
        Public Range As Range
    End Class

End Namespace

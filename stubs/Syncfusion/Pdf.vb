' Stand-in for the Syncfusion libraries (Syncfusion.Pdf): PDFs are made, loaded, merged, encrypted and signed
' through PDFsharp; their text and images are read through PdfPig.
Imports System.IO
Imports PdfSharp.Drawing
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Interactive
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.Pdf.Security
Imports P = PdfSharp.Pdf

Namespace Syncfusion.Pdf
    Public Enum PdfConformanceLevel
        None
        Pdf_A3B
    End Enum
    Public Enum ZugferdConformanceLevel
        None
        Basic
        Comfort
        Extended
    End Enum
    Public Enum ZugferdVersion
        ZugferdVersion1_0
        ZugferdVersion2_0
    End Enum

    ''' <summary>Fonts for PDFsharp under Mono: every family maps to DejaVu Sans (Debian's fonts-dejavu-core).</summary>
    Friend Class FontResolver
        Implements PdfSharp.Fonts.IFontResolver
        Public Shared Sub Init()
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FontResolver
        End Sub
        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Dim mono = Text.RegularExpressions.Regex.IsMatch(familyName, "courier|consolas|mono", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim style = If(bold, "Bold", "") & If(italic, "Oblique", "")
            Return New PdfSharp.Fonts.FontResolverInfo(If(mono, "DejaVuSansMono", "DejaVuSans") & If(style = "", "", "-" & style))
        End Function
        Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            For Each f In {"/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf", Environment.GetFolderPath(Environment.SpecialFolder.Fonts) & "\arial.ttf"}
                If File.Exists(f) Then Return File.ReadAllBytes(f)
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>What a new and a loaded PDF share: pages, security, attachments, signature, save.</summary>
    Public MustInherit Class PdfDocumentBase
        Implements IDisposable
        Private _doc As P.PdfDocument
        ''' <summary>PDFsharp saves a document once: after a save it goes on as the file just written.</summary>
        Friend Property Doc As P.PdfDocument
            Get
                If _doc Is Nothing Then _doc = P.IO.PdfReader.Open(New MemoryStream(Bytes), Security.UserPassword, P.IO.PdfDocumentOpenMode.Modify)
                Return _doc
            End Get
            Set(value As P.PdfDocument)
                _doc = value
            End Set
        End Property
        Friend OpenGraphics As New List(Of PdfGraphics)
        Friend Signature As PdfSignature
        ''' <summary>The file as last loaded or saved.</summary>
        Friend Bytes As Byte()
        Public ReadOnly Property Security As New PdfSecurity
        Public ReadOnly Property Attachments As New PdfAttachmentCollection
        Public Property Conformance As PdfConformanceLevel = PdfConformanceLevel.None
        ''' <summary>
        ''' Neither ZUGFeRD property is read when saving, so no ZUGFeRD invoice metadata is written,
        ''' unlike Syncfusion.
        ''' </summary>
        Public Property ZugferdConformanceLevel As ZugferdConformanceLevel
        Public Property ZugferdVersion As ZugferdVersion

        Public Sub ImportPage(ldoc As PdfLoadedDocument, index As Integer)
            ImportPageRange(ldoc, index, index)
        End Sub
        Public Sub ImportPageRange(ldoc As PdfLoadedDocument, startIndex As Integer, endIndex As Integer)
            Dim src = P.IO.PdfReader.Open(New MemoryStream(ldoc.CurrentBytes), P.IO.PdfDocumentOpenMode.Import)
            For i = startIndex To endIndex
                Doc.AddPage(src.Pages(i))
            Next
        End Sub
        Public Sub Save(path As String)
            Using fs As New FileStream(path, FileMode.Create)
                Save(fs)
            End Using
        End Sub
        Public Sub Save(stream As Stream)
            For Each g In OpenGraphics
                g.G.Dispose()
            Next
            OpenGraphics.Clear()
            For Each a In Attachments.Items
                ' Only the name and data are embedded; Description, MimeType, ModificationDate and
                ' Relationship are ignored here, whereas Syncfusion writes them into the
                ' attachment's file specification.
                Doc.AddEmbeddedFile(a.FileName, New MemoryStream(a.Data))
            Next
            If Conformance <> PdfConformanceLevel.None Then Doc.SetPdfA()
            ' Encryption happens only when a user password is set, and the owner password is
            ' always made equal to it, because this stub's PdfSecurity has no separate
            ' OwnerPassword or permissions as Syncfusion's does.
            If Security.UserPassword <> "" Then
                Doc.SecuritySettings.UserPassword = Security.UserPassword
                Doc.SecuritySettings.OwnerPassword = Security.UserPassword
                If Security.Algorithm = PdfEncryptionAlgorithm.AES Then
                    If Security.KeySize = PdfEncryptionKeySize.Key256Bit Then Doc.SecurityHandler.SetEncryptionToV5(True) Else Doc.SecurityHandler.SetEncryptionToV4UsingAES(True)
                End If
            End If
            If Signature IsNot Nothing Then Signature.Apply()
            Dim ms As New MemoryStream
            Doc.Save(ms, False)
            Dim b = ms.ToArray
            If Signature Is Nothing AndAlso Conformance = PdfConformanceLevel.Pdf_A3B Then
                ' PDFsharp writes PDF/A-1a metadata; part and level are one character each, so the file's offsets stay right.
                Dim l1 = Text.Encoding.GetEncoding(28591)
                b = l1.GetBytes(l1.GetString(b).Replace("pdfaid:part>1<", "pdfaid:part>3<").Replace("pdfaid:conformance>A<", "pdfaid:conformance>B<"))
            End If
            stream.Write(b, 0, b.Length)
            Bytes = b
            Attachments.Items.Clear()
            Signature = Nothing
            _doc = Nothing
        End Sub
        ''' <summary>
        ''' Close does nothing here, even with completely set to True; in Syncfusion it closes the
        ''' document and, when completely is True, releases its resources.
        ''' </summary>
        Public Sub Close(Optional completely As Boolean = False)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Close(True)
        End Sub
    End Class

    Public Class PdfDocument
        Inherits PdfDocumentBase
        Public ReadOnly Property Pages As PdfDocumentPageCollection
        Public Sub New(Optional conformance As PdfConformanceLevel = PdfConformanceLevel.None)
            FontResolver.Init()
            Doc = New P.PdfDocument
            Me.Conformance = conformance
            Pages = New PdfDocumentPageCollection(Me)
        End Sub
    End Class

    Public Class PdfDocumentPageCollection
        Private ReadOnly Owner As PdfDocumentBase
        Friend Sub New(owner As PdfDocumentBase)
            Me.Owner = owner
        End Sub
        Public Function Add() As PdfPage
            Dim p = Owner.Doc.AddPage()
            p.Size = PdfSharp.PageSize.A4
            Return New PdfPage(Owner, p)
        End Function
        Default Public ReadOnly Property Item(index As Integer) As PdfPage
            Get
                Return New PdfPage(Owner, Owner.Doc.Pages(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Doc.PageCount
            End Get
        End Property
    End Class

    Public MustInherit Class PdfPageBase
        Friend ReadOnly Owner As PdfDocumentBase
        Friend ReadOnly Page As P.PdfPage
        Friend Sub New(owner As PdfDocumentBase, page As P.PdfPage)
            Me.Owner = owner
            Me.Page = page
        End Sub
        Public ReadOnly Property Size As SizeF
            Get
                Return New SizeF(CSng(Page.Width.Point), CSng(Page.Height.Point))
            End Get
        End Property
        ''' <summary>One drawing surface per page; it is closed when the document is saved.</summary>
        Public ReadOnly Property Graphics As PdfGraphics
            Get
                For Each g In Owner.OpenGraphics
                    If g.Page Is Page Then Return g
                Next
                Dim ng As New PdfGraphics(XGraphics.FromPdfPage(Page, XGraphicsPdfPageOptions.Append), Page)
                Owner.OpenGraphics.Add(ng)
                Return ng
            End Get
        End Property
        Friend ReadOnly Property Index As Integer
            Get
                For i = 0 To Owner.Doc.PageCount - 1
                    If Owner.Doc.Pages(i) Is Page Then Return i
                Next
                Return 0
            End Get
        End Property
        ''' <summary>The images placed on the page, read from the saved document.</summary>
        Public Function ExtractImages() As Image()
            Dim l As New List(Of Image)
            Using pig = UglyToad.PdfPig.PdfDocument.Open(PdfLoadedDocument.BytesOf(Owner))
                For Each im In pig.GetPage(Index + 1).GetImages()
                    l.Add(PdfRender.ToImage(im))
                Next
            End Using
            Return l.Where(Function(i) i IsNot Nothing).ToArray
        End Function
    End Class

    Public Class PdfPage
        Inherits PdfPageBase
        Friend Sub New(owner As PdfDocumentBase, page As P.PdfPage)
            MyBase.New(owner, page)
        End Sub
        Public Function GetClientSize() As SizeF
            Return Size
        End Function
    End Class

    ''' <summary>Draws a PDF page to a bitmap: its images where they stand, its text in place (no vector art).</summary>
    Friend Class PdfRender
        Public Shared Function ToImage(im As UglyToad.PdfPig.Content.IPdfImage) As Image
            Dim png As Byte() = Nothing
            If im.TryGetPng(png) Then Return Image.FromStream(New MemoryStream(png))
            Try
                Return Image.FromStream(New MemoryStream(im.RawBytes.ToArray))
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function
        Public Shared Function Render(pdf As Byte(), index As Integer, Optional dpi As Single = 96) As Bitmap
            Using pig = UglyToad.PdfPig.PdfDocument.Open(pdf)
                Dim pg = pig.GetPage(index + 1)
                Dim k = dpi / 72.0F
                Dim bmp As New Bitmap(CInt(pg.Width * k), CInt(pg.Height * k))
                Using g = System.Drawing.Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    For Each im In pg.GetImages()
                        Dim img = ToImage(im)
                        If img IsNot Nothing Then g.DrawImage(img, CSng(im.Bounds.Left * k), CSng((pg.Height - im.Bounds.Top) * k), CSng(im.Bounds.Width * k), CSng(im.Bounds.Height * k))
                    Next
                    Dim fonts As New Dictionary(Of Single, Font)
                    For Each l In pg.Letters
                        If l.Value.Trim = "" Then Continue For
                        Dim size = CSng(Math.Round(Math.Max(l.PointSize, 1) * k))
                        If Not fonts.ContainsKey(size) Then fonts(size) = New Font(FontFamily.GenericSansSerif, size, GraphicsUnit.Pixel)
                        g.DrawString(l.Value, fonts(size), Brushes.Black, CSng(l.StartBaseLine.X * k), CSng((pg.Height - l.StartBaseLine.Y) * k - fonts(size).Height * 0.8))
                    Next
                End Using
                Return bmp
            End Using
        End Function
    End Class
End Namespace

Namespace Syncfusion.Pdf.Parsing
    Public Class PdfLoadedDocument
        Inherits PdfDocumentBase
        Public ReadOnly Property Pages As PdfLoadedPageCollection
        Public Sub New(path As String)
            Me.New(File.ReadAllBytes(path))
        End Sub
        Friend Sub New(data As Byte())
            FontResolver.Init()
            Bytes = data
            Doc = P.IO.PdfReader.Open(New MemoryStream(data), P.IO.PdfDocumentOpenMode.Modify)
            Pages = New PdfLoadedPageCollection(Me)
        End Sub
        ''' <summary>The document as it stands (the file as loaded until something was drawn on it).</summary>
        Friend ReadOnly Property CurrentBytes As Byte()
            Get
                Return BytesOf(Me)
            End Get
        End Property
        Friend Shared Function BytesOf(d As PdfDocumentBase) As Byte()
            If d.Bytes IsNot Nothing AndAlso d.OpenGraphics.Count = 0 Then Return d.Bytes
            Dim ms As New MemoryStream
            d.Save(ms)
            Return ms.ToArray
        End Function
        ''' <summary>
        ''' Rendering is always at 96 dpi; text is redrawn letter by letter in a generic sans-serif
        ''' at each letter's size and vector content is dropped, unlike Syncfusion's rendering of
        ''' the page.
        ''' </summary>
        Public Function ExportAsImage(index As Integer) As Bitmap
            Return PdfRender.Render(CurrentBytes, index)
        End Function
    End Class

    Public Class PdfLoadedPageCollection
        Private ReadOnly Owner As PdfLoadedDocument
        Friend Sub New(owner As PdfLoadedDocument)
            Me.Owner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As PdfPageBase
            Get
                Return New PdfLoadedPage(Owner, Owner.Doc.Pages(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Doc.PageCount
            End Get
        End Property
    End Class

    Public Class PdfLoadedPage
        Inherits PdfPageBase
        Friend Sub New(owner As PdfDocumentBase, page As P.PdfPage)
            MyBase.New(owner, page)
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Pdf.Graphics
    ''' <summary>Draws on a page (top-left origin, points); a template's graphics record the drawing for later.</summary>
    Public Class PdfGraphics
        Friend G As XGraphics
        Friend Page As P.PdfPage
        Friend Recorded As New List(Of Action(Of XGraphics))
        Friend Sub New(g As XGraphics, page As P.PdfPage)
            Me.G = g
            Me.Page = page
        End Sub
        Private Sub Op(a As Action(Of XGraphics))
            If G Is Nothing Then Recorded.Add(a) Else a(G)
        End Sub
        Public ReadOnly Property ClientSize As SizeF
            Get
                Return If(Page Is Nothing, SizeF.Empty, New SizeF(CSng(Page.Width.Point), CSng(Page.Height.Point)))
            End Get
        End Property
        Public Sub DrawString(s As String, font As PdfFont, brush As PdfBrush, point As PointF)
            Op(Sub(x) x.DrawString(s, font.XFont, brush.XBrush, point.X, point.Y, XStringFormats.TopLeft))
        End Sub
        Public Sub DrawImage(image As PdfImage, x As Single, y As Single)
            DrawImage(image, x, y, image.PhysicalDimension.Width, image.PhysicalDimension.Height)
        End Sub
        Public Sub DrawImage(image As PdfImage, rect As RectangleF)
            DrawImage(image, rect.X, rect.Y, rect.Width, rect.Height)
        End Sub
        Public Sub DrawImage(image As PdfImage, x As Single, y As Single, width As Single, height As Single)
            Op(Sub(g) g.DrawImage(image.XImage, x, y, width, height))
        End Sub
    End Class

    Public MustInherit Class PdfImage
        Implements IDisposable
        Friend XImage As XImage
        Friend Bitmap As Image
        Protected Sub Load(img As Image)
            Bitmap = img
            Dim ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            ms.Position = 0
            XImage = XImage.FromStream(ms)
        End Sub
        Public ReadOnly Property Width As Integer
            Get
                Return Bitmap.Width
            End Get
        End Property
        Public ReadOnly Property Height As Integer
            Get
                Return Bitmap.Height
            End Get
        End Property
        ''' <summary>The size in points, from the image's resolution.</summary>
        Public ReadOnly Property PhysicalDimension As SizeF
            Get
                Return New SizeF(Bitmap.Width * 72.0F / If(Bitmap.HorizontalResolution > 0, Bitmap.HorizontalResolution, 96), Bitmap.Height * 72.0F / If(Bitmap.VerticalResolution > 0, Bitmap.VerticalResolution, 96))
            End Get
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
            XImage.Dispose()
        End Sub
    End Class

    Public Class PdfBitmap
        Inherits PdfImage
        Public Sub New(path As String)
            Load(Image.FromStream(New MemoryStream(File.ReadAllBytes(path))))
        End Sub
        Public Sub New(img As Image)
            Load(img)
        End Sub
    End Class

    Public Enum PdfFontFamily
        Helvetica
    End Enum

    Public MustInherit Class PdfFont
        Friend XFont As XFont
    End Class

    Public Class PdfStandardFont
        Inherits PdfFont
        ''' <summary>
        ''' The family's name goes to PDFsharp, and the font resolver turns it into DejaVu Sans, so
        ''' the text is drawn with an embedded DejaVu font, not the Helvetica standard font
        ''' Syncfusion uses.
        ''' </summary>
        Public Sub New(family As PdfFontFamily, size As Single)
            FontResolver.Init()
            XFont = New XFont(family.ToString, size)
        End Sub
    End Class

    Public Class PdfTrueTypeFont
        Inherits PdfFont
        ''' <summary>
        ''' The unicode and embed arguments are ignored here, whereas Syncfusion uses them to choose
        ''' Unicode encoding and font embedding, and the face is resolved to DejaVu.
        ''' </summary>
        Public Sub New(font As Font, style As FontStyle, size As Single, unicode As Boolean, embed As Boolean)
            FontResolver.Init()
            XFont = New XFont(font.Name, size, CType(CInt(style), XFontStyleEx))
        End Sub
    End Class

    Public Class PdfBrush
        Friend XBrush As XBrush
    End Class

    Public NotInheritable Class PdfBrushes
        Public Shared ReadOnly Property Black As New PdfBrush With {.XBrush = XBrushes.Black}
    End Class

    ''' <summary>Drawing recorded for an appearance (the signature's look).</summary>
    Public Class PdfTemplate
        ''' <summary>
        ''' The template has no size, so its graphics report an empty ClientSize, unlike Syncfusion
        ''' templates, which are created with a size.
        ''' </summary>
        Public ReadOnly Property Graphics As New PdfGraphics(Nothing, Nothing)
    End Class

    Public Class PdfUnitConvertor
    End Class
End Namespace

Namespace Syncfusion.Pdf.Security
    Public Enum PdfEncryptionKeySize
        Key128Bit
        Key256Bit
    End Enum
    Public Enum PdfEncryptionAlgorithm
        RC4
        AES
    End Enum

    Public Class PdfSecurity
        Public Property KeySize As PdfEncryptionKeySize = PdfEncryptionKeySize.Key128Bit
        Public Property Algorithm As PdfEncryptionAlgorithm = PdfEncryptionAlgorithm.RC4
        Public Property UserPassword As String = ""
    End Class

    Public Class PdfCertificate
        Friend ReadOnly Cert As System.Security.Cryptography.X509Certificates.X509Certificate2
        Public Sub New(pfxPath As String, password As String)
            Cert = New System.Security.Cryptography.X509Certificates.X509Certificate2(pfxPath, password, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.Exportable)
        End Sub
    End Class

    Public Class PdfAppearance
        Public ReadOnly Property Normal As New PdfTemplate
    End Class

    ''' <summary>A digital signature (PDFsharp's signer, SHA-256) applied when the document is saved.</summary>
    Public Class PdfSignature
        Implements PdfSharp.Pdf.Annotations.IAnnotationAppearanceHandler
        Private ReadOnly Owner As PdfDocumentBase
        Private ReadOnly Page As PdfPageBase
        Private ReadOnly Certificate As PdfCertificate
        Public Property Bounds As RectangleF
        Public Property ContactInfo As String = ""
        Public Property Reason As String = ""
        Public ReadOnly Property Appearance As New PdfAppearance
        ''' <summary>
        ''' The name argument is ignored, whereas Syncfusion uses it as the signature field's name.
        ''' </summary>
        Public Sub New(document As PdfDocumentBase, page As PdfPageBase, certificate As PdfCertificate, name As String)
            Owner = document
            Me.Page = page
            Me.Certificate = certificate
            document.Signature = Me
        End Sub
        Friend Sub Apply()
            Dim h = Page.Size.Height
            Dim o As New PdfSharp.Pdf.Signatures.DigitalSignatureOptions With {.ContactInfo = ContactInfo, .Reason = Reason, .PageIndex = Page.Index,
                .Rectangle = New XRect(Bounds.X, h - Bounds.Bottom, Bounds.Width, Bounds.Height), .AppearanceHandler = Me}
            PdfSharp.Pdf.Signatures.DigitalSignatureHandler.ForDocument(Owner.Doc, New PdfSharp.Pdf.Signatures.PdfSharpDefaultSigner(Certificate.Cert, PdfSharp.Pdf.Signatures.PdfMessageDigestType.SHA256, Nothing), o)
        End Sub
        Private Sub DrawAppearance(gfx As XGraphics, rect As XRect) Implements PdfSharp.Pdf.Annotations.IAnnotationAppearanceHandler.DrawAppearance
            For Each a In Appearance.Normal.Graphics.Recorded
                a(gfx)
            Next
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Pdf.Interactive
    Public Enum PdfAttachmentRelationship
        Unspecified
        Alternative
    End Enum

    ''' <summary>A file embedded into the PDF when it is saved.</summary>
    Public Class PdfAttachment
        Friend ReadOnly Data As Byte()
        Public ReadOnly Property FileName As String
        Public Property ModificationDate As DateTime
        Public Property Description As String = ""
        Public Property MimeType As String = ""
        Public Property Relationship As PdfAttachmentRelationship = PdfAttachmentRelationship.Unspecified
        Public Sub New(path As String)
            Me.New(IO.Path.GetFileName(path), File.ReadAllBytes(path))
        End Sub
        Public Sub New(name As String, stream As Stream)
            Me.New(name, ReadAll(stream))
        End Sub
        Private Sub New(name As String, data As Byte())
            FileName = name
            Me.Data = data
        End Sub
        Private Shared Function ReadAll(s As Stream) As Byte()
            Dim ms As New MemoryStream
            s.Position = 0
            s.CopyTo(ms)
            Return ms.ToArray
        End Function
    End Class

    Public Class PdfAttachmentCollection
        Friend ReadOnly Items As New List(Of PdfAttachment)
        Public Sub Add(a As PdfAttachment)
            Items.Add(a)
        End Sub
    End Class
End Namespace

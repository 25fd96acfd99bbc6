' Stand-in for the Syncfusion libraries (Syncfusion.Pdf.Barcode): the bars are encoded by ZXing.Net and drawn
' as an image, onto a PDF page or returned by ToImage.
Imports Syncfusion.Pdf.Graphics

Namespace Syncfusion.Pdf.Barcode
    Public Enum TextLocation
        None
        Top
        Bottom
    End Enum

    Public MustInherit Class PdfBarcode
        Public Property Text As String = ""
        Public Property Location As PointF
        Public Property BarHeight As Single = 30
        Public Property NarrowBarWidth As Single = 1
        Public Property XDimension As Single = 1
        Public Property TextDisplayLocation As TextLocation = TextLocation.Bottom
        Protected MustOverride ReadOnly Property Format As ZXing.BarcodeFormat
        Protected Overridable ReadOnly Property Is2D As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function ToImage() As Image
            Dim hints As New Dictionary(Of ZXing.EncodeHintType, Object) From {{ZXing.EncodeHintType.CHARACTER_SET, "UTF-8"}}
            Dim m = New ZXing.MultiFormatWriter().encode(Text, Format, 0, 0, hints)
            ' Bar and module widths become whole pixels here, at least 1 (a NarrowBarWidth of 1.5
            ' gives 2 through CInt), while Syncfusion keeps fractional widths in points.
            Dim k = CInt(Math.Max(1, If(Is2D, XDimension, NarrowBarWidth)))
            Dim bars = If(Is2D, m.Height * k, CInt(Math.Max(1, BarHeight)))
            Dim textH = If(Is2D OrElse TextDisplayLocation = TextLocation.None, 0, 14)
            Dim q = If(Is2D, 4 * k, 0) ' quiet zone around 2D codes, which readers need to find them
            Dim bmp As New Bitmap(m.Width * k + 2 * q, bars + textH + 2 * q)
            Using g = System.Drawing.Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Dim top = If(TextDisplayLocation = TextLocation.Top, textH, 0)
                For x = 0 To m.Width - 1
                    For y = 0 To If(Is2D, m.Height - 1, 0)
                        If m(x, y) Then g.FillRectangle(Brushes.Black, q + x * k, q + top + y * k, k, If(Is2D, k, bars))
                    Next
                Next
                If textH > 0 Then
                    Using f As New Font(FontFamily.GenericSansSerif, 9)
                        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}
                        g.DrawString(Text, f, Brushes.Black, New RectangleF(0, If(top > 0, 0, bars), bmp.Width, textH), sf)
                    End Using
                End If
            End Using
            Return bmp
        End Function
        Public Sub Draw(page As PdfPageBase)
            Draw(page, Location)
        End Sub
        Public Sub Draw(page As PdfPageBase, location As PointF)
            Dim img = ToImage()
            page.Graphics.DrawImage(New PdfBitmap(img), location.X, location.Y, img.Width, img.Height)
        End Sub
    End Class

    Public Class PdfCode128ABarcode
        Inherits PdfBarcode
        ''' <summary>
        ''' ZXing chooses the Code 128 code sets itself, so lowercase text is encoded too, whereas
        ''' Syncfusion's PdfCode128ABarcode is limited to code set A.
        ''' </summary>
        Protected Overrides ReadOnly Property Format As ZXing.BarcodeFormat = ZXing.BarcodeFormat.CODE_128
    End Class

    Public Class PdfCode39Barcode
        Inherits PdfBarcode
        Protected Overrides ReadOnly Property Format As ZXing.BarcodeFormat = ZXing.BarcodeFormat.CODE_39
    End Class

    Public Class PdfQRBarcode
        Inherits PdfBarcode
        Protected Overrides ReadOnly Property Format As ZXing.BarcodeFormat = ZXing.BarcodeFormat.QR_CODE
        Protected Overrides ReadOnly Property Is2D As Boolean = True
    End Class

    Public Class PdfDataMatrixBarcode
        Inherits PdfBarcode
        Protected Overrides ReadOnly Property Format As ZXing.BarcodeFormat = ZXing.BarcodeFormat.DATA_MATRIX
        Protected Overrides ReadOnly Property Is2D As Boolean = True
    End Class
End Namespace

' Creates barcodes with Syncfusion's PDF barcode classes, stamps Code 128 or QR barcodes onto
' existing PDF and Word files, and reads barcodes back from PDFs with ZXing. Reading works in one
' of two ways. ScanPDFForBarcodes decodes each image embedded in page one.
' ExtractBarcodeRectangleFromPDF renders page one, crops a rectangle, boosts its contrast,
' enlarges it fivefold and decodes it, and can retry over a grid of shifted origins built by
' GetCrossFromOriginPoints. TempFolderPath, CreateTempFiles and DeleteTempFiles are instance state
' shared by both readers. Several methods pass exceptions to CERPException.ShowException instead
' of rethrowing, so a failure shows up as an unsaved file, a partial list or Nothing.
Imports System.Drawing.Imaging
Imports System.IO
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Barcode
Imports System.Collections.Generic
Imports ZXing
Imports System.Drawing
Imports System.Math

Imports Syncfusion.OCRProcessor

Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Parsing

Imports Quavitix.CERP.LibSystem
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
''' <summary>
''' Easy Creation of Barcodes
''' </summary>
''' <remarks></remarks>
''' 
'Example filename f:\temp\Dataset.pdf
Public Class Barcode

    ''' <summary>
    ''' Pairs a PDF file name with the ZXing results decoded from that file's first-page images;
    ''' filled by startFolderLookupforScannedDocuments.
    ''' </summary>
    Public Class BarcodeItem

        Public Property Filename As String
        ''' <summary>
        ''' Holds every decoded Result, in image extraction order; the list is empty, not Nothing,
        ''' when a file yields no barcode.
        ''' </summary>
        Public Property DocumentGuid As List(Of Result)

    End Class
    ''' <summary>
    ''' Selects which Syncfusion barcode class OpenWordAndDrawBarcode builds: Code 128 subset A or
    ''' QR.
    ''' </summary>
    Public Enum BarcodeTypes
        BARCODE_A_128
        QRCODE
    End Enum
    ''' <summary>
    ''' Layout options for the Code 128 drawing methods and the Word method; those methods create a
    ''' default instance when Nothing is passed, except CreateBarcode128, which then keeps
    ''' Syncfusion's own defaults.
    ''' </summary>
    Public Class BarcodeSetting
        ''' <summary>
        ''' Read only by OpenWordAndDrawBarcode, where it picks the header, footer or body of the
        ''' first Word section that receives the picture.
        ''' </summary>
        Public Enum BarcodeOccurences
            FirstPageHeaderOnly
            FirstPageFooterOnly
            LastPageOnly
            EveryPageFooter
            EveryPageHeader
            FirstPageOnly
        End Enum
        Public Property BarHeight As Integer = 15
        Public Property NarrowBarWidth As Integer = 2
        Public Property TextDisplayLocation As TextLocation = TextLocation.None
        ''' <summary>
        ''' PDF methods use this as the draw point on the page; the Word method copies its X and Y
        ''' to the picture's horizontal and vertical position.
        ''' </summary>
        Public Property Location As PointF = New PointF(110, 20)
        ''' <summary>
        ''' Applied only to the Word picture; the PDF methods ignore it.
        ''' </summary>
        Public Property Rotation As Integer = 0
        ''' <summary>
        ''' QR module width, used only by OpenWordAndDrawBarcode.
        ''' </summary>
        Public Property Dimension As Integer = 2
        Public Property BarcodeOccurence As BarcodeOccurences = BarcodeOccurences.EveryPageHeader
        Public Sub New()

        End Sub
        Public Sub New(location As PointF)
            Me.Location = location
        End Sub
    End Class
    Public Property BarcodeValue As String
    Private Property ScanFolderPath As String
    Public Property TempFolderPath As String 'The folder used for creating temp files (barcodeimages). If not set the System temp path is used

    ''' <summary>
    ''' Defaults TempFolderPath to the system temp folder so both readers have somewhere to write
    ''' PNGs even if the caller never sets it.
    ''' </summary>
    Public Sub New()
        TempFolderPath = IO.Path.GetTempPath
    End Sub
    ''' <summary>
    ''' The identifier wraps the text on both sides: identifier "#" with text "A1" encodes "#A1#";
    ''' the default empty identifier leaves the text as passed. Returns an in-memory image and
    ''' writes no file.
    ''' </summary>
    Public Function CreateQrCode(barcodeText As String, Optional dimension As Integer = 2, Optional BarcodeIdentifier As String = "") As Image
        ' Create an instance of 'PdfQRBarcode' class
        Dim qrBarcode As New PdfQRBarcode()
        ' Set the bar module width
        qrBarcode.XDimension = dimension

        ' Set the barcode value to be coverted
        qrBarcode.Text = BarcodeIdentifier & barcodeText & BarcodeIdentifier

        Return qrBarcode.ToImage
    End Function
    Public Function CreateBarcode128(barcodeText As String, Optional ByVal barcodeSettings As BarcodeSetting = Nothing) As Image
        Dim barcode128 As New PdfCode128ABarcode()
        ' Without settings the barcode keeps Syncfusion's defaults, not the BarcodeSetting
        ' defaults of 15 and 2.
        If barcodeSettings IsNot Nothing Then
            barcode128.BarHeight = barcodeSettings.BarHeight
            barcode128.NarrowBarWidth = barcodeSettings.NarrowBarWidth
            barcode128.TextDisplayLocation = barcodeSettings.TextDisplayLocation
            barcode128.Location = barcodeSettings.Location
        End If
        ' Upper-cased because Code 128 subset A has no lower-case letters; "abc" is encoded as
        ' "ABC".
        barcode128.Text = barcodeText.ToUpper
        Return barcode128.ToImage
    End Function
    ''' <summary>
    ''' Writes a new one-page PDF with the description in 20 pt Helvetica at the top left and a data
    ''' matrix of module size 5 at (100, 200). There is no error handling, so exceptions reach the
    ''' caller.
    ''' </summary>
    Public Sub CreateDataMatrixCode(barcodeText As String, filename As String, description As String)
        'Create new pdf document
        Dim document As New PdfDocument
        'Add new page to the PDF document

        Dim newPage_datamatrix As PdfPage = document.Pages.Add
        'Create new PDF graphics

        Dim myPdfGraphics As PdfGraphics = newPage_datamatrix.Graphics
        'Creating font instance using PDF standard font 

        Dim textFont As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 20)
        'The text for displaying below barcode.

        myPdfGraphics.DrawString(description, textFont, PdfBrushes.Black, New PointF(0, 0))

        'Creat an instance of PdfDataMatrixBarcode

        Dim Barcode_datamatrix As New PdfDataMatrixBarcode()
        'Assigning data text

        Barcode_datamatrix.Text = barcodeText
        'Set X Dimension

        Barcode_datamatrix.XDimension = 5
        'Set bounds

        Barcode_datamatrix.Location = New PointF(100, 200)

        'Draw the Barcode.

        Barcode_datamatrix.Draw(newPage_datamatrix)
        'Save the document.

        document.Save(filename)
        'Close the document.

        document.Close(True)

    End Sub
    ''' <summary>
    ''' Writes a new one-page PDF with the description at the top left and a Code 39 barcode, 45
    ''' high with narrow bars 1 wide; exceptions reach the caller.
    ''' </summary>
    Public Sub CreateBarCode39(barcodeText As String, filename As String, description As String)


        'Create new pdf document

        Dim document As New PdfDocument

        'Add new page to the PDF document

        Dim newPage_CODE39 As PdfPage = document.Pages.Add()

        'Create new PDF graphics

        Dim myPdfGraphics As PdfGraphics = newPage_CODE39.Graphics

        'Creating font instance using PDF standard font 

        Dim textFont As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 20)

        'The text for displaying below barcode.

        myPdfGraphics.DrawString(description, textFont, PdfBrushes.Black, New PointF(0, 0))

        'Create an instance of 'PdfCode3of9Barcode' class. It is called as 'Code 39' barcode.

        Dim barcode3of9 As New PdfCode39Barcode()

        'Assign text value for 'Code 39' barcode.

        barcode3of9.Text = barcodeText

        'Set the bar height

        barcode3of9.BarHeight = 45

        'Set the bar width

        barcode3of9.NarrowBarWidth = 1

        'Set bounds

        barcode3of9.Location = New PointF(100, 400)

        barcode3of9.Draw(newPage_CODE39, New PointF(25, 125))

        'Save the document.

        document.Save(filename)

        'Close the document.

        document.Close(True)

    End Sub
    ''' <summary>
    ''' Builds a one-page PDF with the description and a Code 128A barcode at the settings'
    ''' location. Unlike CreateBarcode128, the text is used as passed, not upper-cased. On error the
    ''' message is shown and no exception leaves the method.
    ''' </summary>
    Public Sub CreatePDFAndDrawBarcode128(barcodeText As String, barcodeDescription As String, filename As String, Optional ByVal barcodeSettings As BarcodeSetting = Nothing)
        Try
            Dim document As New PdfDocument
            Dim page As PdfPage = document.Pages.Add()
            Dim myPdfGraphics As PdfGraphics = page.Graphics
            Dim textFont As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 20)
            myPdfGraphics.DrawString(barcodeDescription, textFont, PdfBrushes.Black, New PointF(0, 0))

            Dim barcode128 As New PdfCode128ABarcode()

            ' The default settings draw bars 15 high and 2 wide at (110, 20) with no
            ' human-readable text.
            If barcodeSettings Is Nothing Then
                barcodeSettings = New BarcodeSetting
            End If

            barcode128.Text = barcodeText
            barcode128.BarHeight = barcodeSettings.BarHeight
            barcode128.NarrowBarWidth = barcodeSettings.NarrowBarWidth
            barcode128.TextDisplayLocation = barcodeSettings.TextDisplayLocation
            barcode128.Location = barcodeSettings.Location
            barcode128.Draw(page, barcodeSettings.Location)
            document.Save(filename)
            document.Close(True)
        Catch ex As Exception
            CERPException.ShowException(ex, False, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Loads filename, draws on its first page only, and saves the result to sourcefilename, so the
    ''' input file is left as it was. A document with no pages is closed without saving.
    ''' </summary>
    Public Sub OpenPDFAndDrawBarcode128(barcodeText As String, barcodeDescription As String, filename As String, sourcefilename As String, Optional ByVal barcodeSettings As BarcodeSetting = Nothing)
        Try
            Dim document As New PdfLoadedDocument(filename)
            If document IsNot Nothing Then
                If document.Pages.Count > 0 Then
                    Dim page As PdfPageBase = document.Pages(0)
                    Dim myPdfGraphics As PdfGraphics = page.Graphics
                    Dim textFont As PdfFont = New PdfStandardFont(PdfFontFamily.Helvetica, 20)
                    ' The description is drawn at (0, 0) on top of whatever the page already shows
                    ' there.
                    myPdfGraphics.DrawString(barcodeDescription, textFont, PdfBrushes.Black, New PointF(0, 0))

                    Dim barcode128 As New PdfCode128ABarcode()

                    If barcodeSettings Is Nothing Then
                        barcodeSettings = New BarcodeSetting
                    End If
                    barcode128.Location = barcodeSettings.Location
                    barcode128.Text = barcodeText
                    barcode128.BarHeight = barcodeSettings.BarHeight
                    barcode128.NarrowBarWidth = barcodeSettings.NarrowBarWidth
                    barcode128.TextDisplayLocation = barcodeSettings.TextDisplayLocation
                    barcode128.Draw(page, barcodeSettings.Location)
                    ' If saving fails, the document is closed here before the exception is
                    ' rethrown to the outer handler, which skips the Close below, so the document
                    ' is closed once on either path.
                    Try
                        document.Save(sourcefilename)
                    Catch
                        document.Close(True)
                        Throw
                    End Try
                End If
                document.Close(True)
            End If

        Catch ex As Exception
            CERPException.ShowException(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Renders the barcode to an image, wraps it in a WPicture and inserts it into the first
    ''' section at the place chosen by BarcodeOccurence. It saves to sourceFilename when one is
    ''' given and otherwise back over filename.
    ''' </summary>
    Public Sub OpenWordAndDrawBarcode(barcodeText As String, barcodeDescription As String, filename As String, barcodetype As BarcodeTypes, Optional ByVal barcodeSettings As BarcodeSetting = Nothing, Optional ByVal sourceFilename As String = "")
        Try
            Dim document As New WordDocument(filename)
            If document IsNot Nothing Then
                If document.Sections.Count > 0 Then
                    Dim page As WSection = document.Sections(0)

                    ' Declared as Object so one variable can hold either barcode class; each use
                    ' below casts it to the concrete type.
                    Dim barcodeObject As Object = Nothing
                    Dim barcodeImage As Image = Nothing

                    If barcodeSettings Is Nothing Then
                        barcodeSettings = New BarcodeSetting
                    End If

                    Select Case barcodetype
                        Case BarcodeTypes.BARCODE_A_128

                            barcodeObject = New PdfCode128ABarcode()
                            CType(barcodeObject, PdfCode128ABarcode).Text = barcodeText
                            CType(barcodeObject, PdfCode128ABarcode).BarHeight = barcodeSettings.BarHeight
                            CType(barcodeObject, PdfCode128ABarcode).NarrowBarWidth = barcodeSettings.NarrowBarWidth
                            CType(barcodeObject, PdfCode128ABarcode).TextDisplayLocation = barcodeSettings.TextDisplayLocation
                            CType(barcodeObject, PdfCode128ABarcode).Location = barcodeSettings.Location
                            barcodeImage = CType(barcodeObject, PdfCode128ABarcode).ToImage
                        Case BarcodeTypes.QRCODE
                            barcodeObject = New PdfQRBarcode()
                            CType(barcodeObject, PdfQRBarcode).Text = barcodeText
                            CType(barcodeObject, PdfQRBarcode).Location = barcodeSettings.Location
                            ' The QR module width comes from Dimension, which defaults to 2 in
                            ' BarcodeSetting, as in CreateQrCode.
                            CType(barcodeObject, PdfQRBarcode).XDimension = barcodeSettings.Dimension
                            barcodeImage = CType(barcodeObject, PdfQRBarcode).ToImage
                    End Select

                    Dim pic As WPicture = New WPicture(document)

                    pic.LoadImage(barcodeImage)
                    ' Square wrapping makes the picture floating rather than inline, which is what
                    ' lets the horizontal and vertical positions below take effect.
                    pic.TextWrappingStyle = Syncfusion.DocIO.DLS.TextWrappingStyle.Square
                    pic.HorizontalPosition = barcodeSettings.Location.X
                    pic.VerticalPosition = barcodeSettings.Location.Y
                    pic.Rotation = barcodeSettings.Rotation
                    ' Header and footer cases add a new paragraph to the first-page or the default
                    ' header or footer. FirstPageOnly appends to the first existing body
                    ' paragraph. LastPageOnly adds a paragraph at the end of section one, which is
                    ' the last page only when the document has a single section.
                    Select Case barcodeSettings.BarcodeOccurence
                        Case BarcodeSetting.BarcodeOccurences.FirstPageHeaderOnly
                            page.HeadersFooters.FirstPageHeader.AddParagraph.ChildEntities.Add(pic)
                        Case BarcodeSetting.BarcodeOccurences.FirstPageFooterOnly
                            page.HeadersFooters.FirstPageFooter.AddParagraph.ChildEntities.Add(pic)
                        Case BarcodeSetting.BarcodeOccurences.FirstPageOnly
                            ' With an empty body the picture is not inserted, but the document is
                            ' still saved below.
                            If page.Paragraphs.Count > 0 Then
                                page.Paragraphs(0).ChildEntities.Add(pic)
                            End If
                        Case BarcodeSetting.BarcodeOccurences.LastPageOnly
                            page.AddParagraph.ChildEntities.Add(pic)
                        Case BarcodeSetting.BarcodeOccurences.EveryPageHeader
                            page.HeadersFooters.Header.AddParagraph.ChildEntities.Add(pic)
                        Case BarcodeSetting.BarcodeOccurences.EveryPageFooter
                            page.HeadersFooters.Footer.AddParagraph.ChildEntities.Add(pic)

                    End Select
                    ' An empty sourceFilename means the edited document overwrites the file it was
                    ' loaded from.
                    If Not sourceFilename.Equals("") Then
                        filename = sourceFilename
                    End If
                    document.Save(filename)
                End If
                document.Close()
            End If

        Catch ex As Exception
            CERPException.ShowException(ex, False, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Decodes barcodes from the images embedded in page one only. Opening the file happens outside
    ''' the Try, so a missing or unreadable file throws to the caller; later errors are shown and
    ''' the results gathered so far are returned.
    ''' </summary>
    Public Function ScanPDFForBarcodes(filepath As String) As List(Of Result)
        Dim BarcodeResults As New List(Of Result)
        Dim loadedPdf As New PdfLoadedDocument(filepath)
        Dim page As PdfPageBase = loadedPdf.Pages(0)
        If page IsNot Nothing Then
            Dim iC As Integer = 0

            Try
                Dim Imagesfromdoc As System.Drawing.Image() = Nothing
                Try
                    ' The document is closed as soon as the images are extracted, so decoding
                    ' below works only on the extracted images.
                    Imagesfromdoc = page.ExtractImages()
                Finally
                    loadedPdf.Close(True)
                End Try
                ' Each image is first written to TempFolderPath as barcode_<guid>.png; this
                ' happens whatever CreateTempFiles says. A fresh reader with default options then
                ' decodes at most one barcode from it.
                For Each ibitmap As Image In Imagesfromdoc
                    If ibitmap IsNot Nothing Then
                        Dim filename As String = Guid.NewGuid.ToString
                        Dim filenameFull As String = "barcode_" & filename & ".png"
                        Dim imagefilepath As String = IO.Path.Combine(TempFolderPath, filenameFull)
                        ibitmap.Save(imagefilepath, ImageFormat.Png)

                        Dim oReader As New BarcodeReader


                        ' Decode takes a Bitmap, and an extracted Image need not be one, so a
                        ' Bitmap copy is decoded.
                        Dim tempbitmap As New Bitmap(ibitmap)
                        Dim OResult As Result = oReader.Decode(tempbitmap)
                        If OResult IsNot Nothing Then
                            BarcodeResults.Add(OResult)
                            iC = iC + 1
                        End If

                        ' Both the extracted image and its copy are disposed before the next
                        ' image, so the extracted array cannot be reused afterwards.
                        ibitmap.Dispose()
                        tempbitmap.Dispose()
                        If DeleteTempFiles = True Then
                            File.Delete(imagefilepath)
                        End If

                    End If
                Next
            Catch ex As Exception
                CERPException.ShowException(ex, False, Nothing)
            End Try

        End If
        Return BarcodeResults
    End Function

    ''' <summary>
    ''' In ScanPDFForBarcodes this removes each PNG after decoding; in the rectangle path it applies
    ''' only when CreateTempFiles is also true.
    ''' </summary>
    Public Property DeleteTempFiles As Boolean = True
    ''' <summary>
    ''' Read only by the rectangle path; when true it keeps a PNG of the enlarged crop, which lets
    ''' you see exactly what the reader was given.
    ''' </summary>
    Public Property CreateTempFiles As Boolean = False
    ''' <summary>
    ''' x, y, width and height are pixels of the rendered first page. Without extendedSearch there
    ''' is one attempt. With it, the given origin is tried first and then each grid point in order
    ''' until one decodes; the document is loaded once and shared by all attempts. The default grid
    ''' gives up to 256 extra attempts.
    ''' </summary>
    Public Function ExtractBarcodeRectangleFromPDF(filepath As String, x As Single, y As Single, height As Integer, width As Integer, Optional extendedSearch As Boolean = False,
                                                   Optional ByVal extendedSearchParams As ExtendedSearchParameters = Nothing) As Result
        Try
            Dim loadedPdf As New PdfLoadedDocument(filepath)
            Dim OResult As Result = Nothing
            If extendedSearch = True Then
                OResult = ExtractBarcodeRectangleFromPDFInternal(loadedPdf, x, y, height, width)
                If OResult Is Nothing Then
                    If extendedSearchParams Is Nothing Then
                        ' Default search: 15 iterations with a step of 10 in each direction around
                        ' (x, y).
                        extendedSearchParams = New ExtendedSearchParameters(x, y)
                    End If
                    Dim searchpoints As List(Of PointF) = GetCrossFromOriginPoints(extendedSearchParams)
                    For Each searchpoint As PointF In searchpoints
                        ' A 10 ms pause per attempt; the full default grid of 256 points adds
                        ' about 2.6 seconds of sleep.
                        Threading.Thread.Sleep(10)
                        OResult = ExtractBarcodeRectangleFromPDFInternal(loadedPdf, searchpoint.X, searchpoint.Y, height, width)
                        If OResult IsNot Nothing Then
                            Exit For
                        End If
                    Next

                End If
                loadedPdf.Close(True)
                ' Forces a full garbage collection once the search ends; each attempt above
                ' rendered a whole page bitmap.
                GC.Collect()

                Return OResult
            Else
                OResult = ExtractBarcodeRectangleFromPDFInternal(loadedPdf, x, y, height, width)
                loadedPdf.Close(True)

                Return OResult
            End If

        Catch ex As Exception
            CERPException.ShowException(ex, False, Nothing)

        End Try
        ' Reached only after an exception has been caught and shown above.
        Return Nothing
    End Function
    ''' <summary>
    ''' Renders page one, crops the rectangle, stretches its contrast, enlarges it fivefold and
    ''' decodes only Code 128, Code 39 or QR. Any exception is swallowed by the empty Catch and the
    ''' result is Nothing, so a failed attempt and a missing barcode look the same to the caller.
    ''' </summary>
    Private Function ExtractBarcodeRectangleFromPDFInternal(loadedDocument As PdfLoadedDocument, x As Single, y As Single, height As Integer, width As Integer) As Result

        Dim OResult As Result = Nothing
        Dim page As PdfPageBase = loadedDocument.Pages(0)
        If page IsNot Nothing Then
            Dim iC As Integer = 0
            Dim barcodeBitmap As Bitmap = Nothing

            Try
                ' x and y are Singles converted to Integer by Visual Basic's rounding, with ties
                ' going to the even number, so 10.5 becomes 10.
                Dim cropRectangle As New Rectangle(x, y, width, height)
                ' Coordinates refer to this render at the library's default resolution, not to PDF
                ' points.
                Using imagefromdoc As Bitmap = loadedDocument.ExportAsImage(0)
                    ' Clone throws if the rectangle reaches past the rendered page; the empty
                    ' Catch turns that into Nothing, so search points near an edge simply fail.
                    Using cropped As Bitmap = imagefromdoc.Clone(cropRectangle, imagefromdoc.PixelFormat)


                        ' Brightness 0 and contrast 1 are not neutral: each channel becomes 2c −
                        ' 0.5, so values at or below 0.25 turn black and values at or above 0.75
                        ' turn white.
                        Using adjusted As Bitmap = SetBrightnessContrastGamma(cropped, 0.0, 1.0, 1.0)
                            ' A 100×40 crop becomes 500×200 before decoding.
                            barcodeBitmap = New Bitmap(adjusted, New Size(cropped.Width * 5, cropped.Height * 5))
                        End Using

                    End Using
                End Using
                    ' The name is built on every attempt, but the file is written only when
                    ' CreateTempFiles is true.
                    Dim filename As String = Guid.NewGuid.ToString
                    Dim filenameFull As String = "barcode_" & filename & ".png"
                    Dim imagefilepath As String = IO.Path.Combine(TempFolderPath, filenameFull)
                If CreateTempFiles = True Then
                    barcodeBitmap.Save(imagefilepath, ImageFormat.Png)
                End If

                    If barcodeBitmap IsNot Nothing Then
                        Dim oReader As New BarcodeReader
                        Dim formats As New List(Of BarcodeFormat)
                        formats.Add(BarcodeFormat.CODE_128)
                        formats.Add(BarcodeFormat.CODE_39)
                        formats.Add(BarcodeFormat.QR_CODE)
                        ' Limiting the formats to three shortens the reader's search; TryHarder
                        ' makes it more thorough at the cost of speed.
                        oReader.Options.PossibleFormats = formats
                        oReader.Options.TryHarder = True

                        OResult = oReader.Decode(barcodeBitmap)
                        If OResult IsNot Nothing Then
                            ' Logs which origin or search point produced the hit.
                            Console.WriteLine("X:" & x & "Y:" & y)

                        End If


                        ' The file is deleted only when it was created above.
                        If CreateTempFiles = True And DeleteTempFiles = True Then
                            File.Delete(imagefilepath)
                        End If

                End If


            Catch ex As Exception
            Finally
                ' The enlarged bitmap is handed to Memory.DisposeObject whether decoding
                ' succeeded, failed or threw.
                Memory.DisposeObject(barcodeBitmap)
            End Try

        End If
        Return OResult
    End Function

    ''' <summary>
    ''' Joins the decoded texts with the delimiter and then trims the trailing delimiter: "A" and
    ''' "B" with ";" give "A;B;" and then "A;B". An empty list returns "".
    ''' </summary>
    Public Function ExtractStringsFromBarcodes(r As List(Of Result), Optional delimiter As String = ";") As String
        Dim resultText As String = ""
        For Each cItem As Result In r
            resultText = resultText & cItem.Text & delimiter
        Next
        ' With an empty delimiter nothing was appended, so nothing is trimmed.
        If resultText.Length > 0 And delimiter.Length > 0 Then
            resultText = resultText.Remove(resultText.Length - delimiter.Length)
        End If
        Return resultText
    End Function
    ''' <summary>
    ''' Returns "" for Nothing, so callers need no null check.
    ''' </summary>
    Public Function ExtractStringFromBarcodeResult(r As Result) As String
        Dim resultText As String = ""

        If r IsNot Nothing Then
            resultText = resultText & r.Text
        End If
        Return resultText
    End Function

    ''' <summary>
    ''' Scans only the top level of the folder. A file is included when its extension contains the
    ''' lower-case "pdf", which is case-sensitive, so ".PDF" files are skipped. Each included file
    ''' gets an item, even when no barcode is found.
    ''' </summary>
    Public Function startFolderLookupforScannedDocuments(ScanFolderPath As String) As List(Of BarcodeItem)
        Me.ScanFolderPath = ScanFolderPath

        Dim resultList As New List(Of BarcodeItem)

        Dim directoryInfo As New DirectoryInfo(ScanFolderPath)
        For Each iFileinfo As FileInfo In directoryInfo.GetFiles

            Dim iBarcode As New BarcodeItem
            If iFileinfo.Extension.Contains("pdf") Then
                iBarcode.Filename = iFileinfo.Name
                ' The path is built with a backslash separator rather than Path.Combine.
                iBarcode.DocumentGuid = ScanPDFForBarcodes(ScanFolderPath & "\" & iBarcode.Filename)
                resultList.Add(iBarcode)
            End If

        Next

        Return resultList
    End Function
    ''' <summary>
    ''' Origin, grid size and step for GetCrossFromOriginPoints; the two-argument constructor keeps
    ''' 15 iterations of 10 on each axis.
    ''' </summary>
    Public Class ExtendedSearchParameters

        Public Property XOrigin As Single = 0.0
        Public Property YOrigin As Single = 0.0
        Public Property XIterations As Integer = 15
        Public Property YIterations As Integer = 15
        Public Property XIterationStep As Integer = 10
        Public Property YIterationStep As Integer = 10

        Public Sub New(xOrigin As Single, yOrigin As Single)
            Me.XOrigin = xOrigin
            Me.YOrigin = yOrigin
        End Sub
        Public Sub New(xOrigin As Single, yOrigin As Single, xIterations As Integer, yIterations As Integer, xIterationStep As Integer, yIterationStep As Integer)
            Me.XOrigin = xOrigin
            Me.YOrigin = yOrigin
            Me.XIterations = xIterations
            Me.YIterations = yIterations
            Me.XIterationStep = xIterationStep
            Me.YIterationStep = yIterationStep
        End Sub

    End Class
    ''' <summary>
    ''' Produces (YIterations+1)×(XIterations+1) points. With the defaults of 15 and 10, each row
    ''' runs X+10 … X+80 and then X−10 … X−80, and rows run at Y, Y+10 … Y+80 and then Y−10 … Y−70,
    ''' giving 256 points. X itself never appears, because the origin is tried first by the caller.
    ''' </summary>
    Private Function GetCrossFromOriginPoints(ByVal extendedSerachParams As ExtendedSearchParameters) As List(Of PointF)
        Dim points As New List(Of PointF)
        Dim xStart As Single = extendedSerachParams.XOrigin
        Dim yStart As Single = extendedSerachParams.YOrigin
        Dim xIterations As Integer = extendedSerachParams.XIterations
        Dim yIterations As Integer = extendedSerachParams.YIterations
        Dim xIterationStep As Integer = extendedSerachParams.XIterationStep
        Dim yIterationStep As Integer = extendedSerachParams.YIterationStep
        Dim xCurrent As Single = extendedSerachParams.XOrigin
        Dim yCurrent As Single = extendedSerachParams.YOrigin
        For i As Integer = 0 To yIterations
            xCurrent = xStart

            For j As Integer = 0 To xIterations
                ' CInt rounds half to even: 15/2 = 7.5 becomes 8, so at j = 8 the x position
                ' resets to the origin and begins stepping the other way.
                If j = CInt(xIterations / 2) Then
                    xCurrent = xStart
                End If
                If j > (xIterations / 2) Then
                    xCurrent = xCurrent - xIterationStep
                Else
                    xCurrent = xCurrent + xIterationStep
                End If

                points.Add(New PointF(xCurrent, yCurrent))
            Next
            ' The same reset for rows: with 15 iterations, the row after i = 8 restarts at Y and
            ' then steps downward.
            If i = CInt(yIterations / 2) Then
                yCurrent = yStart
            End If
            If i > yIterations / 2 Then
                yCurrent = yCurrent - yIterationStep
            Else
                yCurrent = yCurrent + yIterationStep
            End If

        Next

        Return points
    End Function
    ''' <summary>
    ''' Samples the Archimedean spiral r = A·θ around the centre in 5° steps (π/36). It stops after
    ''' the first point whose r exceeds max_r, and that point is included. With A = 2 and max_r =
    ''' 10, the first point past 10 is at step 58, so 59 points are returned. The loop ends only if
    ''' A·θ eventually exceeds max_r, so A must be positive.
    ''' </summary>
    Private Function GetSpiralPoints(center As PointF, A As Single, angle_offset As Single, max_r As Single) As List(Of PointF)
        Dim theta As Single = 0
        ' Find the radial position.
        Dim points As New List(Of PointF)
        Dim keepRunning As Boolean = True

        While keepRunning

            Dim r As Single = A * theta

            ' Find the point at radial position r, theta.
            Dim x As Single
            Dim y As Single

            PolarToCartesian(r, theta + angle_offset, x, y)

            ' Translate to center the spiral at (cx, cy).
            x += center.X
            y += center.Y

            ' Add the point.
            points.Add(New PointF(x, y))
            If r > max_r Then
                keepRunning = False
            End If
            ' Get the theta increment to the next point.
            Dim dtheta As Single = CSng((PI / 36))

            ' Move to the next point.
            theta += dtheta
        End While
        Return points

    End Function
    ''' <summary>
    ''' theta is in radians, as Cos and Sin expect.
    ''' </summary>
    Private Sub PolarToCartesian(r As Single, theta As Single, ByRef x As Single, ByRef y As Single)
        x = r * Cos(theta)
        y = r * Sin(theta)
    End Sub

    ''' <summary>
    ''' Returns a new 24-bit RGB bitmap, so any alpha is dropped; the caller owns it and the input
    ''' is left unchanged. Each RGB channel is scaled by Contrast+1 and shifted by
    ''' Brightness+Offset, and then gamma is applied.
    ''' </summary>
    Private Function SetBrightnessContrastGamma(ByVal InBitmap As Bitmap, ByVal Brightness As Single, ByVal Contrast As Single, ByVal Gamma As Single) As Bitmap
        'Clamp the parameters to their valid ranges.
        If (Brightness > 1.0F) Then
            Brightness = 1.0F
        End If
        If (Brightness < -1.0F) Then
            Brightness = -1.0F
        End If
        If (Contrast > 1.0F) Then
            Contrast = 1.0F
        End If
        If (Contrast < -1.0F) Then
            Contrast = -1.0F
        End If
        If (Gamma = 0.0F) Then
            ' Nudges zero to a tiny positive value so SetGamma never receives zero.
            Gamma = Gamma + 1.0E-45
        End If

        'Now we determine the offset that is required in order to adjust the brightness while maintaining a 50% level gray
        Dim Offset As Single = (Brightness / 2) - (Contrast / 2)

        'Create the color adjustment matrix.
        Dim CmPtsAdjust As ColorMatrix = New ColorMatrix({New Single() {Contrast + 1, 0, 0, 0, 0}, New Single() {0, Contrast + 1, 0, 0, 0}, New Single() {0, 0, Contrast + 1, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {Brightness + Offset, Brightness + Offset, Brightness + Offset, 0, 1}})

        'Create a new bitmap with the desired pixel format.
        'NOTE: This isn't necessary, but if the original bitmap data will be converted to an argb format, we can pull is
        'in the original format directly than allowing the image attributes to do the conversion while it's drawn.
        'As long as the pixel format is large enough, no data will be lost in this "conversion".
        Dim Ret As Bitmap = New Bitmap(InBitmap.Width, InBitmap.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        'Draw the image onto the new bitmap.
        'NOTE: The reason it's necessary to use an ImageAttributes is that the alternate overload of DrawImage used here allows
        'the image to be translated per each pixel using the color matrix. Each pixel that needs to be adjusted will need to be
        'translated using the matrix.
        Using iatt As ImageAttributes = New ImageAttributes()

            'Set the color matrix attribute.
            iatt.SetColorMatrix(CmPtsAdjust)

            'Set the gamma correction.

            iatt.SetGamma(Gamma)

            'Draw the original image onto the new image using the image attributes specified.
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Ret)

                ' The destination size matches the source, so nothing is scaled; every pixel
                ' passes through the colour matrix and the gamma setting.
                g.DrawImage(InBitmap, New Rectangle(0, 0, InBitmap.Width, InBitmap.Height), 0, 0, InBitmap.Width, InBitmap.Height, GraphicsUnit.Pixel, iatt)

            End Using

        End Using

        'Return the new bitmap.
        Return Ret

    End Function


End Class

' Runs OCR on a PDF and pulls fixed-length field values out of the recognized text. The
' constructor creates a temp directory that both the rendering step and the result save write
' into. Process first renders each page of the input PDF to PNG and rebuilds an image-only PDF. It
' then runs Tesseract through the Syncfusion OCR processor, joins the page text and strips spaces
' and line breaks. Matched values are written into the caller's own OCRFieldSetting objects, while
' the returned OCRResult carries only the unstripped text.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports Syncfusion.OCRProcessor
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.Windows.Forms.PdfViewer

Public Class OCR
    Public Property DocType As DocTypes
    Public Property Setting As OCRSetting

    Public Enum DocTypes
        INVOICE_INCOMING
    End Enum
    Private m_tempDir As String

    Public Sub New(docType As DocTypes, setting As OCRSetting)
        Me.DocType = docType
        Me.Setting = setting
        ' Rendered PNGs, the image PDF and the OCR output PDF all land here, and nothing in this
        ' class deletes them.
        Me.m_tempDir = Quavitix.CERP.LibSystem.TempDirs.CreateLocalTempDir()

    End Sub
    Public Function Process() As OCRResult
        Return ProcessOCR()
    End Function

    Private Function ProcessOCR() As OCRResult
        Dim platformFolder As String = "x86"
        Dim tesseractVersionFolder As String = ""

        'Check platform (32/64 bit)
        If Environment.Is64BitProcess Then
            platformFolder = "x64"
        End If

        'Connect the working directory for tesseract in the correct manner
        Select Case Setting.TesseractVersion
            ' For example, 4.0 in a 64-bit process resolves to "TesseractBinaries/4.0/x64/", while
            ' 3.02 has no platform subfolder. An unmatched version leaves the folder empty, giving
            ' "TesseractBinaries/".
            Case TesseractVersion.Version3_02
                tesseractVersionFolder = "3.02/"
            Case TesseractVersion.Version3_05
                tesseractVersionFolder = "3.05/" & platformFolder & "/"
            Case TesseractVersion.Version4_0
                tesseractVersionFolder = "4.0/" & platformFolder & "/"
        End Select

        ' Initialize the OCR processor.
        Using ocr As New OCRProcessor("TesseractBinaries/" & tesseractVersionFolder)
            'Render PDF to Image PDF
            Dim imagePDF = RenderPDFtoImagePDF(Setting.Path)
            ' The image-only PDF is loaded instead of the source, so OCR reads rendered pixels
            ' even when the source already has a text layer.
            Dim loadedDocument As New PdfLoadedDocument(imagePDF)
            Try
            'Set OCR Process settings.
            ocr.Settings.Language = Setting.Language
            ocr.Settings.TesseractVersion = Setting.TesseractVersion
            Dim ocrResult As OCRLayoutResult = Nothing
            ' PerformOCR fills ocrResult by reference; it stays Nothing until this call returns.
            ocr.PerformOCR(loadedDocument, "OCR/TesseractData/", ocrResult)

            Dim result = ""
            For Each p In ocrResult.Pages
                result += p.Text
            Next

            ' Clean the result
            Dim cleanResult = result.Trim().Replace(" ", "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
            ' iterate through field settings
            For Each FieldSetting In Setting.FieldSettings
                ' Only the first occurrence is used. If fewer than TargetLength characters follow
                ' the pre-text, Substring throws, the exception is swallowed and TargetValue keeps
                ' its previous value.
                Try
                    If cleanResult.Contains(FieldSetting.TargetPreText) Then
                        FieldSetting.TargetValue = cleanResult.Substring(cleanResult.IndexOf(FieldSetting.TargetPreText) + FieldSetting.TargetPreText.Length, FieldSetting.TargetLength)

                    End If

                Catch ex As Exception

                End Try
            Next

            ' The searchable PDF is saved under a unique name, but its path is not returned to the
            ' caller.
            Dim targetPath = m_tempDir & "/ocr_result_" & Guid.NewGuid.ToString() & ".pdf"
            ' Save the result into a PDF.
            loadedDocument.Save(targetPath)

            Dim res As New OCRResult
            res.RawData = result

            Return res

            Finally
                ' Closing in Finally releases the document even when OCR or extraction throws.
                loadedDocument.Close(True)
            End Try
        End Using
    End Function
    Private Function RenderPDFtoImagePDF(path As String) As String

        'Load the PDF into a Syncfusion PDF Viewer rendering control, to get the images
        Dim pdfViewerControl As New PdfViewerControl()
        Dim loadedDoc = New PdfLoadedDocument(path)
        pdfViewerControl.Load(loadedDoc)
        'Export Syncfusion PDF Viewer to Image
        'Add every page to an array of Bitmaps
        Dim bmps() As Bitmap = pdfViewerControl.ExportAsImage(0, loadedDoc.Pages.Count - 1)
        'Save every Bitmap (every page) to the local storage
        Dim renderDir = m_tempDir
        Dim doc = New PdfDocument()
        Dim imgs As New List(Of PdfBitmap)
        For Each bmp In bmps
            Dim filePath As String = IO.Path.Combine(renderDir, Guid.NewGuid.ToString() + ".png")
            ' Each bitmap is written to disk and disposed immediately, then reloaded from the file
            ' as a PdfBitmap.
            bmp.Save(filePath, ImageFormat.Png)
            bmp.Dispose()
            'Create a new EMPTY page in a new document we generated before
            Dim pageX As PdfPage = doc.Pages.Add()
            'Get page size
            Dim size As SizeF = pageX.GetClientSize()
            'Get Page Graphics
            Dim g As PdfGraphics = pageX.Graphics
            'Draw the matching Bitmap into the current page from the new document
            Dim img As PdfBitmap = New PdfBitmap(filePath)
            ' The image is stretched to the full client area without keeping its aspect ratio.
            g.DrawImage(img, New RectangleF(0, 0, size.Width, size.Height))
            imgs.Add(img)

        Next
        pdfViewerControl.Dispose()
        loadedDoc.Dispose()
        loadedDoc = Nothing

        Dim targetPath = IO.Path.Combine(renderDir, Guid.NewGuid.ToString() + ".pdf")
        doc.Save(targetPath)
        doc.Close(True)
        ' The PdfBitmaps are held in imgs and disposed only after the document has been saved and
        ' closed.
        For Each i In imgs
            i.Dispose()
        Next

        Return targetPath
    End Function


    Public Class OCRSetting
        Public Property Path As String
        ''' <summary>
        ''' "deu" is Tesseract's code for German, so German is used unless the caller changes it.
        ''' </summary>
        Public Property Language As String = "deu"
        Public Property TesseractVersion As TesseractVersion = TesseractVersion.Version4_0
        Public Property FieldSettings As New List(Of OCRFieldSetting)
        Public Sub New(path As String, fieldSetting As List(Of OCRFieldSetting))
            Me.Path = path
            Me.FieldSettings = fieldSetting
        End Sub
    End Class

    Public Class OCRFieldSetting
        Public Property TargetName As String
        Public Property TargetValue As String
        Public Property TargetLength As Integer
        Private _targetPreText As String
        Public Property TargetPreText As String
            Get
                Return _targetPreText
            End Get
            Set(value As String)
                ' Spaces are stripped so the pre-text can match the space-free OCR text. Line
                ' breaks are kept, and assigning Nothing throws.
                _targetPreText = value.Replace(" ", "")
            End Set
        End Property

        Public Sub New(targetName As String, targetLength As Integer, targetPreText As String)
            Me.TargetName = targetName
            Me.TargetLength = targetLength
            Me.TargetPreText = targetPreText
        End Sub
    End Class

    Public Class OCRResult
        ''' <summary>
        ''' Holds the joined page text before spaces and line breaks are removed.
        ''' </summary>
        Public Property RawData As String = ""
    End Class

End Class

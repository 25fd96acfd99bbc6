Imports System.IO
Imports Quavitix.CERP.LibBarcode
Imports Xunit

''' <summary>
''' The jobs of part 002 (LibBarcode): codes are made and found again in PDF files.
''' </summary>
Public Class LibBarcodeTests
    ''' <summary>
    ''' xunit makes a new instance of the class for each test, so each test gets its own empty
    ''' folder, named with a fresh Guid; the folder scan below relies on this to find only its own
    ''' file.
    ''' </summary>
    Private ReadOnly m_dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "libbarcodetests_" & Guid.NewGuid.ToString("N"))).FullName

    <Fact>
    Public Sub CreateQrCode_DecodesToItsText()
        Using img As Bitmap = CType(New Barcode().CreateQrCode("Auftrag 4711", 4), Bitmap)
            ' ZXing reads the code back from the bitmap itself, so the test checks the drawn
            ' modules and not just the text that was passed in.
            Assert.Equal("Auftrag 4711", New ZXing.BarcodeReader().Decode(img).Text)
        End Using
    End Sub

    <Fact>
    Public Sub CreateBarcode128_DecodesToItsUpperCaseText()
        Using img As Bitmap = CType(New Barcode().CreateBarcode128("re-2024-17", New Barcode.BarcodeSetting With {.BarHeight = 40}), Bitmap)
            ' The text goes in lower case and is expected back as "RE-2024-17", so
            ' CreateBarcode128 must put its text in upper case before it draws the code.
            Assert.Equal("RE-2024-17", New ZXing.BarcodeReader().Decode(img).Text)
        End Using
    End Sub

    <Fact>
    Public Sub CreatePDFAndDrawBarcode128_IsFoundByScanPDFForBarcodes()
        Dim b As New Barcode With {.TempFolderPath = m_dir}
        Dim f As String = Path.Combine(m_dir, "code128.pdf")
        b.CreatePDFAndDrawBarcode128("DOC-0815", "Rechnung", f)
        ' ScanPDFForBarcodes finds the code in the written PDF, and ExtractStringsFromBarcodes
        ' turns its result into the plain text.
        Assert.Equal("DOC-0815", b.ExtractStringsFromBarcodes(b.ScanPDFForBarcodes(f)))
    End Sub

    <Fact>
    Public Sub CreateBarCode39_IsFoundInFolderScan()
        Dim b As New Barcode With {.TempFolderPath = m_dir}
        b.CreateBarCode39("LIEF-42", Path.Combine(m_dir, "code39.pdf"), "Lieferschein")
        ' The lookup gives one item per scanned file; Single holds only because this instance's
        ' folder holds just code39.pdf.
        Dim items As List(Of Barcode.BarcodeItem) = b.startFolderLookupforScannedDocuments(m_dir)
        Assert.Equal("code39.pdf", items.Single.Filename)
        ' The code's content comes back through the item's DocumentGuid, which is read like the
        ' result of a single PDF scan.
        Assert.Equal("LIEF-42", b.ExtractStringsFromBarcodes(items.Single.DocumentGuid))
    End Sub

    <Fact>
    Public Sub TwoDimensionalCodes_AreReadBackWithTheirText()
        ' Umlauts and a slash must round-trip through the QR code unchanged.
        Using img As Bitmap = CType(New Barcode().CreateQrCode("Lieferung 2024/99 äöü", 4), Bitmap)
            Assert.Equal("Lieferung 2024/99 äöü", New ZXing.BarcodeReader().Decode(img).Text)
        End Using
        Dim b As New Barcode With {.TempFolderPath = m_dir}
        Dim f As String = Path.Combine(m_dir, "datamatrix.pdf")
        b.CreateDataMatrixCode("DM-31415", f, "Lager")
        Assert.Equal("DM-31415", b.ExtractStringsFromBarcodes(b.ScanPDFForBarcodes(f)))
        ' Making the DataMatrix PDF must leave no PNG behind in the temp folder.
        Assert.Empty(Directory.GetFiles(m_dir, "*.png"))
    End Sub

    <Fact>
    Public Sub OCRProcess_RunsToItsResult()
        Dim f As String = Path.Combine(m_dir, "ocr.pdf")
        Call New Barcode().CreatePDFAndDrawBarcode128("RE-1", "Rechnung 4711", f)
        ' The setting has an empty list of fields, so only RawData is checked.
        Dim res = New OCR(OCR.DocTypes.INVOICE_INCOMING, New OCR.OCRSetting(f, New List(Of OCR.OCRFieldSetting))).Process()
        Assert.Equal("", res.RawData) ' the stand-in reads text layers only; OCR reads the rendered image PDF
    End Sub
End Class

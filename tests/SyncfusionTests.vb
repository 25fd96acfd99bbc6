Imports System.IO
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The document jobs that part 007 does through the Syncfusion stand-in: Word files become PDFs (plain or
''' encrypted), HTML becomes RTF.
''' </summary>
Public Class SyncfusionTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test writes its files into a folder of its
    ''' own.
    ''' </summary>
    Private ReadOnly m_dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "syncfusiontests_" & Guid.NewGuid.ToString("N"))).FullName

    ''' <summary>
    ''' Makes a Word file with one section and one paragraph of known text, always under the same
    ''' name in this test's folder.
    ''' </summary>
    Private Function MakeWordFile() As String
        Dim f As String = Path.Combine(m_dir, "Angebot.docx")
        Dim doc As New Syncfusion.DocIO.DLS.WordDocument()
        doc.AddSection().AddParagraph().AppendText("Angebot Nummer 4711 für Müller")
        doc.Save(f)
        Return f
    End Function

    <Fact>
    Public Sub ConvertToPDF_WordFileBecomesPdfWithItsText()
        Dim pdf As TempFile = FileHelper.ConvertToPDF(MakeWordFile())
        ' The PDF takes the Word file's name with the .pdf extension.
        Assert.EndsWith("Angebot.pdf", pdf.Path)
        Using d = UglyToad.PdfPig.PdfDocument.Open(pdf.Path)
            Assert.Contains("Angebot Nummer 4711 für Müller", d.GetPage(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertToPDF_Encrypted_OpensOnlyWithTheReturnedSecret()
        ' The secret starts empty; the test expects the call to give it back eight characters
        ' long.
        Dim secret As String = ""
        Dim pdf As TempFile = FileHelper.ConvertToPDF(MakeWordFile(), True, secret)
        Assert.Equal(8, secret.Length)
        ' Opening without a password must throw.
        Assert.ThrowsAny(Of Exception)(Sub() UglyToad.PdfPig.PdfDocument.Open(pdf.Path).Dispose())
        Using d = UglyToad.PdfPig.PdfDocument.Open(pdf.Path, New UglyToad.PdfPig.ParsingOptions With {.Password = secret})
            Assert.Contains("4711", d.GetPage(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertToPDF_TakesTheSignerDataOfASidecarWithoutPosition()
        Dim pfx As String = Path.Combine(m_dir, "sign.pfx")
        ' A self-signed certificate for "CN=Anna Berg" (no private key: only its name is read).
        Dim cert As New System.Security.Cryptography.X509Certificates.X509Certificate2(Convert.FromBase64String("MIIBJjCB0QIUQqd+VwHjFPwr92L+Xsjgyx8QKb0wDQYJKoZIhvcNAQELBQAwFDESMBAGA1UEAwwJQW5uYSBCZXJnMCAXDTI2MTIxNzExNDM0MVoYDzIxMjYxMTIzMTE0MzQxWjAUMRIwEAYDVQQDDAlBbm5hIEJlcmcwXDANBgkqhkiG9w0BAQEFAANLADBIAkEA23ehiyE8Yh4ZxgwwSkEFcZ0LM+TZNC6rhJ7CHdaFWkjEhoXntWNaLwO1CsFnexJZRYkZwjBH+ZHaCjVTx//GOQIDAQABMA0GCSqGSIb3DQEBCwUAA0EAYMcmqJnqs8H9HuEb2YwTQW6aOMFgcMoSBRZxH6Vv60/RsFwnZgWxX/yrF8Ta8OTt8uJO/1VMo2Wc3LLKwALsNQ=="))
        ' The PFX is protected with "pw", the password that is passed to ConvertToPDF below.
        File.WriteAllBytes(pfx, cert.Export(System.Security.Cryptography.X509Certificates.X509ContentType.Pfx, "pw"))
        ' The sidecar XML lies beside the PFX under the same base name and holds signer data but
        ' no position elements.
        File.WriteAllText(Path.Combine(m_dir, "sign.xml"), "<signatureinfo><signername>Dr. Anna Berg</signername><signercompany>Berg GmbH</signercompany><signtype>Angebot</signtype></signatureinfo>")
        Dim sig As New SignatureParams
        ' Only the signature parameters, filled in place in sig, are checked; the returned file is
        ' not.
        FileHelper.ConvertToPDF(MakeWordFile(), pfxpath:=pfx, password:="pw", inplaceSigParams:=sig)
        Assert.Equal("Dr. Anna Berg", sig.SignerName)
        Assert.Equal("Berg GmbH", sig.SignerCompany)
        Assert.Equal("Angebot", sig.SignType)
    End Sub

    <Fact>
    Public Sub ConvertHtmlToRtf_KeepsTextAndBold()
        Dim rtf As String = StringHelper.ConvertHtmlToRtf("<p>Hallo <b>Welt</b></p>")
        Assert.StartsWith("{\rtf1", rtf)
        ' The bold tag must come out as an RTF group with \b around its word.
        Assert.Contains("Hallo {\b Welt}", rtf)
    End Sub
End Class

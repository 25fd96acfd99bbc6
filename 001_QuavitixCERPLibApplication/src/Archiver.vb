' Builds archive files in three forms: PDF or PDF/A-3B containers that embed source files behind a
' cover page, ZIP containers that bundle a cover PDF with an Anlagen folder of copies, and full
' archives of an IArchivable that combine a cover page, the object's document and its attachments.
' Every creator first checks the archiver license and returns early when it is missing. Each one
' renders the cover page from an HTML template filled with the archive's metadata and imports it
' as page 0. It can then sign that page with a PFX certificate and a PNG image, whose paths the
' signature lookups find under a per-user registry folder.
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Quavitix.CERP.LibSystem
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Interactive
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.Pdf.Security

Public Class Archiver
    ''' <summary>
    ''' Returns the license check result, and shows the warning only when the check fails and
    ''' isSilent is False, so callers running without UI pass True.
    ''' </summary>
    Public Shared Function IsLicensed(Optional ByVal isSilent As Boolean = False) As Boolean
        Dim result As Boolean = LibSystem.CERPLicensing.CheckLicensedComponent("archiver", False)
        If Not result And Not isSilent Then
            LibSystem.MessageBox.ShowWarning("Sie verfügen aktuell nicht über die entsprechende Lizenz, um die DispoCalc Dateicontainer- und Archiv-Funktionen zu nutzen." & vbNewLine & "Bitte wenden Sie sich an Ihren Anwendungsadministrator.", "Warnung", Nothing)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Returns Nothing when unlicensed. When isEncrypted is set and secret is empty, a generated
    ''' secret is written back through the ByRef parameter so the caller learns the password the PDF
    ''' was locked with; a non-empty secret is used as given.
    ''' </summary>
    Public Shared Function CreatePDFContainer(ByVal sources As List(Of TempFile), ByVal targetfilename As String, Optional ByVal coverpagetemplate As String = "containerfile.coverpage.html", Optional ByVal isSignature As Boolean = False, Optional ByVal pfxpath As String = "", Optional ByVal pngpath As String = "", Optional ByVal password As String = "", Optional ByVal convertSourcesToPDF As Boolean = False, Optional isEncrypted As Boolean = False, Optional ByRef secret As String = "") As ArchiveFile
        If Not IsLicensed() Then Return Nothing
        Dim archive As ArchiveFile = Nothing
        Dim cert As PdfCertificate = Nothing
        Dim image As PdfBitmap = Nothing
        ' Appends .pdf unless the trimmed name already ends with it; the check is case-sensitive,
        ' so "Report.PDF" becomes "Report.PDF.pdf".
        If Not targetfilename.Trim.EndsWith(".pdf") Then targetfilename &= ".pdf"
        archive = New ArchiveFile(targetfilename, "PDF-Container", ArchiveTypes.PDF)
        ' The ArchiveFile is created before the cover page because the template is filled from its
        ' FileMetaData.
        Dim coverpagefile As TempFile = PdfHelper.CreatePDFFromHTMLTemplate(coverpagetemplate, targetfilename, archive.FileMetaData, False, "", "language-default", 40)
        Dim doc As TempFile = New TempFile("", targetfilename, "")
        ' Conversion runs before any attachment is built, so each embedded file is whatever
        ' ConvertToPDF left at that source's Path.
        For Each src As TempFile In sources
            If convertSourcesToPDF Then src.ConvertToPDF(False)
        Next
        ' PdfConformanceLevel.None yields a plain PDF, unlike the PDF/A-3B level used by the other
        ' builders.
        Dim documentPDF As New PdfDocument(PdfConformanceLevel.None)

        For Each src As TempFile In sources
            Dim attachment As New PdfAttachment(src.Path)
            documentPDF.Attachments.Add(attachment)
        Next
        Dim loadedDoc1 As New PdfLoadedDocument(coverpagefile.Path)
        ' Only the first page of the rendered cover is imported, and it becomes page 0 of the
        ' container, the page the signature block is drawn on.
        documentPDF.ImportPage(loadedDoc1, 0)
        If isSignature Then
            cert = New PdfCertificate(pfxpath, password)
            image = New PdfBitmap(pngpath)

            ' Layout in points from the top-left: a caption at y=380, then the PNG drawn at
            ' (40,400), with the signature field bounds set to the image's own size at the same
            ' origin so the visible image and the signature field overlap exactly.
            Dim page As PdfPage = documentPDF.Pages(0)
            Dim graphics As PdfGraphics = page.Graphics
            Dim signature As New PdfSignature(documentPDF, page, cert, "Signature")

            Dim drawFont As New Font("Arial", 12, FontStyle.Underline)
            Dim pdfFont As PdfTrueTypeFont = New PdfTrueTypeFont(drawFont, FontStyle.Underline, 12, False, True)

            graphics.DrawString("Signatur/Unterschrift", pdfFont, PdfBrushes.Black, New PointF(40, 380))
            signature.Bounds = New RectangleF(New PointF(40, 400), image.PhysicalDimension)
            ' ContactInfo carries the current user's full name; Reason is fixed text.
            signature.ContactInfo = CERPApplication.Instance.UserInfo.UsernameFull
            signature.Reason = "Erstellt von"
            graphics.DrawImage(image, 40, 400)
        End If
        ' Encryption uses 256-bit AES with the secret as the user (open) password; no owner
        ' password is set here.
        If isEncrypted Then
            If secret.Length = 0 Then secret = FileHelper.GetSecretString()
            Dim docSecurity As PdfSecurity = documentPDF.Security
            docSecurity.KeySize = PdfEncryptionKeySize.Key256Bit
            docSecurity.Algorithm = PdfEncryptionAlgorithm.AES
            docSecurity.UserPassword = secret
        End If
        documentPDF.Save(doc.Path)
        documentPDF.Close(True)
        ' The loaded cover document is closed only after Save, once its imported page has been
        ' written out.
        loadedDoc1.Close(True)
        'Create archive.
        archive.File = doc
        Return archive
    End Function
    ''' <summary>
    ''' Same flow as CreatePDFContainer but at PDF/A-3B conformance and without the encryption
    ''' option; PDF/A-3 is the level that permits arbitrary embedded files.
    ''' </summary>
    Public Shared Function CreatePDFA3Container(ByVal sources As List(Of TempFile), ByVal targetfilename As String, Optional ByVal coverpagetemplate As String = "containerfile.coverpage.html", Optional ByVal isSignature As Boolean = False, Optional ByVal pfxpath As String = "", Optional ByVal pngpath As String = "", Optional ByVal password As String = "", Optional ByVal convertSourcesToPDF As Boolean = False) As ArchiveFile
        If Not IsLicensed() Then Return Nothing
        Dim archive As ArchiveFile = Nothing
        Dim cert As PdfCertificate = Nothing
        Dim image As PdfBitmap = Nothing
        If Not targetfilename.Trim.EndsWith(".pdf") Then targetfilename &= ".pdf"
        archive = New ArchiveFile(targetfilename, "PDFA/3B-Container", ArchiveTypes.PDFA3B)
        Dim coverpagefile As TempFile = PdfHelper.CreatePDFFromHTMLTemplate(coverpagetemplate, targetfilename, archive.FileMetaData, False, "", "language-default", 40)
        Dim doc As TempFile = New TempFile("", targetfilename, "")
        For Each src As TempFile In sources
            If convertSourcesToPDF Then src.ConvertToPDF(False)
        Next
        Dim documentPDF As New PdfDocument(PdfConformanceLevel.Pdf_A3B)

        For Each src As TempFile In sources
            Dim attachment As New PdfAttachment(src.Path)
            documentPDF.Attachments.Add(attachment)
        Next
        Dim loadedDoc1 As New PdfLoadedDocument(coverpagefile.Path)
        documentPDF.ImportPage(loadedDoc1, 0)
        If isSignature Then
            cert = New PdfCertificate(pfxpath, password)
            image = New PdfBitmap(pngpath)

            Dim page As PdfPage = documentPDF.Pages(0)
            Dim graphics As PdfGraphics = page.Graphics
            Dim signature As New PdfSignature(documentPDF, page, cert, "Signature")

            Dim drawFont As New Font("Arial", 12, FontStyle.Underline)
            Dim pdfFont As PdfTrueTypeFont = New PdfTrueTypeFont(drawFont, FontStyle.Underline, 12, False, True)

            graphics.DrawString("Signatur/Unterschrift", pdfFont, PdfBrushes.Black, New PointF(40, 380))
            signature.Bounds = New RectangleF(New PointF(40, 400), image.PhysicalDimension)
            signature.ContactInfo = CERPApplication.Instance.UserInfo.UsernameFull
            signature.Reason = "Erstellt von"
            graphics.DrawImage(image, 40, 400)
        End If

        documentPDF.Save(doc.Path)
        documentPDF.Close(True)
        loadedDoc1.Close(True)
        'Create archive.
        archive.File = doc
        Return archive
    End Function
    ''' <summary>
    ''' Produces a ZIP rather than a PDF with attachments: the sources are not embedded, but copied
    ''' into an Anlagen subfolder that is zipped together with the cover PDF.
    ''' </summary>
    Public Shared Function CreateZIPContainer(ByVal sources As List(Of TempFile), ByVal targetfilename As String, Optional ByVal coverpagetemplate As String = "containerfile.coverpage.html", Optional ByVal isSignature As Boolean = False, Optional ByVal pfxpath As String = "", Optional ByVal pngpath As String = "", Optional ByVal password As String = "", Optional ByVal convertSourcesToPDF As Boolean = False) As ArchiveFile
        If Not IsLicensed() Then Return Nothing
        Dim archive As ArchiveFile = Nothing
        Dim cert As PdfCertificate = Nothing
        Dim image As PdfBitmap = Nothing
        ' The name gets .pdf first because it names the cover PDF; the ZIP name is derived from it
        ' below through FileHelper.ChangeFileExtension with "zip".
        If Not targetfilename.Trim.EndsWith(".pdf") Then targetfilename &= ".pdf"
        archive = New ArchiveFile(targetfilename, "ZIP-Container", ArchiveTypes.ZIP)
        Dim coverpagefile As TempFile = PdfHelper.CreatePDFFromHTMLTemplate(coverpagetemplate, targetfilename, archive.FileMetaData, False, "", "language-default", 40)
        Dim pdf As TempFile = New TempFile("", targetfilename, "")
        ' The cover PDF is written at PDF/A-3B level even though nothing is embedded in it.
        Dim documentPDF As New PdfDocument(PdfConformanceLevel.Pdf_A3B)
        Dim loadedDoc1 As New PdfLoadedDocument(coverpagefile.Path)
        documentPDF.ImportPage(loadedDoc1, 0)
        If isSignature Then
            cert = New PdfCertificate(pfxpath, password)
            image = New PdfBitmap(pngpath)

            Dim page As PdfPage = documentPDF.Pages(0)
            Dim graphics As PdfGraphics = page.Graphics
            Dim signature As New PdfSignature(documentPDF, page, cert, "Signature")

            Dim drawFont As New Font("Arial", 12, FontStyle.Underline)
            Dim pdfFont As PdfTrueTypeFont = New PdfTrueTypeFont(drawFont, FontStyle.Underline, 12, False, True)

            graphics.DrawString("Signatur/Unterschrift", pdfFont, PdfBrushes.Black, New PointF(40, 380))
            signature.Bounds = New RectangleF(New PointF(40, 400), image.PhysicalDimension)
            signature.ContactInfo = CERPApplication.Instance.UserInfo.UsernameFull
            signature.Reason = "Erstellt von"
            graphics.DrawImage(image, 40, 400)
        End If
        documentPDF.Save(pdf.Path)
        documentPDF.Close(True)
        loadedDoc1.Close(True)
        Dim zipfilename As String = targetfilename
        zipfilename = FileHelper.ChangeFileExtension(zipfilename, "zip")
        ' The Anlagen folder is created in the directory of the cover PDF's TempFile, which is the
        ' directory zipped below.
        Dim attachmentsfolder As String = pdf.Directory
        attachmentsfolder = My.Computer.FileSystem.CombinePath(attachmentsfolder, "Anlagen")
        My.Computer.FileSystem.CreateDirectory(attachmentsfolder)
        ' Each source is optionally converted, then copied under its own name; on a clash a
        ' counter goes before the last dot, so a second "Brief.docx" becomes "Brief (1).docx" and
        ' a third "Brief (2).docx", while a name without a dot just gets " (1)" appended.
        For Each src As TempFile In sources
            If convertSourcesToPDF Then src.ConvertToPDF(False)
            Dim attachmentspath As String = My.Computer.FileSystem.CombinePath(attachmentsfolder, src.Name)
            Dim pathuniq As String = attachmentspath
            Dim suffix As Integer = 0
            Do While My.Computer.FileSystem.FileExists(pathuniq)
                suffix += 1
                If src.Name.Contains(".") Then
                    pathuniq = attachmentspath.Substring(0, attachmentspath.LastIndexOf(".")) & " (" & Format(suffix, "0") & ")" & attachmentspath.Substring(attachmentspath.LastIndexOf("."))
                Else
                    pathuniq = attachmentspath & " (" & Format(suffix, "0") & ")"
                End If
            Loop
            My.Computer.FileSystem.CopyFile(src.Path, pathuniq)
        Next
        ' Any file already at the ZIP path is deleted because ZipFile.CreateFromDirectory throws
        ' rather than overwrite an existing archive.
        Dim zip As TempFile = New TempFile("", zipfilename, "")
        My.Computer.FileSystem.DeleteFile(zip.Path)
        ' Zips the whole directory holding the cover PDF, so the archive contains that PDF, the
        ' Anlagen folder and anything else in that directory; the PDF TempFile is disposed only
        ' after zipping.
        ZipFile.CreateFromDirectory(pdf.Directory, zip.Path)
        pdf.Dispose()
        'Create archive.
        archive.File = zip
        Return archive
    End Function
    ''' <summary>
    ''' Builds, saves and optionally opens a full archive for an IArchivable: cover page, the
    ''' object's own document pages and its attachments, either embedded (PDFA3B) or zipped (ZIP).
    ''' With isWithDialog the user picks signature settings and is asked afterwards whether to open
    ''' the file; without it, no dialog, license warning or open prompt appears. Errors are reported
    ''' softly, and the temp directory of any produced file is removed.
    ''' </summary>
    Public Shared Sub CreateArchive(ByVal archivable As IArchivable, ByVal archivetype As ArchiveTypes, ByVal filesourcetype As String, ByVal targetfilename As String, Optional ByVal coverpagetemplate As String = "archivefile.coverpage.html", Optional ByVal isWithDialog As Boolean = True, Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing)
        If Not IsLicensed(Not isWithDialog) Then Return
        Dim archive As ArchiveFile = Nothing
        Dim attachments As List(Of TempFile) = Nothing
        Dim cert As PdfCertificate = Nothing
        Dim image As PdfBitmap = Nothing
        Try
            'Signatur.
            Dim isSignature As Boolean = False
            Dim pfxpath As String = ""
            Dim pngpath As String = ""
            Dim password As String = ""
            If isWithDialog Then
                Dim dialog As New WinArchiveCreate
                dialog.lblArchiveType.Text = archivetype.ToString
                dialog.lblArchiveSourceType.Text = filesourcetype
                ' Cancelling the dialog ends the method before any file is created.
                If dialog.ShowDialog(owner) <> System.Windows.Forms.DialogResult.OK Then Return
                isSignature = dialog.chkSignature.Checked
                pfxpath = dialog.lblSignaturePFX.Text
                pngpath = dialog.lblSignaturePNG.Text
                password = dialog.txtSignaturePassword.Text
            End If
            ' The wait cursor is set through SetCursor when the owner is a CERPWindowOffice2016Ex,
            ' otherwise through UseWaitCursor on a plain Form; other owners get no cursor change.
            If owner IsNot Nothing Then
                If TypeOf owner Is LibSystem.CERPWindowOffice2016Ex Then
                    CType(owner, LibSystem.CERPWindowOffice2016Ex).SetCursor(System.Windows.Forms.Cursors.WaitCursor)
                ElseIf TypeOf owner Is Form Then
                    CType(owner, Form).UseWaitCursor = True
                End If
            End If

            'Create signature certificate.
            If isSignature Then
                ' A wrong certificate password surfaces as the CryptographicException handled
                ' below, before any archive file has been created.
                cert = New PdfCertificate(pfxpath, password)
                image = New PdfBitmap(pngpath)
            End If

            ' The name is normalized with "_" as the replacement before it is used for the
            ' ArchiveFile, the cover page and the PDF.
            targetfilename = FileHelper.FileNameNormalize(targetfilename, "_")
            archive = New ArchiveFile(targetfilename, filesourcetype, archivetype)
            ' The archivable fills the archive's metadata before the cover page is rendered from
            ' archive.FileMetaData; its document may be Nothing, in which case the PDF holds only
            ' the cover page.
            archivable.ArchiveGetMetadata(archive)
            Dim docTemp As TempFile = archivable.ArchiveGetDocument(archive, targetfilename)
            Dim coverpagefile As TempFile = PdfHelper.CreatePDFFromHTMLTemplate(coverpagetemplate, targetfilename & ".pdf", archive.FileMetaData, False, "", "language-default", 40)
            Dim doc As TempFile = New TempFile("", targetfilename & ".pdf", "")

            'Create PDF.
            Dim documentPDF As New PdfDocument(PdfConformanceLevel.Pdf_A3B)
            ' Attachments are embedded only for PDFA3B; the ZIP branch fetches them separately.
            If archivetype = ArchiveTypes.PDFA3B Then
                attachments = archivable.ArchiveGetAttachments
                For Each atc As TempFile In attachments
                    Dim attachment As New PdfAttachment(atc.Path)
                    documentPDF.Attachments.Add(attachment)
                Next
            End If

            'Cover page.
            Dim loadedDoc1 As New PdfLoadedDocument(coverpagefile.Path)
            Dim loadedDoc2 As PdfLoadedDocument = Nothing
            If docTemp IsNot Nothing Then
                loadedDoc2 = New PdfLoadedDocument(docTemp.Path)
            End If
            documentPDF.ImportPage(loadedDoc1, 0)
            ' Appends every page of the document after the cover: a 3-page document gives the
            ' range 0..2, which become pages 1..3 of the archive.
            If docTemp IsNot Nothing Then
                'Append document.
                documentPDF.ImportPageRange(loadedDoc2, 0, loadedDoc2.Pages.Count - 1)
            End If

            ' Same signature layout as the container builders: caption at y=380, image and field
            ' at (40,400) on the cover page.
            If isSignature Then
                Dim page As PdfPage = documentPDF.Pages(0)
                Dim graphics As PdfGraphics = page.Graphics
                Dim signature As New PdfSignature(documentPDF, page, cert, "Signature")

                Dim drawFont As New Font("Arial", 12, FontStyle.Underline)
                Dim pdfFont As PdfTrueTypeFont = New PdfTrueTypeFont(drawFont, FontStyle.Underline, 12, False, True)

                graphics.DrawString("Signatur/Unterschrift", pdfFont, PdfBrushes.Black, New PointF(40, 380))
                signature.Bounds = New RectangleF(New PointF(40, 400), image.PhysicalDimension)
                signature.ContactInfo = CERPApplication.Instance.UserInfo.UsernameFull
                signature.Reason = "Erstellt von"
                graphics.DrawImage(image, 40, 400)
            End If
            documentPDF.Save(doc.Path)
            documentPDF.Close(True)
            ' Both loaded documents stay open until after Save so that their imported pages can be
            ' written.
            loadedDoc1.Close(True)
            If loadedDoc2 IsNot Nothing Then
                loadedDoc2.Close(True)
            End If

            'Create archive.
            Select Case archivetype
                Case ArchiveTypes.PDFA3B
                    archive.File = doc
                Case ArchiveTypes.ZIP
                    ' The ZIP name is the normalized target plus ".zip", so "Akte" yields
                    ' "Akte.pdf" inside the ZIP and "Akte.zip" itself.
                    Dim zipfilename As String = targetfilename & ".zip"
                    Dim attachmentsfolder As String = doc.Directory
                    attachmentsfolder = My.Computer.FileSystem.CombinePath(attachmentsfolder, "Anlagen")
                    My.Computer.FileSystem.CreateDirectory(attachmentsfolder)
                    attachments = archivable.ArchiveGetAttachments()
                    ' Same collision rule as CreateZIPContainer: a repeated name gets " (1)", "
                    ' (2)" and so on before its last dot.
                    For Each src As TempFile In attachments
                        Dim attachmentspath As String = My.Computer.FileSystem.CombinePath(attachmentsfolder, src.Name)
                        Dim pathuniq As String = attachmentspath
                        Dim suffix As Integer = 0
                        Do While My.Computer.FileSystem.FileExists(pathuniq)
                            suffix += 1
                            If src.Name.Contains(".") Then
                                pathuniq = attachmentspath.Substring(0, attachmentspath.LastIndexOf(".")) & " (" & Format(suffix, "0") & ")" & attachmentspath.Substring(attachmentspath.LastIndexOf("."))
                            Else
                                pathuniq = attachmentspath & " (" & Format(suffix, "0") & ")"
                            End If
                        Loop
                        My.Computer.FileSystem.CopyFile(src.Path, pathuniq)
                    Next
                    ' The existing file is removed because CreateFromDirectory refuses to
                    ' overwrite; the zipped directory holds the PDF and the Anlagen folder, and
                    ' the PDF TempFile is disposed once zipped.
                    Dim zip As TempFile = New TempFile("", zipfilename, "")
                    My.Computer.FileSystem.DeleteFile(zip.Path)
                    ZipFile.CreateFromDirectory(doc.Directory, zip.Path)
                    doc.Dispose()
                    archive.File = zip
            End Select
            ' The attachment temp files are disposed for both types once they have been embedded
            ' or copied.
            If attachments IsNot Nothing Then
                For Each atc As TempFile In attachments
                    atc.Dispose()
                Next
            End If

            ' The archive record is saved before the temp cover page and document are released;
            ' archive.File is still needed afterwards for the open prompt.
            archive.Save()
            Memory.DisposeObject(coverpagefile)
            Memory.DisposeObject(docTemp)

            If isWithDialog Then
                If LibSystem.MessageBox.Show("Die Archivdatei wurde erzeugt. Möchten Sie die Archivdatei jetzt öffnen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Archivdatei", Nothing) = System.Windows.Forms.DialogResult.Yes Then
                    LibSystem.ProcessManager.StartProcess(archive.File.Path)
                Else
                    ' If the user declines to open it, the directory holding the produced file is
                    ' deleted as a local temp dir, after the archive has already been saved.
                    If archive IsNot Nothing Then TempDirs.DeleteLocalTempDir(archive.File.Directory)
                End If
            End If
        Catch ex As CryptographicException
            ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Bei der Erstellung des Archivs ist ein Fehler aufgetreten. Das Archiv wurde nicht erstellt." & vbNewLine & vbNewLine & "Das Kennwort für Ihr persönliches Signatur-Zertifikat war nicht korrekt.", "Fehler", True)
            If archive IsNot Nothing AndAlso archive.File IsNot Nothing Then TempDirs.DeleteLocalTempDir(archive.File.Directory)
        Catch ex As Exception
            ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Bei der Erstellung des Archivs ist ein Fehler aufgetreten. Das Archiv wurde nicht erstellt." & vbNewLine & vbNewLine & ex.Message, "Fehler", True)
            If archive IsNot Nothing AndAlso archive.File IsNot Nothing Then TempDirs.DeleteLocalTempDir(archive.File.Directory)
        End Try
    End Sub

    ''' <summary>
    ''' Looks for Archive\signature.pfx and Archive\signature.png under the per-user registry path
    ''' Paths/Signatures. Each ByRef path is set only when its file exists and is otherwise left
    ''' unchanged, and the result is True only if both exist. An empty registry value yields False
    ''' with both outputs untouched.
    ''' </summary>
    Public Shared Function GetSignatureFile(ByRef pfxpath As String, ByRef pngpath As String) As Boolean
        Dim folder As String = LibSystem.CERPRegistry.GetStringValue("Paths", "Signatures", "", LibSystem.CERPRegistry.Hives.CurrentUser).Trim
        Dim pathpfx As String = ""
        Dim pathpng As String = ""
        If folder <> "" Then
            folder = My.Computer.FileSystem.CombinePath(folder, "Archive")
            pathpfx = My.Computer.FileSystem.CombinePath(folder, "signature.pfx").Trim
            pathpng = My.Computer.FileSystem.CombinePath(folder, "signature.png").Trim
        End If
        Dim allexists As Boolean = True
        If pathpfx.Length > 0 AndAlso My.Computer.FileSystem.FileExists(pathpfx) Then pfxpath = pathpfx Else allexists = False
        If pathpng.Length > 0 AndAlso My.Computer.FileSystem.FileExists(pathpng) Then pngpath = pathpng Else allexists = False
        Return allexists
    End Function

    ''' <summary>
    ''' Treats each immediate subfolder of the registered signatures folder as one signature set,
    ''' named after the folder, when it holds at least one .pfx and one .png; the first file of each
    ''' kind found is used. The list is empty when no folder is registered.
    ''' </summary>
    Public Shared Function GetSignatureFiles() As List(Of SignatureFile)
        Dim folder As String = LibSystem.CERPRegistry.GetStringValue("Paths", "Signatures", "", LibSystem.CERPRegistry.Hives.CurrentUser).Trim
        Dim sfs As New List(Of SignatureFile)
        If folder.Length > 0 Then
            For Each direc As String In My.Computer.FileSystem.GetDirectories(folder)
                Dim pfxfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(direc, FileIO.SearchOption.SearchTopLevelOnly, "*.pfx")
                Dim pngfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(direc, FileIO.SearchOption.SearchTopLevelOnly, "*.png")
                If pfxfiles.Count > 0 AndAlso pngfiles.Count > 0 Then
                    Dim sf As New SignatureFile
                    sf.PathPfx = pfxfiles(0)
                    sf.PathPng = pngfiles(0)
                    sf.Name = My.Computer.FileSystem.GetDirectoryInfo(direc).Name
                    ' Keeps only the part after the last backslash, unless the name ends with one.
                    If sf.Name.Contains("\") AndAlso Not sf.Name.EndsWith("\") Then sf.Name = sf.Name.Substring(sf.Name.LastIndexOf("\") + 1)
                    sfs.Add(sf)
                End If
            Next
        End If
        Return sfs
    End Function

    ''' <summary>
    ''' CreatePDFContainer tags its result PDF, CreatePDFA3Container PDFA3B and CreateZIPContainer
    ''' ZIP; the numeric values do not follow declaration order.
    ''' </summary>
    Public Enum ArchiveTypes
        ZIP = 2
        PDF = 3
        PDFA3B = 1
    End Enum

    ''' <summary>
    ''' A named pair of certificate and image paths, as returned by GetSignatureFiles.
    ''' </summary>
    Public Class SignatureFile
        Public PathPfx As String
        Public PathPng As String
        Public Name As String
    End Class
End Class

' Shows a dialog where the user gathers files for an Activity, chooses a conversion per file or
' one ZIP, PDF or PDF/A-3 container, and confirms with OK. The caller sets Activity and calls
' AddAttachment once per file before the dialog is shown. The grid's type cells and the container
' combo decide which option panels are visible, through UpdateSignaturePanel. On OK the handler
' copies every control value into locals, runs the conversion and insert work on a thread-pool
' task, and sets m_iscloseprepare so the form cannot close until that work ends.
Imports Quavitix.CERP.LibSystem

Public Class WinActivityAttachmentAdd
    Inherits CERPWindowOffice2016ExDialog_OKCancel

#Region "Properties"

    ''' <summary>
    ''' Activity that receives the attachments. It must be set before OK is clicked, because the
    ''' background code inserts into it and, for a PDF container, also reads its Attachment_Secret.
    ''' </summary>
    Protected m_activity As Activity

    Public Property Activity() As Activity
        Get
            Return m_activity
        End Get
        Set(ByVal value As Activity)
            m_activity = value
        End Set
    End Property

#End Region

#Region "Constructors"
    Public Sub New()
        ' AutoScaleMode is set before InitializeComponent, so the designer-created controls are
        ' laid out under that scaling mode.
        AutoScaleMode = FrameWork.GetAutoScaleMode
        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' The grid is bound, has no filter row and no group-by box, and its selected-row back
        ' colours are cleared so that selected rows look like all other rows.
        With Me.gridDocuments
            .RootTable.RowHeight = 23
            .BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedDouble
            .GroupByBoxVisible = False

            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            .FilterMode = Janus.Windows.GridEX.FilterMode.None

            .SelectedInactiveFormatStyle.BackColor = Color.Empty
            .SelectedFormatStyle.BackColor = Color.Empty

            ' The "path" column is hidden but is read in the OK handler. The "type" keys matter
            ' twice: UpdateSignaturePanel looks for "_signed" inside them, and the single-file
            ' branch of the OK handler switches on their exact values.
            .AddColumnEx("name", "Dateiname", 200)
            .AddHiddenColumn("path", "Pfad", 100)
            Dim typecolumn As Janus.Windows.GridEX.GridEXColumn = .AddColumnEx("type", "Hinzufügen als", 100)
            typecolumn.HasValueList = True
            typecolumn.ValueList.Add("original", "Original-Dateiformat")
            typecolumn.ValueList.Add("pdf", "PDF-Format")
            typecolumn.ValueList.Add("pdf_signed", "PDF-Format (signiert)")
            typecolumn.ValueList.Add("pdf_password", "PDF-Format (verschlüsselt)")
            typecolumn.ValueList.Add("pdf_password_signed", "PDF-Format (verschlüsselt und signiert)")
            typecolumn.ValueList.Add("pdfa3", "PDFA/3-Format")
            typecolumn.ValueList.Add("pdfa3_signed", "PDFA/3-Format (signiert)")
            typecolumn.EditType = Janus.Windows.GridEX.EditType.Combo

        End With

        ' The item values "single", "zip", "pdf" and "pdfa3" are the strings that
        ' cmbContainer_SelectedValueChanged, UpdateSignaturePanel and the OK handler compare
        ' against. The display texts are only labels.
        cmbContainer.Items.Add("Einzelne Anlagen übernehmen", "single")
        cmbContainer.Items.Add("In ZIP-Container zusammenfassen", "zip")
        cmbContainer.Items.Add("In PDF-Container zusammenfassen", "pdf")
        cmbContainer.Items.Add("In PDFA/3-Container zusammenfassen", "pdfa3")
        cmbContainer.SelectedValue = "single"

        ' This runs after the combo is filled. chkSignature is enabled only when Archiver reports
        ' usable signature files.
        GetSignatureFile()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Picks a default conversion from the file extension. For example, "Offer.docx" gets "pdf" and
    ''' "Logo.png" gets "original". The user can change the value later in the type combo.
    ''' </summary>
    Public Sub AddAttachment(name As String, path As String)
        Dim FI As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(path)
        Dim convertTargetType As String = "pdf"
        Select Case FI.Extension
            Case ".pdf", ".doc", ".docx", ".txt"
                convertTargetType = "pdf"
            Case Else
                convertTargetType = "original"
        End Select
        ' The values are passed in grid column order: name, path, type.
        gridDocuments.AddItem(name, path, convertTargetType)
    End Sub

#End Region

#Region "Handles"

    ''' <summary>
    ''' One handler serves three check boxes. Each change refreshes the signature panel, and when
    ''' signing is on, the cursor moves to the password box.
    ''' </summary>
    Private Sub ChkSignature_CheckedChanged(sender As Object, e As EventArgs) Handles chkSignature.CheckedChanged, chkContainerPassword.CheckedChanged, chkContainerConvertPDF.CheckedChanged
        UpdateSignaturePanel()
        If chkSignature.Checked Then txtSignaturePassword.Focus()
    End Sub

    Private Sub cmbContainer_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbContainer.SelectedValueChanged
        ' Every container mode needs an Archiver licence. Without one the combo is reset to
        ' "single", and this run exits without touching the container layout.
        If Conv.ToString(cmbContainer.SelectedValue) <> "single" Then
            If Not Archiver.IsLicensed(False) Then
                cmbContainer.SelectedValue = "single"
                Exit Sub
            End If
        End If

        Select Case Conv.ToString(cmbContainer.SelectedValue)
            ' In container modes the per-file type column is hidden, because the container options
            ' decide the format. Only the PDF container allows a password.
            Case "pdf"
                'PDF-Container
                Me.gridDocuments.RootTable.Columns("type").Visible = False
                txtContainerFileName.Text = "Dateianlagen.pdf"
                chkContainerPassword.Enabled = True
                PanelContainerOptions.Show()
                UpdateSignaturePanel()
            Case "pdfa3"
                'PDFA/3-Container
                Me.gridDocuments.RootTable.Columns("type").Visible = False
                txtContainerFileName.Text = "Dateianlagen.pdf"
                ' The password option is cleared and disabled here. The PDF/A-3 creation call does
                ' not take a password flag.
                chkContainerPassword.Checked = False
                chkContainerPassword.Enabled = False
                PanelContainerOptions.Show()
                UpdateSignaturePanel()
            Case "zip"
                'ZIP-Container
                Me.gridDocuments.RootTable.Columns("type").Visible = False
                ' The ZIP container also clears and disables the password option. The ZIP creation
                ' call likewise takes no password flag.
                chkContainerPassword.Checked = False
                chkContainerPassword.Enabled = False
                PanelContainerOptions.Show()
                txtContainerFileName.Text = "Dateianlagen.zip"
                UpdateSignaturePanel()
            Case Else
                'Einzel-Anlagen
                Me.gridDocuments.RootTable.Columns("type").Visible = True
                PanelContainerOptions.Hide()
                chkSignature.Checked = False
                UpdateSignaturePanel()
        End Select
    End Sub

    ''' <summary>
    ''' Archiver.GetSignatureFile fills both paths through its ByRef arguments. An empty path is
    ''' shown as a placeholder. A failed lookup also unchecks chkSignature, so a container can never
    ''' be requested with signing that cannot be done.
    ''' </summary>
    Private Sub GetSignatureFile()
        Dim strPFX As String = ""
        Dim strPNG As String = ""
        Dim blnOK As Boolean = Archiver.GetSignatureFile(strPFX, strPNG)

        lblSignaturePFX.Text = If(strPFX <> "", strPFX, "<Nicht vorhanden>")
        lblSignaturePNG.Text = If(strPNG <> "", strPNG, "<Nicht vorhanden>")

        If blnOK Then
            chkSignature.Enabled = True
        Else
            chkSignature.Enabled = False
            chkSignature.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The base handler runs first, and then any close is cancelled while m_iscloseprepare is set.
    ''' This keeps the form open while the background task is still inserting attachments.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        If m_iscloseprepare = True Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Set to True just before the background task starts. It is reset to False after success and
    ''' after failure, so closing is blocked only while the work runs.
    ''' </summary>
    Protected m_iscloseprepare As Boolean = False

    ''' <summary>
    ''' In single mode, the signature data panel is visible when at least one row's type contains
    ''' "_signed". For example, rows "pdf" and "pdfa3_signed" show it, and rows "pdf" and "original"
    ''' hide it. In container modes, the panel follows chkSignature alone.
    ''' </summary>
    Private Sub UpdateSignaturePanel()
        If Conv.ToString(cmbContainer.SelectedValue) = "single" Then
            Dim hasPDFSignedFiles As Boolean = False
            For Each row As Janus.Windows.GridEX.GridEXRow In gridDocuments.GetDataRows()
                If Conv.ToString(row.Cells("type").Value).Contains("_signed") Then
                    hasPDFSignedFiles = True
                    Exit For
                End If
            Next
            PanelPDFA3SignatureData.Visible = hasPDFSignedFiles
            ' Focus moves to the password box only while it is still empty, so a password already
            ' typed is not interrupted.
            If hasPDFSignedFiles And txtSignaturePassword.Text.Length = 0 Then txtSignaturePassword.Focus()
        Else
            If (chkSignature.Checked = True And Conv.ToString(cmbContainer.SelectedValue) <> "single") Then
                PanelPDFA3SignatureData.BringToFront()
                PanelPDFA3SignatureData.Show()
            Else
                PanelPDFA3SignatureData.Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is Async Sub, so the UI thread stays responsive during the await. Only the OK button
    ''' triggers the work, and the base handler is reached only after that work succeeds.
    ''' </summary>
    Protected Overrides Async Sub OnDialogButtonClicked(sender As Janus.Windows.EditControls.UIButton)

        If sender Is cmdOk Then

            ' The controls are read here, on the UI thread; the background code below uses these
            ' values only.
            Dim containerType As String = Conv.ToString(cmbContainer.SelectedValue)
            ' GetRows returns the row objects as an array. The background code reads their cells
            ' and does not touch the grid control itself.
            Dim rows As Janus.Windows.GridEX.GridEXRow() = Me.gridDocuments.GetRows
            Dim signChecked As Boolean = chkSignature.Checked
            Dim signaturePassword As String = txtSignaturePassword.Text
            Dim containerFileName As String = txtContainerFileName.Text
            Dim containerConvertPDF As Boolean = chkContainerConvertPDF.Checked
            Dim containerPassword As Boolean = chkContainerPassword.Checked

            ' The work runs on a pool thread through Task.Run. Any exception thrown here comes
            ' back through the Await and lands in the Catch below.
            Dim backgroundCode As Action =
                Sub()
                    Select Case containerType
                        Case "pdf"
                            'PDF-Container erstellen
                            Dim attachments As List(Of TempFile) = New List(Of TempFile)
                            For Each row As Janus.Windows.GridEX.GridEXRow In rows
                                Dim strPath As String = row.Cells("path").Value.ToString
                                Dim strName As String = row.Cells("name").Value.ToString
                                Dim fTempFile As New TempFile("", strName)
                                My.Computer.FileSystem.CopyFile(strPath, fTempFile.Path, True)
                                attachments.Add(fTempFile)
                            Next

                            Dim blnSign As Boolean = signChecked
                            Dim strSignPFXPath As String = ""
                            Dim strSignPNGPath As String = ""
                            ' Signing is checked again here. If the signature files are not valid,
                            ' the container is built unsigned even when the box was checked.
                            Dim blnSignFilesValid As Boolean = Archiver.GetSignatureFile(strSignPFXPath, strSignPNGPath)
                            If blnSignFilesValid = False Then blnSign = False
                            Dim strSignaturePassword As String = signaturePassword

                            ' The PDF container is the only one built with the password flag and
                            ' the activity's Attachment_Secret. The flag is also passed on when
                            ' the file is inserted.
                            Dim fCotainerFile As ArchiveFile = Archiver.CreatePDFContainer(attachments, containerFileName, "containerfile.coverpage.html",
                                                                                   blnSign, strSignPFXPath,
                                                                                   strSignPNGPath, strSignaturePassword, containerConvertPDF,
                                                                                   containerPassword, Activity.Attachment_Secret)
                            Me.Activity.InsertAttachment(fCotainerFile.File.Path, "", 0, "", False, containerPassword)
                            ' The copied inputs and the finished container file are disposed only
                            ' after the insert call has returned.
                            For Each ft As TempFile In attachments
                                ft.Dispose()
                            Next
                            fCotainerFile.File.Dispose()

                        Case "pdfa3"
                            'PDFA/3-Container erstellen
                            Dim attachments As List(Of TempFile) = New List(Of TempFile)
                            For Each row As Janus.Windows.GridEX.GridEXRow In rows
                                Dim strPath As String = row.Cells("path").Value.ToString
                                Dim strName As String = row.Cells("name").Value.ToString
                                Dim fTempFile As New TempFile("", strName)
                                My.Computer.FileSystem.CopyFile(strPath, fTempFile.Path, True)
                                attachments.Add(fTempFile)
                            Next

                            Dim blnSign As Boolean = signChecked
                            Dim strSignPFXPath As String = ""
                            Dim strSignPNGPath As String = ""
                            Dim blnSignFilesValid As Boolean = Archiver.GetSignatureFile(strSignPFXPath, strSignPNGPath)
                            If blnSignFilesValid = False Then blnSign = False
                            Dim strSignaturePassword As String = signaturePassword

                            Dim fCotainerFile As ArchiveFile = Archiver.CreatePDFA3Container(attachments, containerFileName, "containerfile.coverpage.html",
                                                                                   blnSign, strSignPFXPath,
                                                                                   strSignPNGPath, strSignaturePassword, containerConvertPDF)
                            ' The finished container is inserted with ConvertTargetTypes.None, so
                            ' it is not converted again.
                            Me.Activity.ConvertAndInsertAttachment(fCotainerFile.File.Path, Activity.ConvertTargetTypes.None, True)

                            For Each ft As TempFile In attachments
                                ft.Dispose()
                            Next
                            fCotainerFile.File.Dispose()

                        Case "zip"
                            'ZIP-Container erstellen
                            Dim attachments As List(Of TempFile) = New List(Of TempFile)
                            For Each row As Janus.Windows.GridEX.GridEXRow In rows
                                Dim strPath As String = row.Cells("path").Value.ToString
                                Dim strName As String = row.Cells("name").Value.ToString
                                Dim fTempFile As New TempFile("", strName)
                                My.Computer.FileSystem.CopyFile(strPath, fTempFile.Path, True)
                                attachments.Add(fTempFile)
                            Next

                            Dim blnSign As Boolean = signChecked
                            Dim strSignPFXPath As String = ""
                            Dim strSignPNGPath As String = ""
                            Dim blnSignFilesValid As Boolean = Archiver.GetSignatureFile(strSignPFXPath, strSignPNGPath)
                            If blnSignFilesValid = False Then blnSign = False
                            Dim strSignaturePassword As String = signaturePassword

                            Dim fCotainerFile As ArchiveFile = Archiver.CreateZIPContainer(attachments, containerFileName, "containerfile.coverpage.html",
                                                                                   blnSign, strSignPFXPath,
                                                                                   strSignPNGPath, strSignaturePassword, containerConvertPDF)
                            ' As with PDF/A-3, the ZIP file is inserted without further
                            ' conversion.
                            Me.Activity.ConvertAndInsertAttachment(fCotainerFile.File.Path, Activity.ConvertTargetTypes.None, True)
                            For Each ft As TempFile In attachments
                                ft.Dispose()
                            Next
                            fCotainerFile.File.Dispose()
                        Case Else
                            ' This code runs off the UI thread, so the wait cursor is changed
                            ' through Invoke.
                            Invoke(Sub() UseWaitCursor = True)
                            'Standard
                            '----
                            For Each row As Janus.Windows.GridEX.GridEXRow In rows
                                Dim strName As String = row.Cells("name").Value.ToString
                                Dim strPath As String = row.Cells("path").Value.ToString
                                Dim _type As String = row.Cells("type").Value.ToString
                                Select Case Conv.ToString(_type)
                                    ' A signed type without valid signature files throws. That
                                    ' ends the loop: rows before it have already been passed to
                                    ' ConvertAndInsertAttachment, and the rows after it are
                                    ' skipped.
                                    Case "pdfa3_signed" 'PDFA/3 ausgewählt, mit Signatur
                                        Dim blnSign As Boolean = True
                                        Dim SignPFX As String = ""
                                        Dim SignPNG As String = ""
                                        ' The signature paths are looked up again for each signed
                                        ' row, and those paths, together with the password typed
                                        ' in the dialog, are passed to the conversion.
                                        Dim blnSignFilesValid As Boolean = Archiver.GetSignatureFile(SignPFX, SignPNG)
                                        If blnSignFilesValid = False Then blnSign = False
                                        If blnSign = True Then
                                            Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.PDFA3_Signed, True, "", 0, "", False, SignPFX, SignPNG, signaturePassword)
                                        Else
                                            Throw New InvalidOperationException("Ungültiges oder nicht ausgewähltes Signatur-Zertifikat")
                                        End If
                                    Case "pdfa3"
                                        'PDFA/3 ausgewählt, keine Signatur
                                        Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.PDFA3)
                                    Case "pdf"
                                        'Standard: Konvertierung in Standard-PDF (ohne PDFA/3-Konvertierung)
                                        Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.PDF)
                                    ' Signed PDF uses the same signature check and the same throw
                                    ' as the PDF/A-3 case, but with the PDF_Signed target.
                                    Case "pdf_signed"
                                        Dim blnSign As Boolean = True
                                        Dim SignPFX As String = ""
                                        Dim SignPNG As String = ""
                                        Dim blnSignFilesValid As Boolean = Archiver.GetSignatureFile(SignPFX, SignPNG)
                                        If blnSignFilesValid = False Then blnSign = False
                                        If blnSign = True Then
                                            Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.PDF_Signed, True, "", 0, "", False, SignPFX, SignPNG, signaturePassword)
                                        Else
                                            Throw New InvalidOperationException("Ungültiges oder nicht ausgewähltes Signatur-Zertifikat")
                                        End If
                                    ' Password protection without signing needs no signature
                                    ' files, so no check is made.
                                    Case "pdf_password"
                                        Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.PDF_Password)
                                    ' Password plus signature uses the same signature-file check
                                    ' as the other signed types.
                                    Case "pdf_password_signed"
                                        Dim blnSign As Boolean = True
                                        Dim SignPFX As String = ""
                                        Dim SignPNG As String = ""
                                        Dim blnSignFilesValid As Boolean = Archiver.GetSignatureFile(SignPFX, SignPNG)
                                        If blnSignFilesValid = False Then blnSign = False
                                        If blnSign = True Then
                                            Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.PDF_Password_Signed, True, "", 0, "", False, SignPFX, SignPNG, signaturePassword)
                                        Else
                                            Throw New InvalidOperationException("Ungültiges oder nicht ausgewähltes Signatur-Zertifikat")
                                        End If
                                    ' "original" and any unknown type value are inserted
                                    ' unchanged.
                                    Case Else
                                        Activity.ConvertAndInsertAttachment(strPath, Activity.ConvertTargetTypes.None)
                                End Select
                            Next
                            '----
                            Invoke(Sub() UseWaitCursor = False)
                    End Select
                End Sub

            ' These steps run on the UI thread. Both buttons are disabled and closing is blocked
            ' before the await, so the dialog cannot be confirmed again or closed while the task
            ' runs.
            Try
                UseWaitCursor = True

                cmdOk.Enabled = False
                cmdCancel.Enabled = False
                m_iscloseprepare = True

                Await Task.Run(backgroundCode)

                cmdOk.Enabled = True
                cmdCancel.Enabled = True
                m_iscloseprepare = False

                ' The click is handed to the base dialog only after the background task completes
                ' without an exception.
                MyBase.OnDialogButtonClicked(sender)
            Catch ex As Exception
                ' On failure the dialog stays open, the error text is shown, and both buttons and
                ' closing are re-enabled so the user can adjust and retry, or cancel.
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die Anlagen können nicht in die E-Mail übernommen werden." & vbNewLine & ex.Message, "Fehler bei Dateianlagen-Übernahme", True)
                cmdOk.Enabled = True
                cmdCancel.Enabled = True
                m_iscloseprepare = False
            Finally
                ' Finally clears the wait cursor on both the success and the error path. On the
                ' single-file path it has already been cleared through Invoke.
                UseWaitCursor = False
            End Try

        End If

    End Sub

    ''' <summary>
    ''' A finished edit of a type cell can add or remove a "_signed" row, so the signature panel is
    ''' recalculated.
    ''' </summary>
    Private Sub gridDocuments_CellEdited(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gridDocuments.CellEdited
        UpdateSignaturePanel()
    End Sub

    Private Sub gridDocuments_CellValueChanged(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gridDocuments.CellValueChanged
        ' The changed cell value is written into the bound data right away, so GetDataRows in
        ' UpdateSignaturePanel reads the new type.
        Me.gridDocuments.UpdateData()
    End Sub

#End Region


End Class

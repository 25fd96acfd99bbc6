' Implements a scanning window: the user picks a TWAIN source, scans pages into memory, then
' either stores all pages as one PDF temporary file for the caller or saves the shown page to
' disk. The constructor wires two scanner event handlers that fill the shared page list and
' re-enable the window. StartScan disables the window and resets that list, and scanning must go
' through it first because the transfer handler adds to the list it creates. ConvertImagesToPDF
' builds the PDF from the list, and OnClosed detaches the handlers and disposes the pages.
Imports Quavitix.CERP.LibSystem
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf
Imports TwainDotNet
Imports TwainDotNet.WinFroms

Public Class WinScanner
    Inherits CERPWindowOffice2016ExRibbonPanel

    Dim m_isscan As Boolean = False

    Public Property ResultFile As TempFile
    Public Property DocID As Object = DBNull.Value


    ''' <summary>
    ''' Scan area in centimetres, held in a field so every call to StartScan applies the same
    ''' region.
    ''' </summary>
    Dim areaSettings As New TwainDotNet.AreaSettings(TwainDotNet.TwainNative.Units.Centimeters, 0.1F, 5.7F, 2.6999998F, 8.299999F)


    Dim twain As Twain
    Dim settings As ScanSettings
    Dim images As List(Of System.Drawing.Bitmap)

    ''' <summary>
    ''' The handlers are kept in fields so that OnClosed can remove exactly the delegates that were
    ''' added.
    ''' </summary>
    Private TransferImageSub As EventHandler(Of TransferImageEventArgs)
    Private ScanningCompleteSub As EventHandler(Of ScanningCompleteEventArgs)

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        GC.Collect()
        Try
            ' If this constructor fails, the error is shown and twain stays Nothing, which
            ' OnClosed and StartScan have to cope with.
            twain = New Twain(New WinFormsWindowMessageHook(Me))


            TransferImageSub =
            Sub(sender As Object, args As TransferImageEventArgs)
                ' Each transferred page is shown in the preview, replacing the previous one, and
                ' appended to images, so after a multi-page scan the preview holds the last page
                ' while images holds them all.
                If (args.Image IsNot Nothing) Then
                    Me.picScan.Image = args.Image
                    images.Add(args.Image)
                End If
            End Sub

            AddHandler twain.TransferImage, TransferImageSub

            ScanningCompleteSub =
            Sub(sender As Object, e As ScanningCompleteEventArgs)
                ' Undoes the Me.Enabled = False set by StartScan once the driver reports the scan
                ' is finished.
                Me.Enabled = True
            End Sub
            AddHandler twain.ScanningComplete, ScanningCompleteSub
            GC.Collect()
        Catch ex As Exception
            CERPException.ShowException(ex, Me, False, Nothing)
        End Try
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)

        ' Checked because twain is Nothing when the constructor failed.
        If twain Is Nothing = False Then
            RemoveHandler twain.TransferImage, TransferImageSub
            RemoveHandler twain.ScanningComplete, ScanningCompleteSub
        End If
        If images IsNot Nothing Then
            For Each bmp As System.Drawing.Image In images
                bmp.Dispose()
            Next
        End If
        GC.Collect()
    End Sub

    Private Sub ConvertImagesToPDF(Images1 As List(Of System.Drawing.Bitmap), tf As TempFile)
        Dim Result As New Syncfusion.Pdf.PdfDocument()

        For Each img In Images1

            Dim page1 As Syncfusion.Pdf.PdfPage = Result.Pages.Add()
            Dim graphics1 As PdfGraphics = page1.Graphics

            'load bitmap
            Using bmp As PdfBitmap = New PdfBitmap(img)
                'calcuate for scale
                Dim Swidth As Double = page1.Graphics.ClientSize.Width
                Dim SHeight As Double = page1.Graphics.ClientSize.Height

                Dim width As Double = bmp.Width
                Dim height As Double = bmp.Height

                Dim scale As Double
                'scale width
                If width > Swidth Then
                    ' Fits the bitmap to the page while keeping its aspect ratio: with a 500 by
                    ' 700 client area, a 1000 by 800 bitmap gives scale 2 and ends up 500 by 400;
                    ' a 400 by 1400 bitmap skips this step, then the height step gives 200 by 700.
                    scale = width / Swidth
                    width = Swidth
                    height = height / scale
                End If
                'scale Height
                If height > SHeight Then
                    scale = height / SHeight
                    height = SHeight
                    width = width / scale
                End If
                'center
                Dim Sx As Double = (Swidth - width) / 2
                Dim SY As Double = (SHeight - height) / 2

                'copy  to page
                graphics1.DrawImage(bmp, 0, 0, CSng(width), CSng(height))
            End Using

        Next

        'tf must be defined by calling method
        Result.Save(tf.Path)

        Result.Close(True)
        Result.Dispose()
    End Sub
    Private Function StartScan() As Boolean
        ' The window stays disabled until the ScanningComplete handler runs, or until one of the
        ' catch blocks below re-enables it.
        Me.Enabled = False

        ' Pages from a previous scan are disposed and the preview is cleared before the list is
        ' replaced, so each scan starts from an empty page set.
        If images IsNot Nothing Then
            Me.picScan.Image = Nothing
            For Each bmp As System.Drawing.Image In images
                bmp.Dispose()
            Next
        End If
        images = New List(Of Drawing.Bitmap)()


        settings = New ScanSettings()
        settings.UseDocumentFeeder = False

        settings.ShowTwainUI = True
        settings.ShowProgressIndicatorUI = False

        settings.UseDuplex = False
        settings.Resolution = ResolutionSettings.Fax

        settings.Area = areaSettings

        settings.ShouldTransferAllPages = True

        settings.Rotation = New RotationSettings() With {.AutomaticRotate = False, .AutomaticBorderDetection = False}

        ' Now that our settings are configured, we can start scanning  
        Dim res As Boolean
        Try
            twain.StartScanning(settings)
            res = True
        Catch ex As NullReferenceException
            Me.Enabled = True
            res = False
        Catch exx As TwainDotNet.TwainException
            Quavitix.CERP.LibSystem.MessageBox.Show(exx.Message, MsgBoxStyle.Information, "", Nothing)

            Me.Enabled = True
            res = False
        End Try
        Return res
    End Function


    Protected Overrides Sub OnExecuteCommand(cmd As String)
        Select Case cmd
            Case "scannerselect"
                Try
                    ' Lets the user choose the TWAIN device that later scans will use.
                    Me.twain.SelectSource()
                Catch ex As Exception
                    CERPException.ShowException(ex, Me, False, Nothing)
                End Try
            Case "scannerdiagnostics"
                Dim doa As New TwainDotNet.Diagnostics(New WinFormsWindowMessageHook(Me))
            Case "actionscan"
                m_isscan = StartScan()
            Case "actionstore"
                If Me.picScan.Image Is Nothing = False Then
                    ' The GUID keeps names unique when several scans are stored on the same day;
                    ' the short date is passed through FileNameNormalize with "_" before it
                    ' becomes part of the name.
                    Dim tf As New TempFile("", System.Guid.NewGuid.ToString & "_" & FileHelper.FileNameNormalize(Date.Now.ToString("d"), "_") & "_Scan.pdf", "")
                    ' Every page scanned in the last run becomes one page of the PDF, and the
                    ' pages are then disposed before the caller gets ResultFile along with
                    ' DialogResult OK.
                    ConvertImagesToPDF(images, tf)
                    For Each bmp As System.Drawing.Image In images
                        bmp.Dispose()
                    Next
                    Me.ResultFile = tf
                    Me.DialogResult = DialogResult.OK
                    Me.Close()

                End If

            Case "actionsave"
                If Me.picScan.Image Is Nothing = False Then
                    Dim save As New SaveFileDialog
                    If save.ShowDialog = DialogResult.OK Then
                        ' Writes only the page now in the preview, meaning the last one
                        ' transferred.
                        Me.picScan.Image.Save(save.FileName)
                    End If

                End If

            Case "actionclose"
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
        End Select

        ' The base handler runs for every command, including after the window has been closed
        ' above.
        MyBase.OnExecuteCommand(cmd)
    End Sub


    Private Sub m_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        ' Polled on the timer so that Store and Save can only be clicked while a scanned page is
        ' being shown.
        If Me.picScan.Image Is Nothing = False Then
            Me.ButtonCommandActionStore.Enabled = True
            Me.ButtonCommandActionSave.Enabled = True
        Else
            Me.ButtonCommandActionStore.Enabled = False
            Me.ButtonCommandActionSave.Enabled = False
        End If
    End Sub
End Class

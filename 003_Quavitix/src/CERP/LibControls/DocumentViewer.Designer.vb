Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentViewer))
        Dim MessageBoxSettings1 As Syncfusion.Windows.Forms.PdfViewer.MessageBoxSettings = New Syncfusion.Windows.Forms.PdfViewer.MessageBoxSettings()
        Dim PdfViewerPrinterSettings1 As Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings = New Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings()
        Dim TextSearchSettings1 As Syncfusion.Windows.Forms.PdfViewer.TextSearchSettings = New Syncfusion.Windows.Forms.PdfViewer.TextSearchSettings()
        Me.PanelContainer = New Quavitix.CERP.LibControls.CERPPanel()
        Me.PDFViewer = New Syncfusion.Windows.Forms.PdfViewer.PdfDocumentView()
        Me.RTFViewer = New TXTextControl.TextControl()
        Me.PanelNoFile = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cmbFileSelector = New Janus.Windows.EditControls.UIComboBox()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.PanelContainer.Content.SuspendLayout()
        Me.PanelContainer.SuspendLayout()
        Me.PanelNoFile.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelContainer.Content
        '
        Me.PanelContainer.Content.BackColor = System.Drawing.SystemColors.Window
        Me.PanelContainer.Content.Controls.Add(Me.PDFViewer)
        Me.PanelContainer.Content.Controls.Add(Me.RTFViewer)
        Me.PanelContainer.Content.Controls.Add(Me.PanelNoFile)
        Me.PanelContainer.Content.Controls.Add(Me.PanelInfo)
        resources.ApplyResources(Me.PanelContainer.Content, "PanelContainer.Content")
        Me.PanelContainer.Content.Name = "Content"
        resources.ApplyResources(Me.PanelContainer, "PanelContainer")
        Me.PanelContainer.EnhancedBorderColor = System.Drawing.Color.Black
        Me.PanelContainer.EnhancedBorderStyle = Quavitix.CERP.LibControls.CERPPanel.EnhancedBorderStyles.Office
        Me.PanelContainer.EnhancedBorderWidth = 1
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.PanelButtonVisible = False
        Me.PanelContainer.PanelContent = Me.PanelContainer.Content
        '
        'PDFViewer
        '
        resources.ApplyResources(Me.PDFViewer, "PDFViewer")
        Me.PDFViewer.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PDFViewer.CanApplyTheme = False
        Me.PDFViewer.CursorMode = Syncfusion.Windows.Forms.PdfViewer.PdfViewerCursorMode.SelectTool
        Me.PDFViewer.EnableContextMenu = False
        Me.PDFViewer.HorizontalScrollOffset = 0
        Me.PDFViewer.IsTextSearchEnabled = True
        Me.PDFViewer.IsTextSelectionEnabled = True
        MessageBoxSettings1.EnableNotification = True
        Me.PDFViewer.MessageBoxSettings = MessageBoxSettings1
        Me.PDFViewer.MinimumZoomPercentage = 50
        Me.PDFViewer.Name = "PDFViewer"
        Me.PDFViewer.PageBorderThickness = 1
        PdfViewerPrinterSettings1.PageOrientation = Syncfusion.Windows.PdfViewer.PdfViewerPrintOrientation.Auto
        PdfViewerPrinterSettings1.PageSize = Syncfusion.Windows.PdfViewer.PdfViewerPrintSize.ActualSize
        PdfViewerPrinterSettings1.PrintLocation = CType(resources.GetObject("PdfViewerPrinterSettings1.PrintLocation"), System.Drawing.PointF)
        PdfViewerPrinterSettings1.ShowPrintStatusDialog = True
        Me.PDFViewer.PrinterSettings = PdfViewerPrinterSettings1
        Me.PDFViewer.ReferencePath = Nothing
        Me.PDFViewer.ScrollDisplacementValue = 0
        Me.PDFViewer.ShowHorizontalScrollBar = True
        Me.PDFViewer.ShowVerticalScrollBar = True
        Me.PDFViewer.SpaceBetweenPages = 8
        TextSearchSettings1.CurrentInstanceColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(64, Byte), Integer))
        TextSearchSettings1.HighlightAllInstance = True
        TextSearchSettings1.OtherInstanceColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PDFViewer.TextSearchSettings = TextSearchSettings1
        Me.PDFViewer.ThemeName = "Office2016Colorful"
        Me.PDFViewer.VerticalScrollOffset = 0
        Me.PDFViewer.VisualStyle = Syncfusion.Windows.Forms.PdfViewer.VisualStyle.Office2016Colorful
        Me.PDFViewer.ZoomMode = Syncfusion.Windows.Forms.PdfViewer.ZoomMode.[Default]
        '
        'RTFViewer
        '
        Me.RTFViewer.DisplayColors.DesktopColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.RTFViewer, "RTFViewer")
        Me.RTFViewer.EditMode = TXTextControl.EditMode.ReadOnly
        Me.RTFViewer.Name = "RTFViewer"
        Me.RTFViewer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RTFViewer.UserNames = Nothing
        Me.RTFViewer.ZoomFactor = 80
        '
        'PanelNoFile
        '
        Me.PanelNoFile.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelNoFile, "PanelNoFile")
        Me.PanelNoFile.Name = "PanelNoFile"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelInfo.Controls.Add(Me.LinkLabel1)
        Me.PanelInfo.Controls.Add(Me.cmbFileSelector)
        Me.PanelInfo.Controls.Add(Me.CerpLine3D1)
        resources.ApplyResources(Me.PanelInfo, "PanelInfo")
        Me.PanelInfo.Name = "PanelInfo"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'cmbFileSelector
        '
        resources.ApplyResources(Me.cmbFileSelector, "cmbFileSelector")
        Me.cmbFileSelector.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbFileSelector.Name = "cmbFileSelector"
        Me.cmbFileSelector.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.Line2Color = System.Drawing.SystemColors.Window
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'DocumentViewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelContainer)
        Me.Name = "DocumentViewer"
        Me.PanelContainer.Content.ResumeLayout(False)
        Me.PanelContainer.ResumeLayout(False)
        Me.PanelNoFile.ResumeLayout(False)
        Me.PanelNoFile.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTFViewer As TXTextControl.TextControl
    Friend WithEvents PDFViewer As Syncfusion.Windows.Forms.PdfViewer.PdfDocumentView
    Friend WithEvents PanelContainer As CERPPanel
    Friend WithEvents PanelNoFile As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents cmbFileSelector As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
End Namespace

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTMLEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HTMLEditor))
        Dim DictionaryFileInfo1 As SpiceLogic.HtmlEditorControl.Domain.DesignTime.DictionaryFileInfo = New SpiceLogic.HtmlEditorControl.Domain.DesignTime.DictionaryFileInfo()
        Me.Container = New Quavitix.CERP.LibControls.CERPContainer()
        Me.HTMLEditor1 = New SpiceLogic.WinHTMLEditor.WinForm.WinFormHtmlEditor()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.Container.SuspendLayout()
        Me.HTMLEditor1.Toolbar1.SuspendLayout()
        Me.HTMLEditor1.Toolbar2.SuspendLayout()
        Me.HTMLEditor1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Container
        '
        Me.Container.Controls.Add(Me.HTMLEditor1)
        Me.Container.Controls.Add(Me.CerpLine3D1)
        Me.Container.Controls.Add(Me.ToolStrip)
        Me.Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Container.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.Container.InnerBorderOfficeColor = True
        Me.Container.InnerBorderWidth = 1
        Me.Container.Location = New System.Drawing.Point(0, 0)
        Me.Container.Name = "Container"
        Me.Container.Padding = New System.Windows.Forms.Padding(1)
        Me.Container.Size = New System.Drawing.Size(838, 509)
        Me.Container.TabIndex = 2
        Me.Container.UseOwnPadding = False
        '
        'HTMLEditor1
        '
        Me.HTMLEditor1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.HTMLEditor1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.HTMLEditor1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.HTMLEditor1.BodyStyle = "FONT-SIZE: 11pt; FONT-FAMILY: Calibri"
        Me.HTMLEditor1.BtnAlignCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnAlignCenter.Image = CType(resources.GetObject("HTMLEditor1.BtnAlignCenter.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnAlignCenter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnAlignCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnAlignCenter.Name = "_factoryBtnAlignCenter"
        Me.HTMLEditor1.BtnAlignCenter.Size = New System.Drawing.Size(26, 26)
        Me.HTMLEditor1.BtnAlignCenter.Text = "Align Centre"
        Me.HTMLEditor1.BtnAlignLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnAlignLeft.Image = CType(resources.GetObject("HTMLEditor1.BtnAlignLeft.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnAlignLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnAlignLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnAlignLeft.Name = "_factoryBtnAlignLeft"
        Me.HTMLEditor1.BtnAlignLeft.Size = New System.Drawing.Size(26, 26)
        Me.HTMLEditor1.BtnAlignLeft.Text = "Align Left"
        Me.HTMLEditor1.BtnAlignRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnAlignRight.Image = CType(resources.GetObject("HTMLEditor1.BtnAlignRight.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnAlignRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnAlignRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnAlignRight.Name = "_factoryBtnAlignRight"
        Me.HTMLEditor1.BtnAlignRight.Size = New System.Drawing.Size(26, 26)
        Me.HTMLEditor1.BtnAlignRight.Text = "Align Right"
        Me.HTMLEditor1.BtnBodyStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnBodyStyle.Image = CType(resources.GetObject("HTMLEditor1.BtnBodyStyle.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnBodyStyle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnBodyStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnBodyStyle.Name = "_factoryBtnBodyStyle"
        Me.HTMLEditor1.BtnBodyStyle.Size = New System.Drawing.Size(27, 26)
        Me.HTMLEditor1.BtnBodyStyle.Text = "Document Style "
        Me.HTMLEditor1.BtnBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnBold.Image = CType(resources.GetObject("HTMLEditor1.BtnBold.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnBold.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnBold.Name = "_factoryBtnBold"
        Me.HTMLEditor1.BtnBold.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnBold.Text = "Bold"
        Me.HTMLEditor1.BtnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnCopy.Image = CType(resources.GetObject("HTMLEditor1.BtnCopy.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnCopy.Name = "_factoryBtnCopy"
        Me.HTMLEditor1.BtnCopy.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnCopy.Text = "Copy"
        Me.HTMLEditor1.BtnCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnCut.Image = CType(resources.GetObject("HTMLEditor1.BtnCut.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnCut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnCut.Name = "_factoryBtnCut"
        Me.HTMLEditor1.BtnCut.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnCut.Text = "Cut"
        Me.HTMLEditor1.BtnFontColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnFontColor.Image = CType(resources.GetObject("HTMLEditor1.BtnFontColor.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnFontColor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnFontColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnFontColor.Name = "_factoryBtnFontColor"
        Me.HTMLEditor1.BtnFontColor.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnFontColor.Text = "Apply Font Color"
        Me.HTMLEditor1.BtnFormatRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnFormatRedo.Image = CType(resources.GetObject("HTMLEditor1.BtnFormatRedo.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnFormatRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnFormatRedo.Name = "_factoryBtnRedo"
        Me.HTMLEditor1.BtnFormatRedo.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnFormatRedo.Text = "Redo"
        Me.HTMLEditor1.BtnFormatReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnFormatReset.Image = CType(resources.GetObject("HTMLEditor1.BtnFormatReset.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnFormatReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnFormatReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnFormatReset.Name = "_factoryBtnFormatReset"
        Me.HTMLEditor1.BtnFormatReset.Size = New System.Drawing.Size(34, 26)
        Me.HTMLEditor1.BtnFormatReset.Text = "Remove Format"
        Me.HTMLEditor1.BtnFormatUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnFormatUndo.Image = CType(resources.GetObject("HTMLEditor1.BtnFormatUndo.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnFormatUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnFormatUndo.Name = "_factoryBtnUndo"
        Me.HTMLEditor1.BtnFormatUndo.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnFormatUndo.Text = "Undo"
        Me.HTMLEditor1.BtnHighlightColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnHighlightColor.Image = CType(resources.GetObject("HTMLEditor1.BtnHighlightColor.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnHighlightColor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnHighlightColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnHighlightColor.Name = "_factoryBtnHighlightColor"
        Me.HTMLEditor1.BtnHighlightColor.Size = New System.Drawing.Size(27, 26)
        Me.HTMLEditor1.BtnHighlightColor.Text = "Apply Highlight Color"
        Me.HTMLEditor1.BtnHorizontalRule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnHorizontalRule.Image = CType(resources.GetObject("HTMLEditor1.BtnHorizontalRule.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnHorizontalRule.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnHorizontalRule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnHorizontalRule.Name = "_factoryBtnHorizontalRule"
        Me.HTMLEditor1.BtnHorizontalRule.Size = New System.Drawing.Size(24, 26)
        Me.HTMLEditor1.BtnHorizontalRule.Text = "Insert Horizontal Rule"
        Me.HTMLEditor1.BtnHyperlink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnHyperlink.Image = CType(resources.GetObject("HTMLEditor1.BtnHyperlink.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnHyperlink.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnHyperlink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnHyperlink.Name = "_factoryBtnHyperlink"
        Me.HTMLEditor1.BtnHyperlink.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnHyperlink.Text = "Hyperlink"
        Me.HTMLEditor1.BtnImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnImage.Image = CType(resources.GetObject("HTMLEditor1.BtnImage.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnImage.Name = "_factoryBtnImage"
        Me.HTMLEditor1.BtnImage.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnImage.Text = "Image"
        Me.HTMLEditor1.BtnIndent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnIndent.Image = CType(resources.GetObject("HTMLEditor1.BtnIndent.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnIndent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnIndent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnIndent.Name = "_factoryBtnIndent"
        Me.HTMLEditor1.BtnIndent.Size = New System.Drawing.Size(27, 26)
        Me.HTMLEditor1.BtnIndent.Text = "Indent"
        Me.HTMLEditor1.BtnInsertYouTubeVideo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnInsertYouTubeVideo.Image = CType(resources.GetObject("HTMLEditor1.BtnInsertYouTubeVideo.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnInsertYouTubeVideo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnInsertYouTubeVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnInsertYouTubeVideo.Name = "_factoryBtnInsertYouTubeVideo"
        Me.HTMLEditor1.BtnInsertYouTubeVideo.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnInsertYouTubeVideo.Text = "Insert YouTube Video"
        Me.HTMLEditor1.BtnItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnItalic.Image = CType(resources.GetObject("HTMLEditor1.BtnItalic.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnItalic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnItalic.Name = "_factoryBtnItalic"
        Me.HTMLEditor1.BtnItalic.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnItalic.Text = "Italic"
        Me.HTMLEditor1.BtnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnNew.Image = CType(resources.GetObject("HTMLEditor1.BtnNew.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnNew.Name = "_factoryBtnNew"
        Me.HTMLEditor1.BtnNew.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnNew.Text = "New"
        Me.HTMLEditor1.BtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnOpen.Image = CType(resources.GetObject("HTMLEditor1.BtnOpen.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnOpen.Name = "_factoryBtnOpen"
        Me.HTMLEditor1.BtnOpen.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnOpen.Text = "Open"
        Me.HTMLEditor1.BtnOrderedList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnOrderedList.Image = CType(resources.GetObject("HTMLEditor1.BtnOrderedList.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnOrderedList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnOrderedList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnOrderedList.Name = "_factoryBtnOrderedList"
        Me.HTMLEditor1.BtnOrderedList.Size = New System.Drawing.Size(24, 26)
        Me.HTMLEditor1.BtnOrderedList.Text = "Numbered List"
        Me.HTMLEditor1.BtnOutdent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnOutdent.Image = CType(resources.GetObject("HTMLEditor1.BtnOutdent.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnOutdent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnOutdent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnOutdent.Name = "_factoryBtnOutdent"
        Me.HTMLEditor1.BtnOutdent.Size = New System.Drawing.Size(27, 26)
        Me.HTMLEditor1.BtnOutdent.Text = "Outdent"
        Me.HTMLEditor1.BtnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnPaste.Image = CType(resources.GetObject("HTMLEditor1.BtnPaste.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnPaste.Name = "_factoryBtnPaste"
        Me.HTMLEditor1.BtnPaste.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnPaste.Text = "Paste"
        Me.HTMLEditor1.BtnPasteFromMSWord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnPasteFromMSWord.Image = CType(resources.GetObject("HTMLEditor1.BtnPasteFromMSWord.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnPasteFromMSWord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnPasteFromMSWord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnPasteFromMSWord.Name = "_factoryBtnPasteFromMSWord"
        Me.HTMLEditor1.BtnPasteFromMSWord.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnPasteFromMSWord.Text = "Paste the Content that you Copied from MS Word"
        Me.HTMLEditor1.BtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnPrint.Image = CType(resources.GetObject("HTMLEditor1.BtnPrint.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnPrint.Name = "_factoryBtnPrint"
        Me.HTMLEditor1.BtnPrint.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnPrint.Text = "Print"
        Me.HTMLEditor1.BtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnSave.Image = CType(resources.GetObject("HTMLEditor1.BtnSave.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnSave.Name = "_factoryBtnSave"
        Me.HTMLEditor1.BtnSave.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnSave.Text = "Save"
        Me.HTMLEditor1.BtnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnSearch.Image = CType(resources.GetObject("HTMLEditor1.BtnSearch.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnSearch.Name = "_factoryBtnSearch"
        Me.HTMLEditor1.BtnSearch.Size = New System.Drawing.Size(24, 26)
        Me.HTMLEditor1.BtnSearch.Text = "Search"
        Me.HTMLEditor1.BtnSpellCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnSpellCheck.Image = CType(resources.GetObject("HTMLEditor1.BtnSpellCheck.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnSpellCheck.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnSpellCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnSpellCheck.Name = "_factoryBtnSpellCheck"
        Me.HTMLEditor1.BtnSpellCheck.Size = New System.Drawing.Size(26, 26)
        Me.HTMLEditor1.BtnSpellCheck.Text = "Check Spelling"
        Me.HTMLEditor1.BtnStrikeThrough.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnStrikeThrough.Image = CType(resources.GetObject("HTMLEditor1.BtnStrikeThrough.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnStrikeThrough.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnStrikeThrough.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnStrikeThrough.Name = "_factoryBtnStrikeThrough"
        Me.HTMLEditor1.BtnStrikeThrough.Size = New System.Drawing.Size(24, 26)
        Me.HTMLEditor1.BtnStrikeThrough.Text = "Strike Thru"
        Me.HTMLEditor1.BtnSubscript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnSubscript.Image = CType(resources.GetObject("HTMLEditor1.BtnSubscript.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnSubscript.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnSubscript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnSubscript.Name = "_factoryBtnSubscript"
        Me.HTMLEditor1.BtnSubscript.Size = New System.Drawing.Size(27, 26)
        Me.HTMLEditor1.BtnSubscript.Text = "Subscript"
        Me.HTMLEditor1.BtnSuperScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnSuperScript.Image = CType(resources.GetObject("HTMLEditor1.BtnSuperScript.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnSuperScript.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnSuperScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnSuperScript.Name = "_factoryBtnSuperScript"
        Me.HTMLEditor1.BtnSuperScript.Size = New System.Drawing.Size(27, 26)
        Me.HTMLEditor1.BtnSuperScript.Text = "Superscript"
        Me.HTMLEditor1.BtnSymbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnSymbol.Image = CType(resources.GetObject("HTMLEditor1.BtnSymbol.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnSymbol.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnSymbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnSymbol.Name = "_factoryBtnSymbol"
        Me.HTMLEditor1.BtnSymbol.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnSymbol.Text = "Insert Symbols"
        Me.HTMLEditor1.BtnTable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnTable.Image = CType(resources.GetObject("HTMLEditor1.BtnTable.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnTable.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnTable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnTable.Name = "_factoryBtnTable"
        Me.HTMLEditor1.BtnTable.Size = New System.Drawing.Size(24, 26)
        Me.HTMLEditor1.BtnTable.Text = "Table"
        Me.HTMLEditor1.BtnUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnUnderline.Image = CType(resources.GetObject("HTMLEditor1.BtnUnderline.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnUnderline.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnUnderline.Name = "_factoryBtnUnderline"
        Me.HTMLEditor1.BtnUnderline.Size = New System.Drawing.Size(23, 26)
        Me.HTMLEditor1.BtnUnderline.Text = "Underline"
        Me.HTMLEditor1.BtnUnOrderedList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HTMLEditor1.BtnUnOrderedList.Image = CType(resources.GetObject("HTMLEditor1.BtnUnOrderedList.Image"), System.Drawing.Image)
        Me.HTMLEditor1.BtnUnOrderedList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HTMLEditor1.BtnUnOrderedList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HTMLEditor1.BtnUnOrderedList.Name = "_factoryBtnUnOrderedList"
        Me.HTMLEditor1.BtnUnOrderedList.Size = New System.Drawing.Size(24, 26)
        Me.HTMLEditor1.BtnUnOrderedList.Text = "Bullet List"
        Me.HTMLEditor1.CmbFontName.AddSystemFonts = True
        CType(Me.HTMLEditor1.CmbFontName, System.Windows.Forms.ToolStripComboBox).AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        CType(Me.HTMLEditor1.CmbFontName, System.Windows.Forms.ToolStripComboBox).AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        CType(Me.HTMLEditor1.CmbFontName, System.Windows.Forms.ToolStripComboBox).MaxDropDownItems = 17
        Me.HTMLEditor1.CmbFontName.Name = "_factoryCmbFontName"
        CType(Me.HTMLEditor1.CmbFontName, System.Windows.Forms.ToolStripControlHost).Size = New System.Drawing.Size(125, 29)
        CType(Me.HTMLEditor1.CmbFontName, System.Windows.Forms.ToolStripControlHost).Text = "Calibri"
        Me.HTMLEditor1.CmbFontSize.Name = "_factoryCmbFontSize"
        Me.HTMLEditor1.CmbFontSize.Size = New System.Drawing.Size(75, 29)
        Me.HTMLEditor1.CmbFontSize.Text = "11pt"
        Me.HTMLEditor1.CmbTitleInsert.Name = "_factoryCmbTitleInsert"
        Me.HTMLEditor1.CmbTitleInsert.Size = New System.Drawing.Size(100, 29)
        Me.HTMLEditor1.DefaultFontFamily = "Calibri"
        Me.HTMLEditor1.DefaultFontSizeInPt = "11pt"
        Me.HTMLEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HTMLEditor1.DocumentHtml = resources.GetString("HTMLEditor1.DocumentHtml")
        Me.HTMLEditor1.EditorContextMenuStrip = Nothing
        Me.HTMLEditor1.HeaderStyleContent = ""
        Me.HTMLEditor1.HeaderStyleContentElementID = ""
        Me.HTMLEditor1.HorizontalScroll = Nothing
        Me.HTMLEditor1.Location = New System.Drawing.Point(1, 32)
        Me.HTMLEditor1.Name = "HTMLEditor1"
        Me.HTMLEditor1.Options.ConvertFileUrlsToLocalPaths = True
        Me.HTMLEditor1.Options.CustomDOCTYPE = Nothing
        Me.HTMLEditor1.Options.DefaultHtmlType = SpiceLogic.HtmlEditorControl.Domain.BOs.HtmlContentTypes.Document
        Me.HTMLEditor1.Options.FooterTagNavigatorFont = Nothing
        Me.HTMLEditor1.Options.FooterTagNavigatorTextColor = System.Drawing.Color.Teal
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.ConnectionMode = SpiceLogic.HtmlEditorControl.Domain.BOs.UserOptions.FTPSettings.ConnectionModes.Ftp
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.Host = Nothing
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.Password = Nothing
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.Port = Nothing
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.RemoteFolderPath = Nothing
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.Timeout = 4000
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.UrlOfTheRemoteFolderPath = Nothing
        Me.HTMLEditor1.Options.FTPSettingsForRemoteResources.UserName = Nothing
        Me.HTMLEditor1.Options.PasteImageFromClipboardBehavior = SpiceLogic.HtmlEditorControl.Domain.BOs.UserOptions.UserOption.ImageStorage.Prompt
        Me.HTMLEditor1.Size = New System.Drawing.Size(836, 476)
        Me.HTMLEditor1.SpellCheckOptions.AddToDictionaryText = "Zu Wörterbuch hinzufügen"
        Me.HTMLEditor1.SpellCheckOptions.CurlyUnderlineImageFilePath = Nothing
        Me.HTMLEditor1.SpellCheckOptions.DeleteDuplicateText = "Doppeltes Wort löschen"
        Me.HTMLEditor1.SpellCheckOptions.DeleteText = "Löschen"
        DictionaryFileInfo1.AffixFilePath = ""
        DictionaryFileInfo1.DictionaryFilePath = ""
        DictionaryFileInfo1.EnableUserDictionary = False
        DictionaryFileInfo1.UserDictionaryFilePath = Nothing
        Me.HTMLEditor1.SpellCheckOptions.DictionaryFile = DictionaryFileInfo1
        Me.HTMLEditor1.SpellCheckOptions.FireInlineSpellCheckingOnKeyStroke = True
        Me.HTMLEditor1.SpellCheckOptions.IgnoreAllText = "Alle ignorieren"
        Me.HTMLEditor1.SpellCheckOptions.IgnoreText = "Ignorieren"
        Me.HTMLEditor1.SpellCheckOptions.NHunspellDllFolderPath = Nothing
        Me.HTMLEditor1.SpellCheckOptions.SpellChecker = SpiceLogic.HtmlEditorControl.Domain.BOs.Entities.SpellCheck.SpellCheckerEngineTypes.NHunspell
        Me.HTMLEditor1.SpellCheckOptions.WaitAlertMessage = "Searching next misspelled word..... (please wait)"
        Me.HTMLEditor1.TabIndex = 0
        Me.HTMLEditor1.TlstrpSeparator1.Name = "_toolStripSeparator1"
        Me.HTMLEditor1.TlstrpSeparator1.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator2.Name = "_toolStripSeparator2"
        Me.HTMLEditor1.TlstrpSeparator2.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator3.Name = "_toolStripSeparator3"
        Me.HTMLEditor1.TlstrpSeparator3.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator4.Name = "_toolStripSeparator4"
        Me.HTMLEditor1.TlstrpSeparator4.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator5.Name = "_toolStripSeparator5"
        Me.HTMLEditor1.TlstrpSeparator5.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator6.Name = "_toolStripSeparator6"
        Me.HTMLEditor1.TlstrpSeparator6.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator7.Name = "_toolStripSeparator7"
        Me.HTMLEditor1.TlstrpSeparator7.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator8.Name = "_toolStripSeparator8"
        Me.HTMLEditor1.TlstrpSeparator8.Size = New System.Drawing.Size(6, 29)
        Me.HTMLEditor1.TlstrpSeparator9.Name = "_toolStripSeparator9"
        Me.HTMLEditor1.TlstrpSeparator9.Size = New System.Drawing.Size(6, 29)
        '
        'HTMLEditor1.Toolbar1
        '
        Me.HTMLEditor1.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLEditor1.BtnNew, Me.HTMLEditor1.BtnOpen, Me.HTMLEditor1.BtnSave, Me.HTMLEditor1.TlstrpSeparator1, Me.HTMLEditor1.CmbFontName, Me.HTMLEditor1.CmbFontSize, Me.HTMLEditor1.TlstrpSeparator2, Me.HTMLEditor1.BtnCut, Me.HTMLEditor1.BtnCopy, Me.HTMLEditor1.BtnPaste, Me.HTMLEditor1.BtnPasteFromMSWord, Me.HTMLEditor1.TlstrpSeparator3, Me.HTMLEditor1.BtnBold, Me.HTMLEditor1.BtnItalic, Me.HTMLEditor1.BtnUnderline, Me.HTMLEditor1.TlstrpSeparator4, Me.HTMLEditor1.BtnFormatReset, Me.HTMLEditor1.BtnFormatUndo, Me.HTMLEditor1.BtnFormatRedo, Me.HTMLEditor1.BtnPrint, Me.HTMLEditor1.BtnSpellCheck, Me.HTMLEditor1.BtnSearch})
        Me.HTMLEditor1.Toolbar1.Location = New System.Drawing.Point(0, 0)
        Me.HTMLEditor1.Toolbar1.Name = "WinFormHtmlEditor_Toolbar1"
        Me.HTMLEditor1.Toolbar1.Size = New System.Drawing.Size(750, 29)
        Me.HTMLEditor1.Toolbar1.TabIndex = 0
        Me.HTMLEditor1.Toolbar1.Visible = False
        '
        'HTMLEditor1.Toolbar2
        '
        Me.HTMLEditor1.Toolbar2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLEditor1.CmbTitleInsert, Me.HTMLEditor1.BtnHighlightColor, Me.HTMLEditor1.BtnFontColor, Me.HTMLEditor1.TlstrpSeparator5, Me.HTMLEditor1.BtnHyperlink, Me.HTMLEditor1.BtnImage, Me.HTMLEditor1.BtnInsertYouTubeVideo, Me.HTMLEditor1.BtnTable, Me.HTMLEditor1.BtnSymbol, Me.HTMLEditor1.BtnHorizontalRule, Me.HTMLEditor1.TlstrpSeparator6, Me.HTMLEditor1.BtnOrderedList, Me.HTMLEditor1.BtnUnOrderedList, Me.HTMLEditor1.TlstrpSeparator7, Me.HTMLEditor1.BtnAlignLeft, Me.HTMLEditor1.BtnAlignCenter, Me.HTMLEditor1.BtnAlignRight, Me.HTMLEditor1.TlstrpSeparator8, Me.HTMLEditor1.BtnOutdent, Me.HTMLEditor1.BtnIndent, Me.HTMLEditor1.TlstrpSeparator9, Me.HTMLEditor1.BtnStrikeThrough, Me.HTMLEditor1.BtnSuperScript, Me.HTMLEditor1.BtnSubscript, Me.HTMLEditor1.BtnBodyStyle})
        Me.HTMLEditor1.Toolbar2.Location = New System.Drawing.Point(0, 0)
        Me.HTMLEditor1.Toolbar2.Name = "WinFormHtmlEditor_Toolbar2"
        Me.HTMLEditor1.Toolbar2.Size = New System.Drawing.Size(750, 29)
        Me.HTMLEditor1.Toolbar2.TabIndex = 0
        Me.HTMLEditor1.Toolbar2.Visible = False
        Me.HTMLEditor1.ToolbarContextMenuStrip = Nothing
        Me.HTMLEditor1.ToolbarFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HTMLEditor1.ToolbarFooter.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HTMLEditor1.ToolbarFooter.Location = New System.Drawing.Point(0, 451)
        Me.HTMLEditor1.ToolbarFooter.Name = "WinFormHtmlEditor_ToolbarFooter"
        Me.HTMLEditor1.ToolbarFooter.Size = New System.Drawing.Size(836, 25)
        Me.HTMLEditor1.ToolbarFooter.TabIndex = 7
        Me.HTMLEditor1.VerticalScroll = Nothing
        Me.HTMLEditor1.z__ignore = True
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Location = New System.Drawing.Point(1, 31)
        Me.CerpLine3D1.Name = "CerpLine3D1"
        Me.CerpLine3D1.Size = New System.Drawing.Size(836, 1)
        Me.CerpLine3D1.TabIndex = 2
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.CanOverflow = False
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.Location = New System.Drawing.Point(1, 1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(836, 30)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'HTMLEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Container)
        Me.Name = "HTMLEditor"
        Me.Size = New System.Drawing.Size(838, 509)
        Me.Container.ResumeLayout(False)
        Me.HTMLEditor1.Toolbar1.ResumeLayout(False)
        Me.HTMLEditor1.Toolbar1.PerformLayout()
        Me.HTMLEditor1.Toolbar2.ResumeLayout(False)
        Me.HTMLEditor1.Toolbar2.PerformLayout()
        Me.HTMLEditor1.ResumeLayout(False)
        Me.HTMLEditor1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HTMLEditor1 As SpiceLogic.WinHTMLEditor.WinForm.WinFormHtmlEditor
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Container As Quavitix.CERP.LibControls.CERPContainer
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D

End Class
End Namespace

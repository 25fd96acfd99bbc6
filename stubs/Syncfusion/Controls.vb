' Stand-in for the Syncfusion libraries (Windows.Forms controls): the PDF viewer is a scrolling panel of page
' pictures, the code editor a multi-line text box; look-only settings are plain properties.
Imports System.ComponentModel
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Parsing

Namespace Syncfusion.Drawing
    Public Class BrushInfo
        Public ReadOnly Property BackColor As Color
        Public Sub New(c As Color)
            BackColor = c
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms
    Public Enum ScrollBarCustomDrawStyles
        Office2016
        MetroTouch
    End Enum
    Public Enum SizeGripperVisibility
        Auto
    End Enum
    Public Enum MetroColorScheme
        Managed
    End Enum
    Public Enum Office2007Theme
        Blue
    End Enum
    Public Enum Office2010Theme
        Blue
    End Enum

    Public Class MetroColorTable
        Public Property ArrowChecked As Color
        Public Property ArrowInActive As Color
        Public Property ArrowNormal As Color
        Public Property ArrowNormalBackGround As Color
        Public Property ArrowPushed As Color
        Public Property ArrowPushedBackGround As Color
        Public Property ScrollerBackground As Color
        Public Property ThumbChecked As Color
        Public Property ThumbInActive As Color
        Public Property ThumbNormal As Color
        Public Property ThumbPushed As Color
        Public Property ThumbPushedBorder As Color
    End Class

    ''' <summary>Custom scroll bars for a control; here the attached control keeps its own scroll bars.</summary>
    Public Class ScrollersFrame
        Inherits Component
        Public Property AttachedTo As Control
        Public Property CustomRender As Object
        Public Property MetroColorScheme As MetroColorScheme
        Public Property MetroThumbSize As Size
        Public Property ScrollMetroColorTable As MetroColorTable
        Public Property ShowMetroArrowButton As Boolean
        Public Property SizeGripperVisibility As SizeGripperVisibility
        Public Property VisualStyle As ScrollBarCustomDrawStyles
        Public Property VerticallSmallChange As Integer
        Public ReadOnly Property VerticalScroller As New VScrollBar
        Public Sub DetachFrame()
            AttachedTo = Nothing
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.Tools.Controls.StatusBar
    Public Enum VisualStyle
        Office2016
    End Enum
End Namespace

Namespace Syncfusion.Windows.PdfViewer
    Public Enum PdfViewerPrintOrientation
        Auto
    End Enum
    Public Enum PdfViewerPrintSize
        ActualSize
    End Enum
    Public Class PdfViewerPrinterSettings
        Public Property PageOrientation As PdfViewerPrintOrientation
        Public Property PageSize As PdfViewerPrintSize
        Public Property PrintLocation As PointF
        Public Property ShowPrintStatusDialog As Boolean
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.PdfViewer
    Public Enum PdfViewerCursorMode
        SelectTool
    End Enum
    Public Enum VisualStyle
        Office2016Colorful
    End Enum
    Public Enum ZoomMode
        [Default]
        FitWidth
    End Enum
    Public Class MessageBoxSettings
        Public Property EnableNotification As Boolean
    End Class
    Public Class TextSearchSettings
        Public Property CurrentInstanceColor As Color
        Public Property HighlightAllInstance As Boolean
        Public Property OtherInstanceColor As Color
    End Class

    ''' <summary>Shows the pages of a PDF one below the other, drawn by the PDF stand-in's page renderer.</summary>
    Public Class PdfDocumentView
        Inherits Panel
        Private _zoom As ZoomMode
        Protected Pdf As Byte()
        Public Sub New()
            AutoScroll = True
        End Sub
        Public Property CanApplyTheme As Boolean
        Public Property CursorMode As PdfViewerCursorMode
        Public Property EnableContextMenu As Boolean
        Public Property HorizontalScrollOffset As Integer
        ''' <summary>
        ''' IsTextSearchEnabled and IsTextSelectionEnabled are only stored here. The pages are plain
        ''' pictures, so no text can be searched or selected, unlike Syncfusion's viewer, where
        ''' these properties turn those features on and off.
        ''' </summary>
        Public Property IsTextSearchEnabled As Boolean
        Public Property IsTextSelectionEnabled As Boolean
        Public Property MessageBoxSettings As MessageBoxSettings
        Public Property MinimumZoomPercentage As Integer
        Public Property PageBorderThickness As Integer
        Public Property PrinterSettings As Global.Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings
        Public Property ReferencePath As String
        Public Property ScrollDisplacementValue As Integer
        Public Property ShowHorizontalScrollBar As Boolean
        Public Property ShowVerticalScrollBar As Boolean
        Public Property SpaceBetweenPages As Integer = 8
        Public Property TextSearchSettings As TextSearchSettings
        Public Property ThemeName As String
        Public Property VerticalScrollOffset As Integer
        Public Property VisualStyle As VisualStyle
        Public Property ZoomMode As ZoomMode
            Get
                Return _zoom
            End Get
            Set(value As ZoomMode)
                _zoom = value
                LayoutPages()
            End Set
        End Property
        Public Overloads Sub Load(path As String)
            Load(IO.File.ReadAllBytes(path))
        End Sub
        Public Property LoadedDocument As PdfLoadedDocument
        Protected Overloads Sub Load(data As Byte())
            Pdf = data
            Controls.Clear()
            LoadedDocument = New PdfLoadedDocument(data)
            For i = 0 To LoadedDocument.Pages.Count - 1
                Controls.Add(New PictureBox With {.Image = PdfRender.Render(data, i), .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.White})
            Next
            LayoutPages()
        End Sub
        Private Sub LayoutPages()
            Dim y = SpaceBetweenPages
            For Each pb As PictureBox In Controls
                Dim w = If(_zoom = ZoomMode.FitWidth, Math.Max(50, ClientSize.Width - 2 * SpaceBetweenPages - SystemInformation.VerticalScrollBarWidth), pb.Image.Width)
                pb.Bounds = New Rectangle(SpaceBetweenPages, y - VerticalScroll.Value, w, CInt(pb.Image.Height * w / pb.Image.Width))
                y += pb.Height + SpaceBetweenPages
            Next
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If _zoom = ZoomMode.FitWidth Then LayoutPages()
        End Sub
    End Class

    Public Class PdfViewerControl
        Inherits PdfDocumentView
        Public Overloads Sub Load(doc As PdfLoadedDocument)
            Load(PdfLoadedDocument.BytesOf(doc))
        End Sub
        Public Function ExportAsImage(startIndex As Integer, endIndex As Integer) As Bitmap()
            Return Enumerable.Range(startIndex, endIndex - startIndex + 1).Select(Function(i) PdfRender.Render(Pdf, i)).ToArray
        End Function
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.Edit.Enums
    Public Enum AutoIndentMode
        AutoIndentSmart
    End Enum
    Public Enum SizingGripVisibility
        Auto
    End Enum
    Public Enum KnownLanguages
        VBNET
    End Enum
End Namespace

Namespace Syncfusion.Windows.Forms.Edit.Implementation.Config
    Public Class Config
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.Edit
    Public Enum EditControlStyle
        Office2016
    End Enum
    Public Enum ScrollMode
        None
    End Enum

    Public Class KeyBinder
        Friend ReadOnly Removed As New HashSet(Of Keys)
        Public Sub RemoveBinding(keys As Keys)
            Removed.Add(keys)
        End Sub
    End Class
    Public Class StatusBarPanel
        Public Property Width As Integer
        Public Property Visible As Boolean = True
    End Class
    Public Class StatusBarSettings
        Public ReadOnly Property CoordsPanel As New StatusBarPanel
        Public ReadOnly Property EncodingPanel As New StatusBarPanel
        Public ReadOnly Property FileNamePanel As New StatusBarPanel
        Public ReadOnly Property InsertPanel As New StatusBarPanel
        Public ReadOnly Property StatusPanel As New StatusBarPanel
        Public ReadOnly Property TextPanel As New StatusBarPanel
        Public Property GripVisibility As Enums.SizingGripVisibility
        Public Property Offcie2007ColorScheme As Office2007Theme
        Public Property Offcie2010ColorScheme As Office2010Theme
        Public Property Visible As Boolean
        Public Property VisualStyle As Tools.Controls.StatusBar.VisualStyle
    End Class
    Public Class ThemeStyle
        Public Property LineNumberFont As Font
    End Class

    ''' <summary>The code editor: shows and edits its text in a fixed-width multi-line box.</summary>
    Public Class EditControl
        Inherits TextBox
        Implements ISupportInitialize
        Public Sub New()
            Multiline = True
            AcceptsTab = True
            WordWrap = False
            ScrollBars = ScrollBars.Both
            Font = New Font(FontFamily.GenericMonospace, 10)
        End Sub
        Public ReadOnly Property KeyBinder As New KeyBinder
        Public ReadOnly Property StatusBarSettings As New StatusBarSettings
        Public ReadOnly Property ThemeStyle As New ThemeStyle
        Private Encoding As Global.System.Text.Encoding = Global.System.Text.Encoding.UTF8
        Public Property AllowZoom As Boolean
        Public Property AutoIndentMode As Enums.AutoIndentMode
        Public Property ChangedLinesMarkingLineColor As Color
        Public Property CodeSnipptSize As Size
        Public Property Configurator As Implementation.Config.Config
        Public Property ContextChoiceBackColor As Color
        Public Property ContextChoiceBorderColor As Color
        Public Property ContextChoiceForeColor As Color
        Public Property ContextMenuEnabled As Boolean
        Public Property ContextPromptBackgroundBrush As Global.Syncfusion.Drawing.BrushInfo
        Public Property ContextTooltipBackgroundBrush As Global.Syncfusion.Drawing.BrushInfo
        Public Property CurrentLineHighlightColor As Color
        Public Property FileExtensions As String()
        Public Property HighlightCurrentLine As Boolean
        Public Property IndicatorMarginBackColor As Color
        Public Property LikeVisualStudioSearch As Boolean
        Public Property LineNumbersColor As Color
        Public Property LineNumbersFont As Font
        Public Property MarkChangedLines As Boolean
        Public Property OnlyHighlightMatchingBraces As Boolean
        Public Property RenderRightToLeft As Boolean
        Public Property SaveOnClose As Boolean
        Public Property ScrollPosition As Point
        Public Property ScrollVisualStyle As ScrollBarCustomDrawStyles
        Public Property SelectionTextColor As Color
        Public Property ShowVerticalSplitters As Boolean
        Public Property Style As EditControlStyle
        Public Property ThemeName As String
        Public Property UseXPStyle As Boolean
        Public Property UseXPStyleBorder As Boolean
        Public Property VisualColumn As Integer
        Public Property VScrollMode As ScrollMode
        Public Property ZoomFactor As Single = 1
        ''' <summary>No syntax colouring: the text shows plain.</summary>
        Public Sub ApplyConfiguration(language As Enums.KnownLanguages)
        End Sub
        Public Sub SetEncoding(encoding As Global.System.Text.Encoding)
            Me.Encoding = encoding
        End Sub
        ''' <summary>Marks the text as saved.</summary>
        Public Sub FlushChanges()
            Modified = False
        End Sub
        Private m_undo As New Stack(Of String), m_redo As New Stack(Of String)
        Private m_last As String = "", m_restoring As Boolean
        ''' <summary>Text set from code starts a new undo history. The text comes with CRLF line breaks, as the
        ''' editor's does (Mono's text box keeps typed line breaks as LF).</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            End Get
            Set(value As String)
                Restore(value)
                m_undo.Clear() : m_redo.Clear()
            End Set
        End Property
        ''' <summary>Each edit keeps the text before it for Undo.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not m_restoring AndAlso m_last <> MyBase.Text Then m_undo.Push(m_last) : m_redo.Clear()
            m_last = MyBase.Text
            MyBase.OnTextChanged(e)
        End Sub
        Private Sub Restore(t As String)
            m_restoring = True
            MyBase.Text = t
            m_restoring = False
            m_last = MyBase.Text
        End Sub
        Public Shadows ReadOnly Property CanUndo As Boolean
            Get
                Return m_undo.Count > 0
            End Get
        End Property
        Public ReadOnly Property CanRedo As Boolean
            Get
                Return m_redo.Count > 0
            End Get
        End Property
        Public Shadows Sub Undo()
            If m_undo.Count = 0 Then Return
            m_redo.Push(MyBase.Text)
            Restore(m_undo.Pop())
        End Sub
        Public Sub Redo()
            If m_redo.Count = 0 Then Return
            m_undo.Push(MyBase.Text)
            Restore(m_redo.Pop())
        End Sub
        ''' <summary>Line of the caret (from 1).</summary>
        Public ReadOnly Property CurrentLine As Integer
            Get
                Return MyBase.Text.Substring(0, SelectionStart).Count(Function(c) c = vbLf) + 1
            End Get
        End Property
        ''' <summary>Column of the caret (from 1).</summary>
        Public ReadOnly Property CurrentColumn As Integer
            Get
                Dim p = SelectionStart
                Return p - If(p = 0, 0, MyBase.Text.LastIndexOf(vbLf, p - 1) + 1) + 1
            End Get
        End Property
        ''' <summary>Inserts the text at the line and column (from 1) and puts the caret after it.</summary>
        Public Sub InsertText(line As Integer, column As Integer, text As String)
            Dim i As Integer = 0
            For n = 2 To line
                i = MyBase.Text.IndexOf(vbLf, i) + 1
            Next
            [Select](Math.Min(i + column - 1, TextLength), 0)
            SelectedText = text
        End Sub
        Public Sub MoveToBeginning()
            [Select](0, 0)
        End Sub
        Public Sub MoveRight()
            [Select](Math.Min(SelectionStart + 1, TextLength), 0)
        End Sub
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If KeyBinder.Removed.Contains(keyData) Then Return False
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Syncfusion.OCRProcessor
    Public Enum TesseractVersion
        Version3_02
        Version3_05
        Version4_0
    End Enum
    Public Class OCRSettings
        Public Property Language As String = "eng"
        Public Property TesseractVersion As TesseractVersion = TesseractVersion.Version4_0
    End Class
    Public Class OCRLayoutPage
        Public Property Text As String
    End Class
    Public Class OCRLayoutResult
        Public ReadOnly Property Pages As New List(Of OCRLayoutPage)
    End Class

    ''' <summary>No OCR engine is to be had: this reads the text layer that the PDF pages already carry.</summary>
    Public Class OCRProcessor
        Implements IDisposable
        Public ReadOnly Property Settings As New OCRSettings
        ''' <summary>
        ''' The tesseractBinariesPath argument is ignored in this stub; no engine is loaded.
        ''' </summary>
        Public Sub New(tesseractBinariesPath As String)
        End Sub
        ''' <summary>
        ''' The tessDataPath argument and Settings (language and Tesseract version) are ignored, and
        ''' the document is left unchanged. Pages with no text layer give empty text. Syncfusion's
        ''' processor instead runs Tesseract over the page images and adds the recognised text to
        ''' the document.
        ''' </summary>
        Public Function PerformOCR(doc As PdfLoadedDocument, tessDataPath As String, ByRef layoutResult As OCRLayoutResult) As String
            layoutResult = New OCRLayoutResult
            Using pig = UglyToad.PdfPig.PdfDocument.Open(PdfLoadedDocument.BytesOf(doc))
                For Each p In pig.GetPages
                    layoutResult.Pages.Add(New OCRLayoutPage With {.Text = p.Text})
                Next
            End Using
            Return String.Concat(layoutResult.Pages.Select(Function(p) p.Text))
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

' Stand-in for SpiceLogic's WinForms HTML editor control (SpiceLogic.WinHTMLEditor.WinForm.WinFormHtmlEditor).
' There is no HTML rendering engine here: the editor shows the HTML of the document's body as text in a
' TextBox and edits it there; the document around the body (head, styles) is kept as it was given.
Imports System.Text.RegularExpressions
Imports SpiceLogic.HtmlEditorControl.Domain.BOs
Imports SpiceLogic.HtmlEditorControl.Domain.BOs.EditorEventArgs

Namespace SpiceLogic.WinHTMLEditor.WinForm
    Public Class FontNameComboBox
        Inherits ToolStripComboBox
        Public Property AddSystemFonts As Boolean
    End Class

    ''' <summary>
    ''' Unlike a real HTML editor, this control renders nothing: the body's HTML is shown and edited
    ''' as plain text in a TextBox.
    ''' </summary>
    Public Class WinFormHtmlEditor
        Inherits UserControl

        Private ReadOnly m_text As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .AcceptsTab = True}
        Private m_doc As String = "<html><head></head><body></body></html>"

        Public Event HtmlChanged As EventHandler
        Public Event Focusing As EventHandler
        Public Event LosingFocus As EventHandler
        Public Event Pasting(sender As Object, e As PastingHtmlEventArgs)
        Public Shadows Event KeyDown(sender As Object, e As EditorKeyEventArgs)

        Public ReadOnly Property Toolbar1 As New ToolStrip
        Public ReadOnly Property Toolbar2 As New ToolStrip
        Public ReadOnly Property ToolbarFooter As New ToolStrip
        Public ReadOnly BtnAlignCenter, BtnAlignLeft, BtnAlignRight, BtnBodyStyle, BtnBold, BtnCopy, BtnCut, BtnFontColor,
            BtnFormatRedo, BtnFormatReset, BtnFormatUndo, BtnHighlightColor, BtnHorizontalRule, BtnHyperlink, BtnImage, BtnIndent,
            BtnInsertYouTubeVideo, BtnItalic, BtnNew, BtnOpen, BtnOrderedList, BtnOutdent, BtnPaste, BtnPasteFromMSWord, BtnPrint,
            BtnSave, BtnSearch, BtnSpellCheck, BtnStrikeThrough, BtnSubscript, BtnSuperScript, BtnSymbol, BtnTable, BtnUnOrderedList,
            BtnUnderline As New ToolStripButton
        Public ReadOnly Property CmbFontName As New FontNameComboBox
        Public ReadOnly CmbFontSize, CmbTitleInsert As New ToolStripComboBox
        Public ReadOnly TlstrpSeparator1, TlstrpSeparator2, TlstrpSeparator3, TlstrpSeparator4, TlstrpSeparator5,
            TlstrpSeparator6, TlstrpSeparator7, TlstrpSeparator8, TlstrpSeparator9 As New ToolStripSeparator

        Public Property BodyStyle As String
        Public Property DefaultFontFamily As String
        Public Property DefaultFontSizeInPt As String
        Public Property EditorContextMenuStrip As ContextMenuStrip
        Public Property ToolbarContextMenuStrip As ContextMenuStrip
        Public Property HeaderStyleContent As String
        Public Property HeaderStyleContentElementID As String
        Public Shadows Property HorizontalScroll As Object
        Public Shadows Property VerticalScroll As Object
        Public Property z__ignore As Boolean
        Public Property BaseUrl As String
        Public Property Options As New UserOptions.UserOption
        Public Property SpellCheckOptions As New HtmlEditorControl.Domain.DesignTime.SpellCheckOptions
        Public ReadOnly Property Content As EditorContent
        Public ReadOnly Property Caret As EditorCaret
        Public ReadOnly Property StateQuery As EditorStateQuery
        Public ReadOnly Property ToolbarItemOverrider As ToolbarItemOverrider

        Private m_mode As EditorModes
        Public Property EditorMode As EditorModes
            Get
                Return m_mode
            End Get
            Set(value As EditorModes)
                m_mode = value
                m_text.ReadOnly = (value = EditorModes.ReadOnly)
            End Set
        End Property

        Public Sub New()
            Content = New EditorContent(Me)
            Caret = New EditorCaret(Me)
            StateQuery = New EditorStateQuery(Me)
            ToolbarItemOverrider = New ToolbarItemOverrider(Me)
            Controls.Add(m_text)
            Controls.Add(ToolbarFooter)
            Controls.Add(Toolbar2)
            Controls.Add(Toolbar1)
            ToolbarFooter.Dock = DockStyle.Bottom
            AddHandler m_text.TextChanged, Sub(s, e) RaiseEvent HtmlChanged(Me, EventArgs.Empty)
            AddHandler m_text.Enter, Sub(s, e) RaiseEvent Focusing(Me, EventArgs.Empty)
            AddHandler m_text.Leave, Sub(s, e) RaiseEvent LosingFocus(Me, EventArgs.Empty)
            AddHandler m_text.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, New EditorKeyEventArgs(e))
            ' Only bold, italic, underline, cut, copy, paste and undo get handlers here. The other
            ' buttons and combo boxes do nothing when clicked, and none are placed on Toolbar1,
            ' Toolbar2 or ToolbarFooter, which stay empty. In the SpiceLogic editor these toolbars
            ' show the items and run their commands.
            AddHandler BtnBold.Click, Sub(s, e) WrapSelection("b")
            AddHandler BtnItalic.Click, Sub(s, e) WrapSelection("i")
            AddHandler BtnUnderline.Click, Sub(s, e) WrapSelection("u")
            AddHandler BtnCut.Click, Sub(s, e) m_text.Cut()
            AddHandler BtnCopy.Click, Sub(s, e) m_text.Copy()
            AddHandler BtnPaste.Click, Sub(s, e)
                                           Dim a As New PastingHtmlEventArgs With {.Html = Clipboard.GetText()}
                                           RaiseEvent Pasting(Me, a)
                                           If Not a.Cancel Then m_text.SelectedText = a.Html
                                       End Sub
            AddHandler BtnFormatUndo.Click, Sub(s, e) m_text.Undo()
        End Sub

        Private Sub WrapSelection(tag As String)
            m_text.SelectedText = "<" & tag & ">" & m_text.SelectedText & "</" & tag & ">"
        End Sub

        ''' <summary>The whole HTML document; its body is what the editor shows.</summary>
        Public Property DocumentHtml As String
            Get
                Dim body = m_text.Text
                If Not Regex.IsMatch(m_doc, "<body[^>]*>", RegexOptions.IgnoreCase) Then Return m_doc & body
                Return Regex.Replace(m_doc, "(<body[^>]*>)[\s\S]*?(</body>|$)", Function(m) m.Groups(1).Value & body & "</body>", RegexOptions.IgnoreCase)
            End Get
            Set(value As String)
                m_doc = If(value, "")
                Dim m = Regex.Match(m_doc, "<body[^>]*>([\s\S]*?)(</body>|$)", RegexOptions.IgnoreCase)
                m_text.Text = If(m.Success, m.Groups(1).Value, "")
                If Not m.Success Then m_doc = "<html><head></head><body></body></html>" : m_text.Text = value
            End Set
        End Property

        Friend Property BodyHtml As String
            Get
                Return m_text.Text
            End Get
            Set(value As String)
                m_text.Text = value
            End Set
        End Property

        Friend ReadOnly Property TextBox As TextBox
            Get
                Return m_text
            End Get
        End Property

        ''' <summary>
        ''' Empty body: it does nothing here.
        ''' </summary>
        Public Sub RepairBehaviors()
        End Sub

        Public Sub ChangeReadOnlyMode(isReadOnly As Boolean)
            m_text.ReadOnly = isReadOnly
        End Sub

        Public Function GetTheWebBrowser() As EditorBrowser
            Return New EditorBrowser With {.Document = New EditorBrowser.EditorDocument With {.Body = m_text}}
        End Function
    End Class

    ''' <summary>What GetTheWebBrowser hands out: Document.Body is the editing box.</summary>
    Public Class EditorBrowser
        Public Class EditorDocument
            Public Property Body As Control
        End Class
        Public Property Document As EditorDocument
    End Class

    Public Class EditorCaret
        Private ReadOnly m_ed As WinFormHtmlEditor
        Friend Sub New(ed As WinFormHtmlEditor)
            m_ed = ed
        End Sub
        Public Sub SetCaretAtHome()
            m_ed.TextBox.Select(0, 0)
        End Sub
    End Class

    Public Class EditorStateQuery
        Private ReadOnly m_ed As WinFormHtmlEditor
        Friend Sub New(ed As WinFormHtmlEditor)
            m_ed = ed
        End Sub
        ''' <summary>
        ''' Returns DefaultFontSizeInPt whatever the caret position or the text around it, rather
        ''' than the size of the text at the caret.
        ''' </summary>
        Public Function GetActiveFontSize() As String
            Return m_ed.DefaultFontSizeInPt
        End Function
    End Class

    Public Class ToolbarItemOverrider
        Public ReadOnly Property ToolbarItems As ToolbarItemSet
        Friend Sub New(ed As WinFormHtmlEditor)
            ToolbarItems = New ToolbarItemSet(ed)
        End Sub
    End Class

    Public Class ToolbarItemSet
        Public ReadOnly Undo, Redo, FontColor, Bold, Italic, Underline, AlignLeft, AlignCenter, AlignRight, Outdent, Indent,
            UnOrderedList, OrderedList, Cut, Copy, Paste, PasteFromMSWord, Hyperlink, Image, HorizontalRule As ToolStripItem
        Public ReadOnly FontName, FontSize As ToolStripComboBox
        Public ReadOnly Property Separators As New SeparatorSet
        Public Class SeparatorSet
            Public ReadOnly Separator1, Separator2, Separator3, Separator4 As New ToolStripSeparator
        End Class
        Friend Sub New(e As WinFormHtmlEditor)
            Undo = e.BtnFormatUndo : Redo = e.BtnFormatRedo : FontColor = e.BtnFontColor : Bold = e.BtnBold : Italic = e.BtnItalic
            Underline = e.BtnUnderline : AlignLeft = e.BtnAlignLeft : AlignCenter = e.BtnAlignCenter : AlignRight = e.BtnAlignRight
            Outdent = e.BtnOutdent : Indent = e.BtnIndent : UnOrderedList = e.BtnUnOrderedList : OrderedList = e.BtnOrderedList
            Cut = e.BtnCut : Copy = e.BtnCopy : Paste = e.BtnPaste : PasteFromMSWord = e.BtnPasteFromMSWord
            Hyperlink = e.BtnHyperlink : Image = e.BtnImage : HorizontalRule = e.BtnHorizontalRule
            FontName = e.CmbFontName : FontSize = e.CmbFontSize
        End Sub
    End Class

    Public Class EditorContent
        Private ReadOnly m_ed As WinFormHtmlEditor
        Friend Sub New(ed As WinFormHtmlEditor)
            m_ed = ed
        End Sub
        Public Function GetDocumentHtml() As String
            Return m_ed.DocumentHtml
        End Function
        Public Sub SetDocumentHtml(html As String)
            m_ed.DocumentHtml = html
        End Sub
        Public Function GetBodyHtml(selectedOnly As Boolean) As String
            Return If(selectedOnly, m_ed.TextBox.SelectedText, m_ed.BodyHtml)
        End Function
        Public Sub SetBodyHtml(html As String)
            m_ed.BodyHtml = html
        End Sub
        Public Function GetBodyText() As String
            Return System.Net.WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(m_ed.BodyHtml, "<br\s*/?>|</p>", vbCrLf, RegexOptions.IgnoreCase), "<[^>]*>", ""))
        End Function
        Public Sub SetBodyText(text As String)
            m_ed.BodyHtml = System.Net.WebUtility.HtmlEncode(If(text, "")).Replace(vbCrLf, "<br/>")
        End Sub
        ''' <summary>
        ''' selectInserted is ignored. The HTML replaces the current selection as text, and the
        ''' caret is left after it.
        ''' </summary>
        Public Sub InsertHtml(html As String, selectInserted As Boolean)
            m_ed.TextBox.SelectedText = html
        End Sub

        Private Shared ReadOnly LocalImg As New Regex("(?<a>\bsrc\s*=\s*[""'])(?<u>(?:file:///?)?[A-Za-z]:[^""']+|/[^""']+)", RegexOptions.IgnoreCase)
        Private Shared Function LocalPath(u As String) As String
            Return If(u.StartsWith("file:", StringComparison.OrdinalIgnoreCase), New Uri(u).LocalPath, u)
        End Function

        ''' <summary>Local image files in the body become data: URIs.</summary>
        Public Sub EmbedLocalImagesAsBase64()
            m_ed.BodyHtml = LocalImg.Replace(m_ed.BodyHtml, Function(m)
                Dim p = LocalPath(m.Groups("u").Value)
                If Not IO.File.Exists(p) Then Return m.Value
                Return m.Groups("a").Value & "data:" & System.Web.MimeMapping.GetMimeMapping(p) & ";base64," & Convert.ToBase64String(IO.File.ReadAllBytes(p))
            End Function)
        End Sub

        ''' <summary>An HTML mail of the document; local image files go in as linked resources (cid:).</summary>
        Public Function GetEmailMessageWithLocalImagesEmbedded() As System.Net.Mail.MailMessage
            Dim res As New List(Of System.Net.Mail.LinkedResource)
            Dim html = LocalImg.Replace(m_ed.DocumentHtml, Function(m)
                Dim p = LocalPath(m.Groups("u").Value)
                If Not IO.File.Exists(p) Then Return m.Value
                Dim lr As New System.Net.Mail.LinkedResource(p, System.Web.MimeMapping.GetMimeMapping(p)) With {.ContentId = Guid.NewGuid().ToString("N")}
                res.Add(lr)
                Return m.Groups("a").Value & "cid:" & lr.ContentId
            End Function)
            Dim mail As New System.Net.Mail.MailMessage With {.IsBodyHtml = True, .Body = html}
            Dim av = System.Net.Mail.AlternateView.CreateAlternateViewFromString(html, Nothing, "text/html")
            res.ForEach(Sub(r) av.LinkedResources.Add(r))
            mail.AlternateViews.Add(av)
            Return mail
        End Function
    End Class
End Namespace

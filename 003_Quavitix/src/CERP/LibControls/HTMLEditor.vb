' Wraps a WinForms HTML editor (HTMLEditor1, reached through Editor) in a user control with its
' own toolbar, and exposes the editor's content, spell-check and display settings as plain
' properties. Initialize runs once from OnLoad: it loads the starting document, fills ToolStrip
' with the editor's own toolbar items and sets the editor's options. The Update methods then push
' the three backing flags onto the toolbar, footer and editor. Focus events from the inner editor
' show or hide the toolbar when ShowToolBarOnlyWhenFocused is set, and are passed on as this
' control's own focus events. Key handling adds bold and italic shortcuts and raises FocusNext or
' FocusPrevious so the host can move focus.
Imports Quavitix.CERP.LibSystem
Imports SpiceLogic.HtmlEditorControl.Domain.BOs
Imports SpiceLogic.HtmlEditorControl.Domain.BOs.EditorEventArgs
Imports SpiceLogic.WinHTMLEditor.WinForm

Namespace CERP.LibControls

    Public Class HTMLEditor
        Inherits UserControl

#Region "Events"
        ''' <summary>
        ''' Re-raised from Editor_HtmlChanged with the inner editor as sender, so handlers should
        ''' not expect sender to be this control.
        ''' </summary>
        Public Event HTMLChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

        ''' <summary>
        ''' When True, Initialize hides the toolbar and the editor's Focusing and LosingFocus
        ''' handlers show and hide it again. Set it before the control loads, because Initialize
        ''' reads it only once.
        ''' </summary>
        Public Property ShowToolBarOnlyWhenFocused As Boolean = False
        ''' <summary>
        ''' Backing flags for the properties below. Each setter stores the flag and then calls its
        ''' Update method, and Initialize calls all three Update methods again, so values set before
        ''' load still take effect.
        ''' </summary>
        Protected m_showtoolbar As Boolean = True
        Protected m_showfooterbar As Boolean = False
        Protected m_isreadOnly As Boolean = False

        ''' <summary>
        ''' Guards Initialize so that a call from the host plus the call from OnLoad does not add
        ''' every toolbar item twice.
        ''' </summary>
        Protected m_isinitialized As Boolean = False

#Region "Properties"
        Public Property ShowToolbar() As Boolean
            Get
                Return m_showtoolbar
            End Get
            Set(ByVal value As Boolean)
                m_showtoolbar = value
                UpdateToolBar()
            End Set
        End Property

        Public Property ShowFooterBar() As Boolean
            Get
                Return m_showfooterbar
            End Get
            Set(ByVal value As Boolean)
                m_showfooterbar = value
                UpdateFooterBar()
            End Set
        End Property

        Public Property IsReadOnly() As Boolean
            Get
                Return m_isreadOnly
            End Get
            Set(ByVal value As Boolean)
                m_isreadOnly = value
                UpdateReadOnly()
            End Set
        End Property

        Public ReadOnly Property DocumentHTML() As String
            Get
                Return Editor.Content.GetDocumentHtml()
            End Get
        End Property

        Public Property BodyHTML() As String
            Get
                ' The second argument to Conv.ToString is an empty Calibri 11pt paragraph, the
                ' same font and size that SetDocument uses by default.
                Return Conv.ToString(Editor.Content.GetBodyHtml(False), "<p style='font-family:Calibri;font-size:11pt'></p>")
            End Get
            Set(ByVal value As String)
                Editor.Content.SetBodyHtml(value)
            End Set
        End Property

        Public Property BodyText() As String
            Get
                Return Conv.ToString(Editor.Content.GetBodyText(), "")
            End Get
            Set(ByVal value As String)
                Editor.Content.SetBodyText(value)
            End Set
        End Property
        Public Property EditorMode() As EditorModes
            Get
                Return Editor.EditorMode
            End Get
            Set(ByVal value As EditorModes)
                Editor.EditorMode = value
            End Set
        End Property
        Public Property EnableInlineSpellCheck() As Boolean
            Get
                Return Editor.SpellCheckOptions.FireInlineSpellCheckingOnKeyStroke
            End Get
            Set(ByVal value As Boolean)
                Editor.SpellCheckOptions.FireInlineSpellCheckingOnKeyStroke = value
            End Set
        End Property
        Public Property SpellCheckAffixFile() As String
            Get
                Return Editor.SpellCheckOptions.DictionaryFile.AffixFilePath
            End Get
            Set(ByVal value As String)
                Editor.SpellCheckOptions.DictionaryFile.AffixFilePath = value
            End Set
        End Property
        Public Property SpellCheckDictFile() As String
            Get
                Return Editor.SpellCheckOptions.DictionaryFile.DictionaryFilePath
            End Get
            Set(ByVal value As String)
                Editor.SpellCheckOptions.DictionaryFile.DictionaryFilePath = value
            End Set
        End Property
        Public Property BaseUrl() As String
            Get
                Return Editor.BaseUrl
            End Get
            Set(ByVal value As String)
                Editor.BaseUrl = value
            End Set
        End Property
#End Region

#Region "Methods"
        ''' <summary>
        ''' An empty font name or size falls back to Calibri and 11pt. After the HTML is loaded, the
        ''' caret moves to the start and the default size is replaced with the size found there. For
        ''' example, SetDocument(html) sets 11pt first, but if the document's first text is 10pt,
        ''' new typing will then use 10pt.
        ''' </summary>
        Public Sub SetDocument(ByVal dochtml As String, Optional ByVal defaultfontname As String = "", Optional ByVal defaultfontsize As String = "")
            If defaultfontname.Length = 0 Then
                Editor.DefaultFontFamily = "Calibri"
            Else
                Editor.DefaultFontFamily = defaultfontname
            End If
            If defaultfontsize.Length = 0 Then
                Editor.DefaultFontSizeInPt = "11pt"
            Else
                Editor.DefaultFontSizeInPt = defaultfontsize
            End If
            Editor.Content.SetDocumentHtml(dochtml)
            ' The caret has to be at home before GetActiveFontSize is read, so the size comes from
            ' the start of the new document and not from wherever the caret was.
            Editor.Caret.SetCaretAtHome()
            Editor.DefaultFontSizeInPt = Editor.StateQuery.GetActiveFontSize()
        End Sub
        Public Sub Initialize()
            ' Runs only once. The items added below would otherwise be added to ToolStrip a second
            ' time.
            If Not m_isinitialized Then
                Editor.DocumentHtml = My.Resources.HTMLEditor4Mail_Resources.HTMLDocument4Mail_Mso1

                ToolStrip.TabStop = False

                ' Undo, Redo, Separator1, FontName and FontSize become items 0 to 4. The
                ' index-based casts further down rely on this order, so inserting or moving an
                ' item before FontSize will break them.
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Undo)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Redo)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Separators.Separator1)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.FontName)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.FontSize)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.FontColor)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Bold)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Italic)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Underline)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Separators.Separator2)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.AlignLeft)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.AlignCenter)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.AlignRight)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Outdent)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Indent)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.UnOrderedList)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.OrderedList)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Separators.Separator3)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Cut)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Copy)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Paste)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.PasteFromMSWord)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Separators.Separator4)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Hyperlink)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.Image)
                ToolStrip.Items.Add(Editor.ToolbarItemOverrider.ToolbarItems.HorizontalRule)

                ToolStrip.Items(0).Margin = New System.Windows.Forms.Padding(3, ToolStrip.Items(0).Margin.Top, ToolStrip.Items(0).Margin.Right, ToolStrip.Items(0).Margin.Bottom)
                ' Item 3 is the FontName combo box. It gets a 300-pixel drop-down and a right
                ' margin of 3, and item 4, the FontSize combo, gets the same left, top and bottom
                ' margins with a right margin of 3.
                CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).ComboBox.DropDownWidth = 300
                CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin = New System.Windows.Forms.Padding(CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin.Left, CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin.Top, 3, CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin.Bottom)
                CType(ToolStrip.Items(4), System.Windows.Forms.ToolStripComboBox).Margin = New System.Windows.Forms.Padding(CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin.Left, CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin.Top, 3, CType(ToolStrip.Items(3), System.Windows.Forms.ToolStripComboBox).Margin.Bottom)

                ' Starts with the toolbar hidden. HTMLEditor1_GotFocus shows it once the editor
                ' takes focus.
                If ShowToolBarOnlyWhenFocused Then
                    ShowToolbar = False

                End If

                Editor.RepairBehaviors()
                Editor.Options.ContinueSameStyleAfterEnterKey = True
                Editor.Options.KeepTextSelectedAfterFontChange = True
                ' Because Tab inserts spaces inside the editor, Editor_KeyDown offers Ctrl+Tab as
                ' the way to leave the control.
                Editor.Options.InsertSpaceOnTabKey = True
                Editor.Options.TabWidth = 5
                Editor.Options.MSIEPasteBehavior = False
                Editor.Options.ConvertFileUrlsToLocalPaths = True
                Editor.Options.ShowZeroBorderGuideline = False
                Editor.Options.SacrificeOptimizationForLongHtml = True
                ' Pairs with ConvertFileUrlsToLocalPaths above: relative paths in the content
                ' resolve against the user's temp directory.
                Editor.BaseUrl = My.Computer.FileSystem.SpecialDirectories.Temp
                Editor.Options.PasteImageFromClipboardBehavior = UserOptions.UserOption.ImageStorage.EmbedAsBase64Data

                ' Applies flags that may have been set before the control existed. This must run
                ' after the toolbar is built and the options are set.
                UpdateToolBar()
                UpdateFooterBar()
                UpdateReadOnly()

                m_isinitialized = True
            End If

        End Sub

        ''' <summary>
        ''' Initialization waits for OnLoad so that ShowToolBarOnlyWhenFocused and the other flags
        ''' set by the host after construction are already in place.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)

            Initialize()
        End Sub

        Protected Sub UpdateToolBar()
            If m_showtoolbar Then
                ToolStrip.Visible = True
                ' CerpLine3D1 is shown and hidden together with ToolStrip.
                CerpLine3D1.Visible = True
            Else
                ToolStrip.Visible = False
                CerpLine3D1.Visible = False

            End If

        End Sub

        Protected Sub UpdateFooterBar()
            If m_showfooterbar Then
                Editor.ToolbarFooter.Visible = True
            Else
                Editor.ToolbarFooter.Visible = False
            End If
        End Sub

        ''' <summary>
        ''' Both branches pass the flag straight to ChangeReadOnlyMode.
        ''' </summary>
        Protected Sub UpdateReadOnly()
            If m_isreadOnly Then
                Editor.ChangeReadOnlyMode(True)
            Else
                Editor.ChangeReadOnlyMode(False)
            End If
        End Sub

        Public Function GetMailMessage() As System.Net.Mail.MailMessage
            ' The editor library builds the MailMessage with local images embedded.
            Return Editor.Content.GetEmailMessageWithLocalImagesEmbedded()
        End Function

        Public Sub EmbedLocalImages()
            Editor.Content.EmbedLocalImagesAsBase64()
        End Sub

        Public ReadOnly Property Editor() As WinFormHtmlEditor
            Get
                Return Me.HTMLEditor1
            End Get

        End Property

#End Region

        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As EditorKeyEventArgs) Handles HTMLEditor1.KeyDown
            ' Ctrl+Shift+F and Ctrl+Shift+K trigger the editor's own Bold and Italic buttons, so
            ' they behave exactly like clicking those buttons.
            If e.KeyCode = Keys.F AndAlso e.CtrlKey AndAlso e.ShiftKey Then
                Editor.BtnBold.PerformClick()
            End If
            If e.KeyCode = Keys.K AndAlso e.CtrlKey AndAlso e.ShiftKey Then
                Editor.BtnItalic.PerformClick()
            End If
            ' Ctrl+Tab raises FocusNext and Ctrl+Shift+Tab raises FocusPrevious. Plain Tab stays
            ' inside the editor and inserts spaces.
            If e.KeyCode = Keys.Tab AndAlso e.CtrlKey Then
                If e.ShiftKey Then
                    RaiseEvent FocusPrevious(Me, New System.EventArgs())
                Else
                    RaiseEvent FocusNext(Me, New System.EventArgs())
                End If
            End If
        End Sub

        Public Property BorderWidth() As Integer
            Get
                Return Container.InnerBorderWidth
            End Get
            Set(ByVal value As Integer)
                Container.InnerBorderWidth = value
            End Set
        End Property

        Public Sub Paste()
            Editor.BtnPaste.PerformClick()
        End Sub
        Public Sub Activate()
            Editor.Focus()
            ' Focusing the control alone is not enough to place the caret. The body element of the
            ' hosted browser document also has to receive focus before typing goes into the
            ' content.
            Editor.GetTheWebBrowser().Document.Body.Focus()
        End Sub
        Public Sub InsertHTML(ByVal html As String)
            HTMLEditor1.Content.InsertHtml(html, False)
        End Sub
        ''' <summary>
        ''' Draws a light gray border around each combo box on the toolbar. Example: a combo at
        ''' (50,3) with size 120x21 gets its height raised to 22, giving a rectangle of
        ''' (49,2,121,23) that sits one pixel outside the box on every side. Heights of 24 or more
        ''' are not raised.
        ''' </summary>
        Private Sub ToolStrip_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip.Paint
            For Each itm As System.Windows.Forms.ToolStripItem In ToolStrip.Items
                If TypeOf itm Is System.Windows.Forms.ToolStripComboBox Then
                    Dim li As System.Drawing.Point = CType(itm, System.Windows.Forms.ToolStripComboBox).ComboBox.Location
                    Dim ta As System.Drawing.Size = CType(itm, System.Windows.Forms.ToolStripComboBox).ComboBox.Size

                    Using MyPen As New System.Drawing.Pen(Color.LightGray)

                        If ta.Height < 24 Then
                            ta.Height = ta.Height + 1
                        End If
                        Dim rect As New System.Drawing.Rectangle(li.X - 1, li.Y - 1, ta.Width + 1, ta.Height + 1)
                        e.Graphics.DrawRectangle(MyPen, rect)
                    End Using
                End If
            Next
        End Sub

        Private Sub Editor_HtmlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HTMLEditor1.HtmlChanged
            RaiseEvent HTMLChanged(sender, e)
        End Sub
        ''' <summary>
        ''' Turns the toolbar on when ShowToolBarOnlyWhenFocused is set. It then calls OnGotFocus so
        ''' that listeners on this control's GotFocus event hear about focus going to the inner
        ''' editor.
        ''' </summary>
        Private Sub HTMLEditor1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HTMLEditor1.Focusing
            If ShowToolBarOnlyWhenFocused Then
                ShowToolbar = True
            End If
            OnGotFocus(New EventArgs())
        End Sub

        ''' <summary>
        ''' The reverse of HTMLEditor1_GotFocus: it hides the toolbar and raises this control's
        ''' LostFocus.
        ''' </summary>
        Private Sub HTMLEditor1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HTMLEditor1.LosingFocus
            If ShowToolBarOnlyWhenFocused Then
                ShowToolbar = False
            End If
            OnLostFocus(New EventArgs())
        End Sub

        Private Sub ToolStrip_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip.GotFocus

        End Sub

        Private Sub HTMLEditor1_Pasting(ByVal sender As Object, ByVal e As EditorEventArgs.PastingHtmlEventArgs) Handles HTMLEditor1.Pasting

        End Sub

        ''' <summary>
        ''' Raised only from Editor_KeyDown, on Ctrl+Tab for FocusNext and Ctrl+Shift+Tab for
        ''' FocusPrevious. The host decides where focus goes.
        ''' </summary>
        Public Event FocusNext(ByVal sender As Object, ByVal e As EventArgs)

        Public Event FocusPrevious(ByVal sender As Object, ByVal e As EventArgs)
    End Class
End Namespace

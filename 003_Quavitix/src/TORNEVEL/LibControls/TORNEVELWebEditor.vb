' Turns a WebBrowser control into a rich-text HTML editor by putting its document into design mode
' and wiring a Janus command manager to toolbar buttons for clipboard, font style, paragraph
' alignment, source view and reload. The constructor calls Initialize, which loads a blank page,
' keeps its DOM in m_doc and adds a default stylesheet; LoadURI swaps in another page, and
' DocumentCompleted takes the new DOM. A timer polls the document to sync button states and to set
' the dirty flag by comparing the body HTML with the baseline in m_innerhtml. Commands the editor
' does not handle itself are passed to the host through CommandClicked with the lower-cased key.
Imports mshtml
Imports Janus.Windows.UI.CommandBars

Namespace TORNEVEL.LibControls
Public Class TORNEVELWebEditor
	''' <summary>
	''' AllowCommand maps each value to a toolbar command key; Reload and Navigation instead control
	''' the address field with its reload button and the whole navigation bar.
	''' </summary>
	Enum CommandButtons
		Cut = 1
		Copy = 2
		Paste = 3
		FontBold = 4
		FontItalic = 5
		FontUnderlined = 6
		ViewSource = 7
		Reload = 8
		Navigation = 9
		Close = 10
		SaveClose = 11
	End Enum

	''' <summary>
	''' Replaced on every DocumentCompleted, so a reference to an earlier document held elsewhere no
	''' longer matches what the browser shows.
	''' </summary>
	Private m_doc As mshtml.IHTMLDocument2
	''' <summary>
	''' Clean baseline for dirty detection and the reload prompt; only Initialize (empty) and
	''' setting IsInitializing to False (current body) change it.
	''' </summary>
	Private m_innerhtml As String
	''' <summary>
	''' Created by Initialize or the Text setter; LoadURI and DocumentCompleted do not replace it.
	''' </summary>
	Private m_css As IHTMLStyleSheet
	Private m_IsDirty As Boolean
	''' <summary>
	''' While True the timer leaves IsDirty as it is, so content loaded by code is not counted as an
	''' edit.
	''' </summary>
	Private m_isinitializing As Boolean
	''' <summary>
	''' The key is always lower case because the click handler applies ToLower before raising.
	''' </summary>
	Public Event CommandClicked(ByVal key As String)

	''' <summary>
	''' Reads and writes the whole rule text of the stylesheet added last by Initialize or Text; the
	''' setter does nothing while no sheet exists.
	''' </summary>
	Public Property CSS() As String
		Get
			Return m_css.cssText
		End Get
		Set(ByVal value As String)
			If m_css IsNot Nothing Then
				m_css.cssText = value
			End If
		End Set
	End Property

	Public ReadOnly Property IsDirty() As Boolean
		Get
			Return m_IsDirty
		End Get
	End Property

	''' <summary>
	''' Setting False takes the current body as the new baseline, so a caller sets True, loads
	''' content, then sets False; any later difference makes the next tick report IsDirty True.
	''' m_doc must already have a body.
	''' </summary>
	Public Property IsInitializing() As Boolean
		Get
			Return m_isinitializing
		End Get
		Set(ByVal value As Boolean)
			m_isinitializing = value
			If Value = False Then
				m_innerhtml = m_doc.body.innerHTML
			End If
		End Set
	End Property

	''' <summary>
	''' The command-bar style is the stored value; the panel manager gets the matching dock style,
	''' with VS2010 using the VS2005 panel style and unlisted styles falling back to Standard.
	''' </summary>
	Public Property VisualStyle() As Janus.Windows.UI.VisualStyle
		Get
			Return CommandManager.VisualStyle
		End Get
		Set(ByVal value As Janus.Windows.UI.VisualStyle)
			CommandManager.VisualStyle() = value
			Select Case value
				Case Janus.Windows.UI.VisualStyle.Standard
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Standard
				Case Janus.Windows.UI.VisualStyle.Office2003
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
				Case Janus.Windows.UI.VisualStyle.Office2007
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
				Case Janus.Windows.UI.VisualStyle.VS2005
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.VS2005
				Case Janus.Windows.UI.VisualStyle.VS2010
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.VS2005
				Case Janus.Windows.UI.VisualStyle.Office2010
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
				Case Else
					PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Standard
			End Select
		End Set
	End Property

	''' <summary>
	''' Each set appends another stylesheet at index 0 with the default rules and points m_css at
	''' it, while earlier sheets stay in the document. m_innerhtml is untouched, so new content
	''' counts as an edit unless IsInitializing is cleared afterwards.
	''' </summary>
	Public Property Text() As String
		Get
			Return m_doc.body.innerHTML
		End Get
		Set(ByVal value As String)
			m_doc.body.innerHTML = value
			m_css = m_doc.createStyleSheet("", 0)
			m_css.cssText = "body {font-family:tahoma;font-size:12px}p    {margin:0;margin-bottom:3px}"
		End Set
	End Property

	Public ReadOnly Property IsBusy() As Boolean
		Get
			Return Browser.IsBusy
		End Get
	End Property

	Public Property PanelPadding() As Integer
		Get
			Return PanelManager.PanelPadding.All
		End Get
		Set(ByVal Value As Integer)
			PanelManager.PanelPadding.All = Value
		End Set
	End Property

	Public Property FullFormatBar() As Boolean
		Get
			Return CommandManager.CommandBars("CommandBarFormat").FullRow
		End Get
		Set(ByVal Value As Boolean)
			CommandManager.CommandBars("CommandBarFormat").FullRow = Value
		End Set
	End Property

	Public Property FullNavigationBar() As Boolean
		Get
			Return CommandManager.CommandBars("CommandBarNavigation").FullRow
		End Get
		Set(ByVal Value As Boolean)
			CommandManager.CommandBars("CommandBarNavigation").FullRow = Value
		End Set
	End Property

	''' <summary>
	''' The address lives in the text of the "seluri" command's control; LoadURI writes it and the
	''' reload command reads it back.
	''' </summary>
	Public Property DocumentUri() As String
		Get
			Return CommandManager.Commands("seluri").Control.Text
		End Get
		Set(ByVal Value As String)
			CommandManager.Commands("seluri").Control.Text = Value
		End Set
	End Property

	''' <summary>
	''' Shows or hides the button for the given value, e.g. AllowCommand(FontBold, False) hides
	''' "editfontbold". Reload and Navigation act directly and return early, and any other value
	''' does nothing.
	''' </summary>
	Public Sub AllowCommand(ByVal cb As CommandButtons, ByVal value As Boolean)
		Dim key As String = ""
		Select Case cb
			Case CommandButtons.Cut
				key = "editcut"
			Case CommandButtons.Copy
				key = "editcopy"
			Case CommandButtons.Paste
				key = "editpaste"
			Case CommandButtons.FontBold
				key = "editfontbold"
			Case CommandButtons.FontItalic
				key = "editfontitalic"
			Case CommandButtons.FontUnderlined
				key = "editfontunderlined"
			Case CommandButtons.ViewSource
				key = "viewsource"
			Case CommandButtons.Close
				key = "fileclose"
			Case CommandButtons.SaveClose
				key = "filesaveclose"
			Case CommandButtons.Reload
				' Enabling shows the reload button and enables the address control; disabling
				' hides the button and disables the address command.
				If value = True Then
					CommandManager.Commands("SelUri").Control.Enabled = True
					CommandManager.Commands("SelReload").Visible = Janus.Windows.UI.InheritableBoolean.True
				Else
					CommandManager.Commands("SelUri").Enabled = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("SelReload").Visible = Janus.Windows.UI.InheritableBoolean.False
				End If
				Exit Sub
			Case CommandButtons.Navigation
				If value = True Then
					CommandManager.CommandBars("CommandBarNavigation").Visible = True
				Else
					CommandManager.CommandBars("CommandBarNavigation").Visible = False
				End If
				Exit Sub
			Case Else
				Exit Sub
		End Select
		If value = True Then
			CommandManager.Commands(key).Visible = Janus.Windows.UI.InheritableBoolean.True
		Else
			CommandManager.Commands(key).Visible = Janus.Windows.UI.InheritableBoolean.False
		End If
	End Sub

	''' <summary>
	''' Must run before anything touches m_doc, which is why New calls it; the timer is enabled last
	''' because its tick handler dereferences m_doc.
	''' </summary>
	Public Sub Initialize()
		Browser.Navigate("about:blank") 'required to create dom document for a browser
		m_doc = Browser.Document.DomDocument
		m_doc.designMode = "On"
		m_doc.write("&nbsp;")
		' The body is emptied after the write and the baseline is set to match, so the editor
		' starts blank and IsDirty stays False until the first edit.
		m_doc.body.innerHTML = ""
		m_innerhtml = ""
		m_css = m_doc.createStyleSheet("", 0)
		m_css.cssText = "body {font-family:tahoma;font-size:12px}p    {margin:0;margin-bottom:3px}"
		TimerUpdateUI.Enabled = True
	End Sub

	Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As CommandEventArgs) Handles CommandManager.CommandClick
		Dim pt As tagPOINT
		' Keys are lower-cased first, so the cases below match regardless of how the commands were
		' keyed.
		Select Case e.Command.Key.ToLower
			Case "editfontbold"
				m_doc.execCommand("bold", False, Nothing)
			Case "editfontitalic"
				m_doc.execCommand("italic", False, Nothing)
			Case "editfontunderlined"
				m_doc.execCommand("underline", False, Nothing)
			Case "editpaste"
				' Clipboard actions use plain text only, so formatting is not carried through cut,
				' copy or paste. A selected image or other control gives a control range, not a text
				' range, so nothing is pasted then.
				Dim rng As IHTMLTxtRange = TryCast(m_doc.selection.createRange, IHTMLTxtRange)
				If rng IsNot Nothing Then rng.text = Clipboard.GetText
			Case "editcut"
				' Cut puts only the plain text of the selection on the clipboard and then empties
				' the range.
				Dim rng As IHTMLTxtRange = m_doc.selection.createRange
				Clipboard.SetText(rng.text)
				rng.text = ""
			Case "editcopy"
				Dim rng As IHTMLTxtRange = m_doc.selection.createRange
				Clipboard.SetText(rng.text)
			Case "editpleft"
				m_doc.execCommand("JustifyLeft", False, Nothing)
			Case "editpright"
				m_doc.execCommand("JustifyRight", False, Nothing)
			Case "editpjustify"
				' Justify is not sent through execCommand: the element at the caret position is
				' found and, only if it is a P, gets align="justify"; anywhere else nothing
				' changes. Without a caret pt stays (0,0), so the element at the top-left corner
				' is tested.
				Dim caret As IHTMLCaret = Nothing
				Dim displayService As IDisplayServices = m_doc
				displayService.GetCaret(caret)
				If caret IsNot Nothing Then
					caret.GetLocation(pt, 1)
				End If
				If m_doc.elementFromPoint(pt.x, pt.y) IsNot Nothing AndAlso m_doc.elementFromPoint(pt.x, pt.y).tagName = "P" Then
					m_doc.elementFromPoint(pt.x, pt.y).setAttribute("align", "justify", 1)
				End If
			Case "editpcenter"
				m_doc.execCommand("JustifyCenter", False, Nothing)
			Case "viewsource"
				' Shows the current body HTML in a modal dialog owned by this editor.
				Dim frm As New CERP.LibControls.WinWebEditorPreviewHTML
				frm.HTMLText = m_doc.body.innerHTML
				frm.ShowDialog(Me)
			Case "filesaveclose", "fileclose"
				' Close and save-close are not acted on here; the host decides what to do through
				' CommandClicked.
				RaiseEvent CommandClicked(e.Command.Key.ToLower)
			Case "selreload"
				' Starting at Yes means an unchanged document reloads without asking; with changes
				' a Yes/No box with No as the default asks whether to discard them.
				Dim dr As DialogResult = Windows.Forms.DialogResult.Yes
				If m_doc.body.innerHTML <> m_innerhtml Then
					dr = MsgBox("Möchten Sie Ihre Änderungen verwerfen und das Dokument wirklich neu laden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Neu laden")
				End If
				If dr = Windows.Forms.DialogResult.Yes Then
					' The address is read from the address field, so a URI typed there by the user
					' is what gets loaded.
					LoadURI(CommandManager.Commands("seluri").Control.Text)
				End If
			Case Else
				' Any key without its own case, including commands added through AddCommand, goes
				' to the host.
				RaiseEvent CommandClicked(e.Command.Key.ToLower)
		End Select
	End Sub

	''' <summary>
	''' Replaces the selection, or inserts at the caret when nothing is selected, with the string as
	''' literal text; when the selection is a control range nothing is inserted.
	''' </summary>
	Public Sub InsertText(ByVal text As String)
		Dim rng As IHTMLTxtRange = TryCast(m_doc.selection.createRange, IHTMLTxtRange)
		If rng IsNot Nothing Then rng.text = text
	End Sub

	''' <summary>
	''' Same as InsertText, but the string is parsed and inserted as HTML markup.
	''' </summary>
	Public Sub InsertHTML(ByVal html As String)
		Dim rng As IHTMLTxtRange = TryCast(m_doc.selection.createRange, IHTMLTxtRange)
		If rng IsNot Nothing Then rng.pasteHTML(html)
	End Sub

	''' <summary>
	''' Polls the editor on each tick: caret paragraph alignment, font toggle states, paste enabled
	''' by clipboard text, cut/copy enabled by a non-empty selection, and the dirty flag.
	''' </summary>
	Private Sub TimerUpdateUI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerUpdateUI.Tick
		Dim pt As tagPOINT
		Dim caret As IHTMLCaret = Nothing
		Dim displayService As IDisplayServices = m_doc
		displayService.GetCaret(caret)
		If caret IsNot Nothing Then
			caret.GetLocation(pt, 1)
		End If
		' No element at the caret (scrolled out of view), a non-paragraph element or a paragraph
		' without align counts as left aligned; an unrecognised align value clears all four buttons.
		If m_doc.elementFromPoint(pt.x, pt.y) IsNot Nothing AndAlso m_doc.elementFromPoint(pt.x, pt.y).tagName = "P" AndAlso m_doc.elementFromPoint(pt.x, pt.y).getAttribute("align", 0) IsNot Nothing Then
			' The align value is matched case-sensitively, so "Center" falls into Case Else and
			' leaves all four alignment buttons unchecked.
			Dim s As String = m_doc.elementFromPoint(pt.x, pt.y).getAttribute("align", 0).ToString
			Select Case s
				Case "left"
					CommandManager.Commands("editpleft").Checked = Janus.Windows.UI.InheritableBoolean.True
					CommandManager.Commands("editpcenter").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpright").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpjustify").Checked = Janus.Windows.UI.InheritableBoolean.False
				Case "right"
					CommandManager.Commands("editpleft").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpcenter").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpright").Checked = Janus.Windows.UI.InheritableBoolean.True
					CommandManager.Commands("editpjustify").Checked = Janus.Windows.UI.InheritableBoolean.False
				Case "center"
					CommandManager.Commands("editpleft").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpcenter").Checked = Janus.Windows.UI.InheritableBoolean.True
					CommandManager.Commands("editpright").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpjustify").Checked = Janus.Windows.UI.InheritableBoolean.False
				Case "justify"
					CommandManager.Commands("editpleft").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpcenter").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpright").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpjustify").Checked = Janus.Windows.UI.InheritableBoolean.True
				Case Else
					CommandManager.Commands("editpleft").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpcenter").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpright").Checked = Janus.Windows.UI.InheritableBoolean.False
					CommandManager.Commands("editpjustify").Checked = Janus.Windows.UI.InheritableBoolean.False
			End Select
		Else
			CommandManager.Commands("editpleft").Checked = Janus.Windows.UI.InheritableBoolean.True
			CommandManager.Commands("editpcenter").Checked = Janus.Windows.UI.InheritableBoolean.False
			CommandManager.Commands("editpright").Checked = Janus.Windows.UI.InheritableBoolean.False
			CommandManager.Commands("editpjustify").Checked = Janus.Windows.UI.InheritableBoolean.False
		End If
		If m_doc.queryCommandState("Bold") = True Then
			CommandManager.Commands("editfontbold").Checked = Janus.Windows.UI.InheritableBoolean.True
		Else
			CommandManager.Commands("editfontbold").Checked = Janus.Windows.UI.InheritableBoolean.False
		End If
		If m_doc.queryCommandState("Italic") = True Then
			CommandManager.Commands("editfontitalic").Checked = Janus.Windows.UI.InheritableBoolean.True
		Else
			CommandManager.Commands("editfontitalic").Checked = Janus.Windows.UI.InheritableBoolean.False
		End If
		If m_doc.queryCommandState("underline") = True Then
			CommandManager.Commands("editfontunderlined").Checked = Janus.Windows.UI.InheritableBoolean.True
		Else
			CommandManager.Commands("editfontunderlined").Checked = Janus.Windows.UI.InheritableBoolean.False
		End If
		If Clipboard.ContainsText = True Then
			CommandManager.Commands("editpaste").Enabled = Janus.Windows.UI.InheritableBoolean.True
		Else
			CommandManager.Commands("editpaste").Enabled = Janus.Windows.UI.InheritableBoolean.False
		End If
		' Any failure while reading a text range from the selection, such as when the selection is
		' a control range, disables both cut and copy.
		Try
			Dim rng As mshtml.IHTMLTxtRange = m_doc.selection.createRange
			If rng.text = "" Then
				CommandManager.Commands("editcopy").Enabled = Janus.Windows.UI.InheritableBoolean.False
				CommandManager.Commands("editcut").Enabled = Janus.Windows.UI.InheritableBoolean.False
			Else
				CommandManager.Commands("editcopy").Enabled = Janus.Windows.UI.InheritableBoolean.True
				CommandManager.Commands("editcut").Enabled = Janus.Windows.UI.InheritableBoolean.True
			End If
		Catch ex As Exception
			CommandManager.Commands("editcopy").Enabled = Janus.Windows.UI.InheritableBoolean.False
			CommandManager.Commands("editcut").Enabled = Janus.Windows.UI.InheritableBoolean.False
		End Try

		' Recomputed every tick, so undoing an edit exactly brings IsDirty back to False: typing
		' "a" then deleting it leaves the body equal to the baseline.
		If m_isinitializing = False Then
			If m_doc.body.innerHTML <> m_innerhtml Then
				m_IsDirty = True
			Else
				m_IsDirty = False
			End If
		End If
	End Sub

	''' <summary>
	''' Appends a button to the format bar; showText chooses caption plus image over image only. Its
	''' clicks reach the host through CommandClicked with the lower-cased key.
	''' </summary>
	Public Sub AddCommand(ByVal key As String, ByVal text As String, Optional ByVal showText As Boolean = False, Optional ByVal img As Image = Nothing)
		Dim command As New UICommand(key, text)
		command.Image = img
		If showText = True Then
			command.CommandStyle = CommandStyle.TextImage
		Else
			command.CommandStyle = CommandStyle.Image
		End If
		CommandManager.CommandBars("CommandBarFormat").Commands.Add(command)
	End Sub

	Public Sub LoadURI(ByVal uri As String)
		' The timer stays off until DocumentCompleted so the tick handler does not query the
		' document while the page loads; Navigate returns before the new document exists, so
		' DocumentCompleted also takes it and puts it into design mode.
		TimerUpdateUI.Enabled = False
		Browser.Navigate(uri)
		' The address field is updated at once, before the page has loaded; the baseline is not
		' refreshed here.
		DocumentUri = uri
	End Sub

	''' <summary>
	''' Also restarts the timer that LoadURI stopped, so polling resumes only once the new document
	''' is in design mode.
	''' </summary>
	Private Sub Browser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Browser.DocumentCompleted
		m_doc = Browser.Document.DomDocument
		m_doc.designMode = "On"
		TimerUpdateUI.Enabled = True
	End Sub

	''' <summary>
	''' Because Initialize runs here, m_doc and the default stylesheet exist as soon as the control
	''' is constructed.
	''' </summary>
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
		Initialize()
	End Sub

End Class
End Namespace

' A WinForms user control that shows one post in a social thread: the author, a relative or
' absolute timestamp, the message text with clickable links, an optional source-object label and
' link, like and answer icons, and a panel naming who liked the post. Property setters store
' values in protected fields, and the layout-affecting ones call OnResize. OnResize sizes the text
' box to its line count, fills the likes panel, places the icons and sets the control's own
' height. User actions are not applied here; they are reported to the host through the four
' events, which carry the post id and the object identifiers.
#Region " Imports "

Imports System.ComponentModel

Imports Quavitix.CERP.LibSystem

#End Region ' Imports

Namespace CERP.LibControls
''' <summary>
''' Implements IAppearanceCustom so that appearance code can hand the control its styling callbacks.
''' </summary>
Public Class SocialThreadPost
	Implements Quavitix.CERP.LibSystem.IAppearanceCustom

#Region " Constructors "

	''' <summary>
	''' Default constructor
	''' </summary>
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		lblUser.Text = "Kein Benutzer"
		' The placeholder text stays until MessageText is set. The fixed font matters because
		' OnResize derives the box height from Font.Height.
		txtMessageText.Text = "Keine Nachricht"
		txtMessageText.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
		txtMessageText.DetectUrls = True

		' With no scrollbars and no border, the box never scrolls; OnResize grows it to show every
		' line instead.
		txtMessageText.ScrollBars = RichTextBoxScrollBars.None
		txtMessageText.BorderStyle = BorderStyle.None

		m_tooltip.SetToolTip(picLike, "Notiz als interessant markieren")
		m_tooltip.SetToolTip(picAnswer, "Auf Notiz antworten")

		CERPAppearance.Set(CommandManager, False)

	End Sub

#End Region ' Constructors

#Region " Public Variables "

	''' <summary>
	''' newstate is the liked flag after the toggle in picLike_Click, not before it.
	''' </summary>
	Public Event LikeClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objecttype As String, ByVal objectschema As String, ByVal newstate As Boolean)
	Public Event ObjectClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
	Public Event ObjectDeleted(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
	Public Event ObjectEdited(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String, ByVal text As String)

	Public Property CanAnswer() As Boolean
		Get
			Return m_cananswer
		End Get
		Set(ByVal value As Boolean)
			m_cananswer = value
			' Reruns the layout so the icons show, hide and shift to match the flag.
			' MyBase.OnResize then receives Nothing as its argument.
			OnResize(Nothing)
		End Set
	End Property

	Public Property CanEdit() As Boolean
		Get
			Return m_canedit
		End Get
		Set(ByVal value As Boolean)
			m_canedit = value
			' Only the menu icon is toggled here; the layout is not recomputed.
			If Not value Then
				picOpenMenu.Visible = False
			Else
				picOpenMenu.Visible = True
			End If
		End Set
	End Property

	Public Property CanLike() As Boolean
		Get
			Return m_canlike
		End Get
		Set(ByVal value As Boolean)
			m_canlike = value
			OnResize(Nothing)
		End Set
	End Property

	Public Property Id() As Integer
		Get
			Return m_id
		End Get
		Set(ByVal value As Integer)
			m_id = value
		End Set
	End Property

	''' <summary>
	''' The dictionary reference cannot be replaced, but its contents can change. Keys are matched
	''' case-insensitively against the current user's name, and values are the display names joined
	''' into the likes sentence. Edits appear only at the next OnResize.
	''' </summary>
	Public ReadOnly Property Likes() As Dictionary(Of String, String)
		Get
			Return m_likes
		End Get
	End Property

	Public Property MessageDate() As Date
		Get
			Return m_messagedate
		End Get
		Set(ByVal value As Date)
			m_messagedate = value
			lblMessageTime.Text = MessageDate.ToString("G")
			' The relative wording applies only to dates within the last 24 hours; older dates
			' keep the "G" format. For example, 90 minutes ago gives TotalHours 1.5, which
			' Math.Round makes 2, so the label reads "vor 2 Stunden". A future date gives a
			' negative elapsed time and shows "gerade eben".
			If m_messagedate > DateTime.Now.AddDays(-1) Then
				Dim tsElapsed As TimeSpan = DateTime.Now - m_messagedate
				If tsElapsed.TotalMinutes < 1 Then
					lblMessageTime.Text = "gerade eben"
				ElseIf tsElapsed.TotalMinutes < 60 Then
					lblMessageTime.Text = "vor " + Math.Round(tsElapsed.TotalMinutes, 0).ToString + " Minuten"
				Else
					lblMessageTime.Text = "vor " + Math.Round(tsElapsed.TotalHours, 0).ToString + " Stunden"
				End If
			End If
			OnResize(New EventArgs)
		End Set
	End Property

	Public Property MessageText() As String
		Get
			' This returns the text box content, so it yields the placeholder until a value is
			' set.
			Return txtMessageText.Text
		End Get
		Set(ByVal value As String)
			m_messagetext = value
			txtMessageText.Text = value
			OnResize(New EventArgs)
		End Set
	End Property

	Public Property ObjectId() As Integer
		Get
			Return m_objectid
		End Get
		Set(ByVal value As Integer)
			m_objectid = value
		End Set
	End Property

	Public Property ObjectName() As String
		Get
			Return m_objectname
		End Get
		Set(ByVal value As String)
			m_objectname = value
		End Set
	End Property

	Public Property ObjectSchema() As String
		Get
			Return m_objectschema
		End Get
		Set(ByVal value As String)
			m_objectschema = value
		End Set
	End Property

	Public Property ObjectType() As String
		Get
			Return m_objecttype
		End Get
		Set(ByVal value As String)
			m_objecttype = value
		End Set
	End Property

	Public Property ParentId() As Object
		Get
			Return m_parentid
		End Get
		Set(ByVal value As Object)
			m_parentid = value
		End Set
	End Property

	Public Property ShowSourceObject() As Boolean
		Get
			Return m_showsourceobject
		End Get
		Set(ByVal value As Boolean)
			m_showsourceobject = value
		End Set
	End Property

	Public Property Username() As String
		Get
			' This returns the label text, so it yields "Kein Benutzer" before a value is set.
			Return lblUser.Text
		End Get
		Set(ByVal value As String)
			m_username = value
			lblUser.Text = value
		End Set
	End Property

	Public Property UserSysName() As String
		Get
			Return m_usersysname
		End Get
		Set(ByVal value As String)
			m_usersysname = value
		End Set
	End Property

#End Region ' Public Variables

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		' A Static local is kept per instance. It stops re-entry, because setting
		' txtMessageText.Height and Me.Height raises resize again.
		Static inResize As Boolean
		If inResize Then Return
		inResize = True
		MyBase.OnResize(e)

		If m_tooltip Is Nothing Then m_tooltip = New ToolTip

		Dim iLines As Integer
		Dim iBorders As Integer
		Dim iHeight As Integer

		' The line count is the line of the last character index plus one. For example, with
		' Font.Height 13, three lines and no border, the height is 14*3+1+0 = 43. An empty box
		' gives 15, which is raised to the 18 minimum.
		iLines = txtMessageText.GetLineFromCharIndex(txtMessageText.TextLength) + 1
		' This is the non-client border thickness; it is normally zero after BorderStyle.None.
		iBorders = txtMessageText.Height - txtMessageText.ClientSize.Height

		iHeight = ((txtMessageText.Font.Height + 1) * iLines) + 1 + iBorders

		If iHeight < 18 Then
			iHeight = 18
		End If
		txtMessageText.Height = iHeight

		If m_showsourceobject Then
			' A blank name is written back into the field, so the substitute remains on later
			' passes.
			If m_objectname.Trim = "" Then m_objectname = "(kein Name)"
			' Known type keys get a German prefix; any other value is shown as it is.
			Select Case m_objecttype
				Case "client" : lblObjectType.Text = "für Kunde "
				Case "lead" : lblObjectType.Text = "für Interessent "
				Case "assignment" : lblObjectType.Text = "für Einsatz "
				Case "staff" : lblObjectType.Text = "für Mitarbeiter "
				Case "applicant" : lblObjectType.Text = "für Bewerber "
				Case Else : lblObjectType.Text = m_objecttype

			End Select
			' The type label sits just right of the user name, and the object link follows it,
			' overlapping it by 3 pixels.
			lblObjectType.Left = lblUser.Left + lblUser.Width + 1
			lblObjectType.Width -= 1
			lblObjectType.Show()
			linkObjectName.Text = m_objectname
			linkObjectName.Left = lblObjectType.Left + lblObjectType.Width - 3
			linkObjectName.Show()
		End If

		Dim iLikesHeight As Integer = 0

		If Not m_likes Is Nothing AndAlso m_likes.Count > 0 Then
			PanelLikes.Show()
			iLikesHeight = PanelLikes.Height + 3

			Dim sNames As String = ""
			' The liked state and the star image are rebuilt from the dictionary on each layout. A
			' toggle made by clicking therefore lasts only until the host updates Likes and a
			' resize runs.
			m_isliked = False

			picLike.Image = m_png_star_gray
			For Each k In m_likes.Keys
				If k.ToLower = My.User.Name.ToString.ToLower Then
					picLike.Image = m_png_star_yellow
					m_isliked = True
				End If
				sNames &= m_likes(k) & ", "
			Next
			' Joining works like this: the values A, B, C become "A, B, C, ", then "A, B, C", then
			' "A, B und C". A single name gets "findet"; more than one get "finden".
			If sNames.EndsWith(", ") Then
				sNames = sNames.Substring(0, sNames.Length - 2)
			End If
			If sNames.Contains(", ") Then
				Dim k As Integer = sNames.LastIndexOf(", ")
				sNames = sNames.Substring(0, k) & " und " & sNames.Substring(k + 2)
			End If

			lblLikes.Text = sNames & If(m_likes.Count = 1, " findet ", " finden ") & "das interessant"
		Else
			PanelLikes.Hide()
		End If

		' The control panel is stacked under the text, and the likes panel under that.
		PanelControl.Top = txtMessageText.Top + txtMessageText.Height
		PanelLikes.Top = PanelControl.Top + PanelControl.Height

		' iLikesHeight is 0 while the likes panel is hidden, so no space is kept for it.
		Me.Height = txtMessageText.Top + txtMessageText.Height +
					PanelControl.Height + 3 + iLikesHeight + 6

		' relocate
		If m_canlike Then
			picLike.Show()
			picLike.Left = lblMessageTime.Left + lblMessageTime.Width + 5
		Else
			picLike.Hide()
		End If
		' The answer icon goes after the like icon when that icon is visible, otherwise directly
		' after the time label.
		If m_cananswer Then
			picAnswer.Show()
			If m_canlike Then
				picAnswer.Left = picLike.Left + picLike.Width + 5
			Else
				picAnswer.Left = lblMessageTime.Left + lblMessageTime.Width + 5
			End If
		Else
			picAnswer.Hide()
		End If


		inResize = False
	End Sub

#Region " Protected - Variables "

	Protected m_cananswer As Boolean = True
	Protected m_canedit As Boolean
	Protected m_canlike As Boolean = True
	Protected m_id As Integer
	Protected m_isliked As Boolean = False
	Protected m_likes As New Dictionary(Of String, String)
	Protected m_messagedate As DateTime
	Protected m_messagetext As String
	Protected m_objectid As Integer
	Protected m_objectname As String = ""
	Protected m_objectschema As String = ""
	Protected m_objecttype As String = ""
	Protected m_parentid As Object
	Protected m_showsourceobject As Boolean = False
	Protected m_tooltip As ToolTip
	Protected m_username As String
	Protected m_usersysname As String

	Protected m_png_star_gray As Image = My.Resources.png_16_star_gray
	Protected m_png_star_yellow As Image = My.Resources.png_16_star_yellow

#End Region ' Protected - Variables

#Region " CommandeManager "

	''' <summary>
	''' Command keys are compared in lower case. Delete and edit only raise events after
	''' confirmation, and the displayed text is not changed here.
	''' </summary>
	Private Sub editPost_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles ctxEditPost.CommandClick
		Select Case e.Command.Key.ToLower
			Case "deletepost"
				If Quavitix.CERP.LibSystem.MessageBox.Show("Wollen Sie diesen Beitrag von Ihnen wirklich entfernen? " +
								   "Beiträge und Antworten von anderen Benutzern werden hierdurch nicht entfernt.",
				  MsgBoxStyle.YesNo, "Beitrag entfernen", Nothing) = DialogResult.Yes Then
					RaiseEvent ObjectDeleted(Me, m_id, m_objectid, m_objecttype)
				End If
			Case "editpost"
				Dim f As New WinFloatingTextBox
				f.StartPosition = FormStartPosition.Manual
				Dim pt As Point = Me.PointToScreen(New Point(txtMessageText.Left, txtMessageText.Top + txtMessageText.Height))
				f.Location = New Point(pt.X, pt.Y)
				' This keeps the floating editor at least 10 pixels above the bottom of the
				' working area.
				If f.Top + f.Height + 10 > My.Computer.Screen.WorkingArea.Height Then
					f.Top = My.Computer.Screen.WorkingArea.Height - f.Height - 10
				End If
				f.txtEdit.Text = txtMessageText.Text
				f.Width = txtMessageText.Width
				If f.ShowDialog = DialogResult.OK Then
					RaiseEvent ObjectEdited(Me, m_id, m_objectid, m_objecttype, f.txtEdit.Text)
				End If
				' The dialog is disposed whether it returned OK or not.
				f.Dispose()
		End Select
	End Sub

#End Region ' CommandeManager

#Region " Eigene Events "

	Private Sub linkObjectName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkObjectName.LinkClicked
		RaiseEvent ObjectClicked(Me, m_id, m_objectid, m_objecttype)
	End Sub

	Private Sub picLike_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLike.Click
		' The star image is not changed here; it is redrawn from Likes at the next OnResize.
		m_isliked = Not (m_isliked)
		RaiseEvent LikeClicked(Me, m_id, m_objecttype, m_objectschema, m_isliked)
	End Sub

	Private Sub picLike_Hover() Handles picLike.MouseEnter
		If m_isliked Then
			m_tooltip.SetToolTip(picLike, "Notiz als uninteressant markieren")
		Else
			m_tooltip.SetToolTip(picLike, "Notiz als interessant markieren")
		End If
	End Sub

	Private Sub picOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOpenMenu.Click
		ctxEditPost.Show(Me.PointToScreen(New Point(picOpenMenu.Left, picOpenMenu.Top + picOpenMenu.Height)))
	End Sub

	Private Sub txtMessageText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtMessageText.LinkClicked
		Dim linkUri As Uri = Nothing
		If Uri.TryCreate(e.LinkText, UriKind.Absolute, linkUri) Then
			If linkUri.Scheme <> Uri.UriSchemeHttp AndAlso linkUri.Scheme <> Uri.UriSchemeHttps AndAlso linkUri.Scheme <> Uri.UriSchemeMailto Then Return
		ElseIf Not e.LinkText.StartsWith("www.", StringComparison.OrdinalIgnoreCase) Then
			Return
		End If
		Process.Start(e.LinkText)
	End Sub

#End Region ' Eigene Events

#Region " IAppearanceCustom Members "


	Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
		' With no parent there is no colour to inherit. A transparent parent falls back to the
		' system window colour.
		If Me.Parent Is Nothing Then Exit Sub
		If Not Me.Parent.BackColor = System.Drawing.Color.Transparent Then
			txtMessageText.BackColor = Me.Parent.BackColor
			txtMessageText.BackColor = Me.Parent.BackColor
		Else
			txtMessageText.BackColor = System.Drawing.SystemColors.Window
			txtMessageText.BackColor = System.Drawing.SystemColors.Window
		End If
	End Sub

	Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
	End Sub

#End Region

	''' <summary>
	''' On disposal the tooltips are removed, and the child controls are disposed through
	''' Util.DisposeAllControls.
	''' </summary>
	Private Sub OnDispose() Handles Me.Disposed
		If m_tooltip IsNot Nothing Then
			m_tooltip.RemoveAll()
			m_tooltip.Dispose()
		End If
		If Controls IsNot Nothing Then
			Util.DisposeAllControls(Controls)
		End If
	End Sub

End Class
End Namespace

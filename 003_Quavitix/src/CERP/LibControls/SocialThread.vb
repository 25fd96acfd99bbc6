' SocialThread is a user control that shows a social-style thread of notes. It keeps the note data
' in m_messages and rebuilds its child controls in PanelThread from that list. A host calls Clear,
' then AddSocialNote once per data row, then Update (or shows the control) to draw the posts.
' Like, delete and edit actions from a post run stored procedures through the database set by
' InitializeDatabase, then raise UpdateRequest so the host can reload the rows. Redraw during
' rebuilds is toggled with the Win32 WM_SETREDRAW message so the panel does not flicker.
Imports Quavitix.CERP.LibSystem
Imports RCSharedLib = Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Runtime.InteropServices
Namespace CERP.LibControls
''' <summary> The Social Thread control provides a social media like interface control to present relevant actions on objects. <br/>
''' </summary>
Public Class SocialThread
    Inherits UserControl
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom
    Implements IUseDatabase

#Region "Variables"

	''' <summary>
	''' Read by UpdatePanel to decide whether the new-post entry box is added at the top of the
	''' thread.
	''' </summary>
	Protected m_allowpostnew As Boolean = True
	''' <summary>
	''' A new Guid is assigned in the constructor, so each instance gets its own value.
	''' </summary>
	Public ID As Guid

	''' <summary>
	''' Number of posts drawn before a "more" entry is shown; each ShowMoreEntries click raises it
	''' by 10.
	''' </summary>
	Protected m_maxcount As Integer = 8
	Protected m_maxcountDefault As Integer = 8

	''' <summary>
	''' Data behind the displayed posts; it survives ClearControls, so the panel can be rebuilt from
	''' it at any time.
	''' </summary>
	Protected m_messages As List(Of SocialThreadPostData) = New List(Of SocialThreadPostData)

	Protected m_queueOpenobject As Queue(Of OpenObjectStruct) = New Queue(Of OpenObjectStruct)
	Protected m_showborder As Boolean = True
	''' <summary>
	''' Only reassigning it through Status triggers UpdateStatus.
	''' </summary>
	Protected m_status As ThreadStatus = ThreadStatus.ResumeDrawing
	''' <summary>
	''' Nothing until InitializeDatabase is called; while Nothing, like, delete and edit clicks do
	''' nothing beyond changing the cursor.
	''' </summary>
	Protected m_database As CERPSqlDatabase
	Protected m_controlSocialThreadList As List(Of SocialThreadPost) = New List(Of SocialThreadPost)

#End Region

#Region "API Drawing functions"

    ''' <summary>
    ''' WM_SETREDRAW; a nonzero wParam turns redraw on and zero turns it off.
    ''' </summary>
    Private Const WmSetredraw As Integer = 11
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
		ID = Guid.NewGuid

    End Sub

#End Region

#Region "Events"

	Public Event NewPostCreated(ByVal sender As Control, ByVal msg As String)
	Public Event UpdateRequest(ByVal sender As Control)
	Public Event OpenObject(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
	Public Event Scrolled(y As Integer)
	Public Structure OpenObjectStruct
		Public Id As Integer
		Public Objecttype As String
	End Structure
	Public Enum ThreadStatus As Integer
		ShowLoading = 1
		ResumeDrawing = 2
		SuspendDrawing = 3
	End Enum

#End Region

#Region "Properties"

	<System.ComponentModel.Bindable(True)>
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)>
	<System.ComponentModel.BrowsableAttribute(True)>
	<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>
	Public Property AllowPostNew() As Boolean
		Get
			Return m_allowpostnew
		End Get
		Set(value As Boolean)
			m_allowpostnew = value
			' Rebuilds the whole panel at once, so the new-post box appears or disappears right
			' away.
			UpdatePanel()
		End Set
	End Property

	Public Property MaxcountDefault() As Integer
		Get
			Return m_maxcountDefault
		End Get
		Set(value As Integer)
			m_maxcountDefault = value
		End Set
	End Property

	<System.ComponentModel.Bindable(True)>
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)>
	<System.ComponentModel.BrowsableAttribute(True)>
	<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>
	Public Property ShowBorder() As Boolean
		Get
			Return m_showborder
		End Get
		Set(value As Boolean)
			m_showborder = value
			' Reapplies the border colour immediately.
			OnSetAppearance(False)
		End Set
	End Property
	Public Property Status() As ThreadStatus
		Get
			Return m_status
		End Get
		Set(value As ThreadStatus)
			m_status = value
			' ShowLoading hides the panel and SuspendDrawing stops redraw. Any other value shows
			' the panel and forces a refresh.
			UpdateStatus()
		End Set
	End Property

#End Region

#Region "Public functions"
	''' <summary>
	''' Only appends data; nothing is drawn until UpdatePanel runs. The row must contain id,
	''' message_date, user_name, user_sysname, message_text, like_user_sysname, like_user_name,
	''' objectid, objecttype, objectschema and user_picture.
	''' </summary>
	Public Sub AddSocialNote(row As DataRow, Optional cananswer As Boolean = True, Optional canlike As Boolean = True)
		Dim msgNew As SocialThreadPostData = New SocialThreadPostData
		msgNew.Id = row("id")
		msgNew.MessageDate = row("message_date")
		msgNew.Username = row("user_name").ToString
		msgNew.UserSysName = row("user_sysname").ToString
		msgNew.MessageText = row("message_text").ToString
		If IsDBNull(row("like_user_sysname")) = False Then
			' Likes come as parallel comma-separated lists matched by position. For example, "a,b"
			' with "Ann,Bob" gives a→Ann and b→Bob. The names list needs at least as many items,
			' and a repeated sysname makes Dictionary.Add throw.
			Dim likes() As String = Conv.ToString(row("like_user_sysname"), "").Split(",")
			Dim likenames() As String = Conv.ToString(row("like_user_name"), "").Split(",")
			Dim j As Integer = 0
			For Each likeline As String In likes
				msgNew.Likes.Add(likeline.Trim, likenames(j).Trim)
				j += 1
			Next
		End If
		msgNew.CanAnswer = cananswer
		msgNew.CanLike = canlike
		msgNew.ObjectId = row("objectid")
		msgNew.ObjectType = row("objecttype").ToString
		msgNew.ObjectSchema = row("objectschema").ToString
		' objectname is optional; if the column exists, the post also shows its source object.
		If row.Table.Columns.Contains("objectname") = True Then
			msgNew.ObjectName = row("objectname").ToString
			msgNew.ShowSourceObject = True
		End If
		If IsDBNull(row("user_picture")) = False Then
			Dim bytes As Byte() = row("user_picture")
			Dim msCurrentPic As New IO.MemoryStream(bytes)
			Dim imgFullPic As Image = Bitmap.FromStream(msCurrentPic)
			' The 32x32 copy is made before the source image and stream are disposed, so the
			' stored picture does not depend on the stream.
			Dim bmpCurrentPic As New Bitmap(imgFullPic, 32, 32)
			imgFullPic.Dispose()
			msgNew.UserPic = bmpCurrentPic
			msCurrentPic.Dispose()
		Else
			msgNew.UserPic = My.Resources.png_nouser_82x107
		End If
		m_messages.Add(msgNew)
	End Sub
	''' <summary>
	''' Controls are removed before the pictures are disposed, because the posts display those same
	''' Image objects.
	''' </summary>
	Public Sub Clear()
		ClearControls()
		For Each msg As SocialThreadPostData In m_messages
			If msg.UserPic IsNot Nothing Then
				msg.UserPic.Dispose()
			End If
		Next
		m_messages.Clear()
	End Sub
	Public Sub ResumeDrawing(Optional forcerefresh As Boolean = False)
		' wParam -1 is nonzero, so redraw is turned back on.
		SendMessage(Handle, WmSetredraw, -1, 0)
		If forcerefresh = True Then
			Refresh()
		End If
    End Sub
    Public Sub ResumeDrawing(ByVal hwnd As IntPtr, Optional forcerefresh As Boolean = False)
        SendMessage(hwnd, WmSetredraw, -1, 0)
        If forcerefresh = True Then
            Refresh()
        End If
    End Sub
    Public Sub SuspendDrawing()
		Try
			SendMessage(Handle, WmSetredraw, 0, 0)
		Catch ex As Exception
		End Try
    End Sub
	Public Sub SuspendDrawing(ByVal hwnd As IntPtr)
		Try
			SendMessage(hwnd, WmSetredraw, 0, 0)
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' Shadows Control.Update, so a call through a Control-typed reference still runs the base
	''' method rather than rebuilding the panel.
	''' </summary>
	Public Shadows Sub Update()
		UpdatePanel()
	End Sub
#End Region

#Region "Protected functions"

	''' <summary>
	''' Disposing a control takes it out of its parent's Controls collection. The children are
	''' therefore copied to a list first, so the collection is not changed while it is being
	''' enumerated.
	''' </summary>
	Protected Sub ClearControls()
		For Each c As SocialThreadPost In m_controlSocialThreadList
			c.Dispose()
		Next
		Dim ctrls As New List(Of Control)
		For Each c As Control In PanelThread.Controls
			ctrls.Add(c)
		Next
		For Each c As Control In ctrls
			If TypeOf c Is SocialThreadPost Then
				' Detaching the post events keeps this control from holding handlers to disposed
				' posts.
				RemoveHandler DirectCast(c, SocialThreadPost).LikeClicked, AddressOf SocialThreadPost_LikeClicked
				RemoveHandler DirectCast(c, SocialThreadPost).ObjectClicked, AddressOf SocialThreadPost_ObjectClicked
				RemoveHandler DirectCast(c, SocialThreadPost).ObjectDeleted, AddressOf SocialThreadPost_ObjectDeleted
                RemoveHandler DirectCast(c, SocialThreadPost).ObjectEdited, AddressOf SocialThreadPost_ObjectEdited
            End If
			If TypeOf c Is SocialThreadNewPost Then
			End If
			If TypeOf c Is SocialThreadMore Then
			End If
            c.Dispose()
		Next
        PanelThread.Controls.Clear()
    End Sub

	Protected Sub SocialThreadMore_ShowMoreEntries(ByVal sender As Control)
		' With the default of 8, the first click shows 18 posts, the next 28, and so on.
		m_maxcount += 10
		Dim currentPosition As Integer = PanelThread.AutoScrollPosition.Y
		SuspendDrawing()
		UpdatePanel()
		' AutoScrollPosition reads back negative but must be set with positive values. A panel
		' scrolled 300 px down reads -300 and is restored with (0, 300).
		PanelThread.AutoScrollPosition = New System.Drawing.Point(0, currentPosition * -1)
		ResumeDrawing(True)
	End Sub
	Protected Sub SocialThreadNewPost_EnterPressed(ByVal sender As Control)
		' The text is handed to the host as typed; posting and reloading are left to
		' NewPostCreated handlers.
		RaiseEvent NewPostCreated(Me, CType(sender, SocialThreadNewPost).txtPost.Text)
	End Sub
	Protected Sub SocialThreadPost_LikeClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objecttype As String, ByVal objectschema As String, ByVal newstate As Boolean)
		If m_database IsNot Nothing Then
			Cursor = Cursors.WaitCursor
			Dim sql As String
			' The new like state becomes the trailing 1 or 0 argument of the procedure, and quotes
			' in objecttype are doubled.
			If newstate = True Then
				sql = "exec global.upd_socialnote_likestate " + id.ToString + ",'" + Replace(objecttype, "'", "''") + "',1"
			Else
				sql = "exec global.upd_socialnote_likestate " + id.ToString + ",'" + Replace(objecttype, "'", "''") + "',0"
			End If
			m_database.ExecuteCommand(sql, CERPSqlDatabase.ConnectionModes.Default)
			' The local data is not changed here; updated likes appear only once the host reloads
			' in response to UpdateRequest.
			RaiseEvent UpdateRequest(Me)
			Cursor = Cursors.Default
		End If
	End Sub
	Protected Sub SocialThreadPost_ObjectClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
		Cursor = Cursors.WaitCursor
		RaiseEvent OpenObject(sender, id, objectid, objecttype)
		Cursor = Cursors.Default
    End Sub
	Protected Sub SocialThreadPost_ObjectDeleted(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
		Cursor = Cursors.WaitCursor
		If m_database IsNot Nothing Then
			' Drawing stays suspended until the Finally block, including when the command throws.
			SuspendDrawing()
			Try
				Dim sqldetails As String = "exec global.del_socialnote '" + id.ToString + "','" + CStr(objectid) + "','" + Replace(objecttype, "'", "''") + "'"
				m_database.ExecuteCommand(sqldetails, CERPSqlDatabase.ConnectionModes.Default)
				' Rebuilds from the unchanged m_messages; the refreshed contents arrive when the
				' host handles UpdateRequest.
				UpdatePanel()
			Catch
				Cursor = Cursors.Default
				' The cursor is reset before rethrowing, and UpdateRequest is skipped on failure.
				Throw
			Finally
				ResumeDrawing(False)
			End Try
			RaiseEvent UpdateRequest(Me)
		End If
		Cursor = Cursors.Default
    End Sub
	Protected Sub SocialThreadPost_ObjectEdited(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String, textString As String)
		Cursor = Cursors.WaitCursor
		If m_database IsNot Nothing Then
			SuspendDrawing()
			Try
				Dim sqldetails As String = "exec global.upd_socialnote '" + id.ToString + "','" + CStr(objectid) + "','" + Replace(objecttype, "'", "''") + "','" + Replace(textString, "'", "''") + "'"
				m_database.ExecuteCommand(sqldetails, CERPSqlDatabase.ConnectionModes.Default)
				UpdatePanel()
			Catch
				Cursor = Cursors.Default
				Throw
			Finally
				' Unlike delete, which resumes without it, edit forces a refresh after resuming.
				ResumeDrawing(True)
			End Try
            RaiseEvent UpdateRequest(Me)
        End If
		Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Every call disposes and recreates all child controls, so per-control state such as typed
    ''' text in the new-post box is lost.
    ''' </summary>
    Protected Sub UpdatePanel()
		PanelThread.SuspendLayout()

		Dim rowcount As Integer = 0
		ClearControls()
		For Each post As SocialThreadPostData In m_messages
			' Each post copies its values from the data object, but picUser shares the same Image
			' instance rather than a copy.
			Dim st As SocialThreadPost = New SocialThreadPost()
			st.Id = post.Id
            st.ObjectId = post.ObjectId
			st.ObjectName = post.ObjectName
			st.ObjectSchema = post.ObjectSchema
            st.ObjectType = post.ObjectType
            st.picUser.Image = post.UserPic
            st.Username = post.Username
			st.UserSysName = post.UserSysName
			st.CanAnswer = post.CanAnswer
			st.CanLike = post.CanLike
			st.ShowSourceObject = post.ShowSourceObject

			st.MessageDate = post.MessageDate
			st.MessageText = post.MessageText
			For Each l As String In post.Likes.Keys
				st.Likes.Add(l, post.Likes(l))
			Next
			AddHandler st.LikeClicked, AddressOf SocialThreadPost_LikeClicked
			AddHandler st.ObjectClicked, AddressOf SocialThreadPost_ObjectClicked
			AddHandler st.ObjectDeleted, AddressOf SocialThreadPost_ObjectDeleted
			AddHandler st.ObjectEdited, AddressOf SocialThreadPost_ObjectEdited
            st.Dock = DockStyle.Top
			PanelThread.Controls.Add(st)
			' With top docking, BringToFront makes each post dock after the earlier ones, so posts
			' stack downward in list order.
			st.BringToFront()
			rowcount += 1
			' Once m_maxcount posts are placed (8 by default), a SocialThreadMore entry is
			' appended when further messages follow, and the loop stops.
			If rowcount > (m_maxcount - 1) AndAlso rowcount < m_messages.Count Then
				Dim stm As SocialThreadMore = New SocialThreadMore
				stm.Dock = DockStyle.Top
				AddHandler stm.ShowMoreEntries, AddressOf SocialThreadMore_ShowMoreEntries
				PanelThread.Controls.Add(stm)
				stm.BringToFront()
				Exit For
			End If
		Next
		' rowcount stays 0 only when m_messages is empty, so the placeholder never appears next to
		' posts.
		If rowcount = 0 Then
			Dim stn As SocialThreadNoEntries = New SocialThreadNoEntries()
			stn.Dock = DockStyle.Top
			PanelThread.Controls.Add(stn)
		End If

		If m_allowpostnew = True Then
			Dim stn As SocialThreadNewPost = New SocialThreadNewPost()
			stn.Dock = DockStyle.Top
			AddHandler stn.EnterPressed, AddressOf SocialThreadNewPost_EnterPressed
			' Added last and not brought to front, it docks first and therefore sits above the
			' posts.
			PanelThread.Controls.Add(stn)
		End If

		CERPAppearance.Set(Me, False)
		PanelThread.ResumeLayout(True)
	End Sub

	''' <summary>
	''' Hiding disposes the child controls but keeps m_messages, so showing the control again
	''' rebuilds the same posts.
	''' </summary>
	Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
		MyBase.OnVisibleChanged(e)
		If Visible Then
			UpdatePanel()
		Else
			ClearControls()
		End If
	End Sub

	Protected Sub UpdateStatus()
		If m_status = ThreadStatus.ShowLoading Then
			PanelThread.Hide()
		ElseIf m_status = ThreadStatus.SuspendDrawing Then
			Me.SuspendDrawing()
		Else
			' When a debugger is attached, execution breaks here before the panel is shown.
			If Debugger.IsAttached Then
				Debugger.Break()
			End If
			PanelThread.Show()
			Me.ResumeDrawing(True)
		End If
    End Sub

#End Region

#Region "Protected events"
	Private Sub PanelThread_Scroll(sender As Object, e As ScrollEventArgs) Handles PanelThread.Scroll
		PanelThread.Refresh()
		' Reports the vertical scroll value after the panel has been repainted.
		RaiseEvent Scrolled(PanelThread.VerticalScroll.Value)
	End Sub
#End Region

#Region "Appearance"

	''' <summary> The function <see cref="SocialThread.OnSetAppearance">OnSetAppearance</see> is used to set the border of the control according to <see cref="SocialThread.ShowBorder">ShowBorder</see>. </summary>
	''' <param name="bDontStyle">[out,optional] This information is currently not used at this time. It is provided for future versions and advanced usage.</param>
	Public Overloads Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
		If m_showborder = True Then
			' The border takes the panel manager's default border colour; Color.Empty is used when
			' ShowBorder is off.
			PanelContainer.BorderColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.PanelBorder)
		Else
			PanelContainer.BorderColor = Color.Empty
		End If
    End Sub
    ''' <summary> The function <see cref="SocialThread.OnSetAppearanceFinished">OnSetAppearanceFinished</see> can be used by classes which inherit from <see cref="SocialThread">SocialThread</see> to adjust the appearance after the function <see cref="SocialThread.OnSetAppearance">OnSetAppearance</see> has been executed. </summary>
    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

#End Region

#Region "IUseDatabase Implementation"
	''' <summary> Sets the <see cref="Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase">CERPSqlDatabase</see> to the value of the parameter for this control. </summary>
	''' <param name="d">A <see cref="Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase">CERPSqlDatabase</see> which will be assigned to be used as the main database for this control.</param>
	Public Sub InitializeDatabase(ByVal d As CERPSqlDatabase) Implements IUseDatabase.InitializeDatabase
		m_database = d
	End Sub

	''' <summary> This sub is used to assign a <see cref="Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject">CERPSqlDataObject</see> which holds data to be read from or written into the database. </summary>
	''' <param name="vl">A CERPSqlDataObject to assign to the control.</param>
	Public Sub InitializeValueList(vl As CERPSqlDataObject) Implements IUseDatabase.InitializeValueList

    End Sub

#End Region

    Private Sub PanelThread_Paint(sender As Object, e As PaintEventArgs) Handles PanelThread.Paint

    End Sub
End Class

	''' <summary>
	''' Plain data holder for one note, filled by AddSocialNote and copied into a SocialThreadPost
	''' by UpdatePanel. Likes maps a user sysname to a display name and is created in the
	''' constructor, so it is never Nothing.
	''' </summary>
	Public Class SocialThreadPostData
		Public Likes As Dictionary(Of String, String)
		Public Id As Integer
		Public MessageDate As DateTime
		Public Username As String
		Public UserSysName As String
		Public UserPic As Image
		Public MessageText As String
		Public CanAnswer As Boolean
		Public CanLike As Boolean
		Public ObjectId As Integer
		Public ObjectType As String
		Public ObjectSchema As String
		Public ObjectName As String
		Public ShowSourceObject As Boolean

		Public Sub New()
			Likes = New Dictionary(Of String, String)
		End Sub
	End Class
End Namespace

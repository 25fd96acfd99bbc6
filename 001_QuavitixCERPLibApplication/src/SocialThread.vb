' A Windows Forms control that shows a feed of posts, each stored as a SocialThreadPostData in
' m_messages and drawn as a stack of child controls. The host calls Clear, then AddSocialPost for
' each DataRow, then Update; ContentCompare lets the host check whether new rows differ in ids or
' like counts before rebuilding. UpdatePanel throws away all child controls and rebuilds them from
' m_messages, keeping any text typed in the new-post box. Like, delete and edit actions from a
' post go to the database and then raise UpdateRequest so the host can reload. Status switches
' between a loading view, a must-save prompt and the post panel, and WM_SETREDRAW suspends
' painting while the panel is rebuilt.
Imports System.IO
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase
Imports System.Runtime.InteropServices

Public Class SocialThread
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

#Region "Win api"
    ''' <summary>
    ''' Win32 message: a wParam of 0 stops the window from repainting and a non-zero wParam turns
    ''' repainting back on.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB
    ''' <summary>
    ''' Within this class, only the SuspendDrawing and ResumeDrawing overloads call this.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised by SocialThreadNewPost_EnterPressed, which empties the text box before raising, so
    ''' msg is the only copy of the typed text.
    ''' </summary>
    Public Event NewPostCreated(ByVal sender As System.Windows.Forms.Control, ByVal msg As String)
    ''' <summary>
    ''' Raised after a like, delete or edit has reached the database, so the host can reload the
    ''' rows and refill the thread.
    ''' </summary>
    Public Event UpdateRequest(ByVal sender As System.Windows.Forms.Control)
    ''' <summary>
    ''' Carries the id and type of the first object the clicked post refers to.
    ''' </summary>
    Public Event OpenObject(ByVal objectid As Integer, ByVal objecttype As String)
    Public Event SaveRequest()
    ''' <summary>
    ''' Raised by Update only after the rebuild has finished and the scroll position has been
    ''' restored.
    ''' </summary>
    Public Event Updated()

    ''' <summary>
    ''' The value comes from the scrollbar's NewValue on a scroll and from VerticalScroll.Value on a
    ''' mouse wheel turn.
    ''' </summary>
    Public Event Scrolled(ByVal y As Integer)
#End Region

    ''' <summary>
    ''' Storage for messages
    ''' </summary>
    Protected m_messages As New List(Of SocialThreadPostData)

    ''' <summary>
    ''' Current status. If we are not showing the posts, but a loading animation, we can change the status to ShowLoading
    ''' </summary>
    Protected m_status As ThreadStatus = ThreadStatus.ResumeDrawing
    ''' <summary>
    ''' This is how many posts are shown before the "more" entry. Each click on that entry adds 10,
    ''' and no code in this class copies MaxcountDefault back into it.
    ''' </summary>
    Protected m_maxcount As Integer = 5
    Protected m_maxcount_default As Integer = 5
    Protected m_allowpostnew As Boolean = True
    Protected m_showborder As Boolean = True
    ''' <summary>
    ''' Passed to every newly built new-post box as its prompt cue.
    ''' </summary>
    Protected m_promptcuetext As String = My.Resources.GlobalStrings.share_news
    ''' <summary>
    ''' Stays empty until OnLoad sets it to the window color. It is applied to the message box of
    ''' every post on each rebuild.
    ''' </summary>
    Protected m_postsbackcolor As Color
    ''' <summary>
    ''' Used as both the display name and the system name for rows whose owner is empty. OnLoad
    ''' overwrites it with the application name when an application instance exists.
    ''' </summary>
    Protected m_appusername As String = "Quavitix C-ERP Application"

    ''' <summary>
    ''' UpdateStatus treats SuspendDrawing as "stop repainting" only, so the current visibility
    ''' stays unchanged. Any value not handled explicitly behaves like ResumeDrawing.
    ''' </summary>
    Public Enum ThreadStatus
        ShowLoading = 1
        ResumeDrawing = 2
        SuspendDrawing = 3
        ShowMustSave = 4
    End Enum

#Region "Setitngs"
    ''' <summary>
    ''' The setter applies the status at once through UpdateStatus, even when the value has not
    ''' changed.
    ''' </summary>
    Public Property Status As ThreadStatus
        Get
            Return m_status
        End Get
        Set(ByVal value As ThreadStatus)
            m_status = value
            UpdateStatus()
        End Set
    End Property
    Public Property MaxcountDefault As Integer
        Get
            Return m_maxcount_default
        End Get
        Set(ByVal value As Integer)
            m_maxcount_default = value
        End Set
    End Property
    Public Property Maxcount As Integer
        Get
            Return m_maxcount
        End Get
        Set(ByVal value As Integer)
            m_maxcount = value
        End Set
    End Property
    Public ReadOnly Property IsWriting As Boolean
        Get
            ' m_snc is empty when new posts are not allowed, or between ClearControls and the next
            ' rebuild, and then nothing counts as writing.
            If m_snc IsNot Nothing Then
                Return m_snc.IsWriting
            Else
                Return False
            End If
        End Get
    End Property
    Public Property PromptCueText As String
        Get
            Return m_promptcuetext
        End Get
        Set(ByVal value As String)
            m_promptcuetext = value
        End Set
    End Property
    Public Property PostsBackColor As Color
        Get
            Return m_postsbackcolor
        End Get
        Set(ByVal value As Color)
            m_postsbackcolor = value
        End Set
    End Property
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    <System.ComponentModel.Bindable(True)> _
    Public Property AllowPostNew As Boolean
        Get
            Return m_allowpostnew
        End Get
        Set(ByVal value As Boolean)
            m_allowpostnew = value
            UpdatePanel()
        End Set
    End Property
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    <System.ComponentModel.Bindable(True)> _
    Public Property ShowBorder As Boolean
        Get
            Return m_showborder
        End Get
        Set(ByVal value As Boolean)
            m_showborder = value
            OnSetAppearance()
        End Set
    End Property
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    <System.ComponentModel.Bindable(True)> _
    Public Property AppUserName As String
        Get
            Return m_appusername
        End Get
        Set(ByVal value As String)
            m_appusername = value
        End Set
    End Property
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        PanelThread.SuppressFocusScroll = True
        ' The default applies only if no color was set before load, so a color assigned earlier is
        ' kept.
        If m_postsbackcolor.IsEmpty Then
            m_postsbackcolor = SystemColors.Window
        End If

        ' A value assigned to AppUserName before load is replaced here whenever the application
        ' instance exists.
        If CERPApplication.Instance IsNot Nothing Then
            AppUserName = CERPApplication.Instance.ApplicationName
        End If

    End Sub
#End Region

#Region "Appearance"
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        ' With a border, the panel is inset by one pixel on every side so the container's border
        ' color shows around it. For example, a ClientSize of 300x200 gives a 298x198 panel at
        ' (1,1).
        If m_showborder Then
            PanelThread.Location = New Point(1, 1)
            PanelThread.Size = New Size(ClientSize.Width - 2, ClientSize.Height - 2)
            PanelContainer.BorderColor = CERPAppearance.RefPanelManager.GetDefaultColor(CType(26, Janus.Windows.UI.Dock.PanelColors))
        Else
            PanelThread.Location = New Point(0, 0)
            PanelThread.Size = ClientSize
            PanelContainer.BorderColor = Color.Empty
        End If
    End Sub


    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub
#End Region


#Region "Publicmember"
    ''' <summary>
    ''' Only appends to m_messages; nothing appears until Update or UpdatePanel runs. The row needs
    ''' the columns id, date_start, owner, text, like_username, like_usersystemname and ownerid,
    ''' while regarding is optional.
    ''' </summary>
    Public Sub AddSocialPost(ByVal row As DataRow, Optional ByVal cananswer As Boolean = True, Optional ByVal canlike As Boolean = True)
        Dim data As New SocialThreadPostData
        data.ID = CType(row("id"), Integer)
        ' The date 1 Jan 2000 is passed as the default value to Conv.ToDateTime.
        data.MessageDate = Conv.ToDateTime(row("date_start"), New Date(2000, 1, 1))

        data.Username = row("owner").ToString
        data.UserSysName = row("owner").ToString()
        If data.Username = "" Then
            data.Username = AppUserName
        End If
        If data.UserSysName = "" Then
            data.UserSysName = AppUserName
        End If

        data.MessageText = row("text").ToString
        ' Likes are read only when like_username is not null. The two comma lists are paired by
        ' position, so "a, b" with "Ann, Bob" gives a→Ann and b→Bob. A repeated system name keeps
        ' its first pairing, but _i still advances so the positions stay aligned.
        If Not IsDBNull(row("like_username")) Then
            'Likes
            Dim _like_usersystemname As String() = row("like_usersystemname").ToString.Split(",")
            Dim _like_username As String() = row("like_username").ToString.Split(",")

            Dim _i As Integer = 0
            For Each _user As String In _like_usersystemname
                If Not data.Likes.ContainsKey(_user.Trim()) Then
                    data.Likes.Add(_user.Trim(), _like_username(_i).Trim())
                End If
                _i += 1
            Next
        End If

        data.CanAnswer = cananswer
        data.CanLike = canlike

        data.ObjectName = ""
        ' Only the text before the first comma is kept, so "Order 17, Smith" becomes "Order 17".
        ' The source link is shown only when something non-blank remains.
        If row.Table.Columns.Contains("regarding") Then
            data.ObjectName = row("regarding").ToString
            If data.ObjectName.Contains(",") Then
                data.ObjectName = data.ObjectName.Substring(0, data.ObjectName.IndexOf(",")).Trim
            End If
            If data.ObjectName.Trim.Length > 0 Then
                data.ShowSourceObject = True
            End If
        End If


        ' A null ownerid marks a post without an owning user. It gets the workflow icon drawn
        ' unscaled; otherwise it gets the user's stored picture, or the placeholder when there is
        ' no user data or no picture.
        If Not IsDBNull(row("ownerid")) Then
            If CERPApplication.Instance.GetUserData(CType(row("ownerid"), Integer)) IsNot Nothing AndAlso Not IsDBNull(CERPApplication.Instance.GetUserData(CType(row("ownerid"), Integer))("user_picture")) Then
                Dim _c As New MemoryStream(CType(CERPApplication.Instance.GetUserData(CType(row("ownerid"), Integer))("user_picture"), Byte()))
                ' The decoded picture is scaled to a 32x32 copy, and only that copy is kept, so
                ' the decoded image and the stream are disposed.
                Dim _img As Image = Bitmap.FromStream(_c)
                Dim _b As New Bitmap(_img, 32, 32)
                _img.Dispose()
                data.UserPic = _b
                _c.Dispose()
            Else
                data.UserPic = My.Resources.png_nouser_82x107
            End If
        Else
            data.UserPicScale = False
            data.UserPic = My.Resources.png_32_workflow
        End If

        m_messages.Add(data)
    End Sub

    ''' <summary>
    ''' Updates the panel and fires the Updated Event afterwards
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Update()
        Dim _pos As Integer
        ' AutoScrollPosition reads back as a negative offset but must be set with a positive one.
        ' For example, being scrolled 120 down reads Y = -120 and is restored as (0, 120).
        _pos = PanelThread.AutoScrollPosition.Y
        UpdatePanel()
        PanelThread.AutoScrollPosition = New Drawing.Point(0, _pos * -1)
        RaiseEvent Updated()
    End Sub

    ''' <summary>
    ''' (Prtected) Updates the Panel
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub UpdatePanel()
        ' Rebuilds everything from m_messages. The order matters: the draft text has to be read
        ' from the old new-post box before ClearControls disposes it.
        PanelThread.SuspendLayout()


        Dim _i As Integer = 0
        Dim _newpostcue As String = ""

        For Each control As Control In PanelThread.Controls
            If TypeOf (control) Is SocialThreadNewPost Then
                _newpostcue = CType(control, SocialThreadNewPost).txtPost.Text
            End If
        Next

        ClearControls()


        ' Each post is docked to the top and brought to the front. Since WinForms docks from the
        ' back of the z-order forward, posts appear top to bottom in list order, and the new-post
        ' box, added last without BringToFront, docks first and sits above them.
        For Each data As SocialThreadPostData In m_messages
            Dim post As New SocialThreadPost
            post.ID = data.ID
            post.txtMessageText.BackColor = m_postsbackcolor
            post.ObjectID = data.ObjectID
            post.ObjectName = data.ObjectName
            post.picUser.Image = data.UserPic
            If data.UserPicScale = False Then
                post.picUser.SizeMode = PictureBoxSizeMode.Normal
            End If
            post.Username = data.Username
            post.UserSysName = data.UserSysName
            post.CanAnswer = data.CanAnswer
            post.CanLike = data.CanLike
            post.ShowSourceObject = data.ShowSourceObject
            post.MessageDate = data.MessageDate
            post.MessageText = data.MessageText
            ' Copies the likes entry by entry into the post's own Likes collection.
            For Each kvp As String In data.Likes.Keys
                post.Likes.Add(kvp, data.Likes(kvp))
            Next

            ' Editing is offered only on posts whose system name equals My.User.Name.
            If post.UserSysName = My.User.Name Then
                post.CanEdit = True
            Else
                post.CanEdit = False
            End If

            ' ClearControls detaches these handlers before disposing the post, so a rebuilt panel
            ' does not keep the old posts attached.
            AddHandler post.LikeClicked, AddressOf SocialThreadPost_LikeClicked
            AddHandler post.ObjectClicked, AddressOf SocialThreadPost_ObjectClicked
            AddHandler post.ObjectDeleted, AddressOf SocialThreadPost_ObjectDeleted
            AddHandler post.ObjectEdited, AddressOf SocialThreadPost_ObjectEdited
            post.Dock = DockStyle.Top
            PanelThread.Controls.Add(post)
            post.BringToFront()
            _i += 1
            ' Stops after m_maxcount posts and appends the "more" entry when further posts follow.
            ' With m_maxcount 5, posts 1 to 5 are shown and then "more".
            If _i > m_maxcount - 1 AndAlso _i < m_messages.Count Then
                ' When the list holds exactly m_maxcount posts, the second test fails and the loop
                ' ends without adding a "more" entry.
                Dim more As New SocialThreadMore
                more.Dock = DockStyle.Top
                AddHandler more.ShowMoreEntries, AddressOf SocialThreadMore_ShowMoreEntries
                PanelThread.Controls.Add(more)
                more.BringToFront()
                Exit For
            End If
        Next

        ' _i counts the posts shown, and it can only be zero when m_messages is empty.
        If _i = 0 Then
            Dim _noentries As New SocialThreadNoEntries
            _noentries.Dock = DockStyle.Top
            PanelThread.Controls.Add(_noentries)
        End If

        If m_allowpostnew Then
            Dim newpost As New SocialThreadNewPost
            newpost.PromptCueText = m_promptcuetext
            newpost.Dock = DockStyle.Top
            ' A restored draft puts the caret at its end, so typing continues where it stopped.
            ' m_snc then points at this box for IsWriting.
            If _newpostcue.Trim.Length > 0 Then
                newpost.txtPost.Text = _newpostcue
                newpost.txtPost.SelectionStart = _newpostcue.Length
            End If
            AddHandler newpost.EnterPressed, AddressOf SocialThreadNewPost_EnterPressed
            PanelThread.Controls.Add(newpost)
            m_snc = newpost
        End If

        CERPAppearance.Set(Me, False)
        ' ResumeLayout(True) lays out the whole docked stack once, after all children are in
        ' place.
        PanelThread.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' (Protected) Updates the Status. Either SocialThreadLoading or SocialThreadPanel will be visible 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub UpdateStatus()
        ' The loading and must-save views hide the post panel. Any status other than these and
        ' SuspendDrawing shows the panel again and forces a repaint.
        If m_status = ThreadStatus.ShowLoading Then
            SocialThreadLoading1.Show()
            lblMustSave.Hide()
            linkMustSave.Hide()
            PanelThread.Hide()
        ElseIf m_status = ThreadStatus.ShowMustSave Then
            PanelThread.Hide()
            SocialThreadLoading1.Hide()
            lblMustSave.Show()
            linkMustSave.Show()
        ElseIf m_status = ThreadStatus.SuspendDrawing Then
            SuspendDrawing()
        Else
            PanelThread.Show()
            SocialThreadLoading1.Hide()
            lblMustSave.Hide()
            linkMustSave.Hide()
            ResumeDrawing(True)
        End If
    End Sub


    ''' <summary>
    ''' Compare the current content with the new one
    ''' </summary>
    ''' <param name="rows">Contains the datarows for compare</param>
    ''' <returns>True if equal</returns>
    ''' <remarks></remarks>
    Public Function ContentCompare(ByVal rows() As DataRow) As Boolean
        ' Compares only the row count, the ids in order, and the number of distinct non-blank like
        ' names per row. A row whose text changed but keeps its id and like count counts as equal.
        If rows.Length <> m_messages.Count Then
            Return False
        End If
        Dim _i As Integer = 0
        For Each _row As DataRow In rows
            'Compare first the ID
            Dim _id As Integer
            _id = Conv.ToInteger(_row("id"), 0)
            If _id <> m_messages(_i).ID Then
                Return False
            End If
            'Compare the LIKE array
            Dim strLikes As String
            strLikes = Conv.ToString(_row("like_usersystemname"), "")
            Dim _likesArr() As String
            ' For example, "a, b, a, " gives {a, b}, a count of 2, matching how AddSocialPost
            ' drops repeated names by trimmed value.
            _likesArr = strLikes.Split(",")
            Dim _likes As New List(Of String)
            For Each _like As String In _likesArr
                If _like.Trim.Length > 0 Then
                    If Not _likes.Contains(_like.Trim) Then
                        _likes.Add(_like.Trim)
                    End If
                End If
            Next
            'Compare the array
            If _likes.Count <> m_messages(_i).Likes.Count Then
                Return False
            End If
            _i += 1
        Next
        Return True
    End Function
#End Region

#Region "Protected member"
    Protected Sub ClearControls()
        ' The children are copied into a separate list first because Controls.Clear empties the
        ' collection that would otherwise be iterated.
        Dim _remove As New List(Of Control)


        For Each control As Control In PanelThread.Controls
            _remove.Add(control)
        Next


        Try
            ' Focus is moved to the parking button first, so no control being removed still holds
            ' the focus.
            ButtonForFocusParking.Focus()
            PanelThread.Controls.Clear()


            For Each control As Control In _remove
                If TypeOf (control) Is SocialThreadPost Then
                    RemoveHandler CType(control, SocialThreadPost).LikeClicked, AddressOf SocialThreadPost_LikeClicked
                    RemoveHandler CType(control, SocialThreadPost).ObjectClicked, AddressOf SocialThreadPost_ObjectClicked
                    RemoveHandler CType(control, SocialThreadPost).ObjectDeleted, AddressOf SocialThreadPost_ObjectDeleted
                    RemoveHandler CType(control, SocialThreadPost).ObjectEdited, AddressOf SocialThreadPost_ObjectEdited
                    ' The PictureBox is disposed but not the bitmap it shows. That bitmap stays in
                    ' m_messages for the next rebuild, and Clear disposes it.
                    CType(control, SocialThreadPost).picUser.Dispose()
                End If
                If TypeOf (control) Is SocialThreadNewPost Then
                    RemoveHandler CType(control, SocialThreadNewPost).EnterPressed, AddressOf SocialThreadNewPost_EnterPressed
                End If
                If TypeOf (control) Is SocialThreadMore Then
                    RemoveHandler CType(control, SocialThreadMore).ShowMoreEntries, AddressOf SocialThreadMore_ShowMoreEntries
                End If
                control.Dispose()
            Next
        Catch ex As System.ObjectDisposedException

        Finally
            m_snc = Nothing
        End Try


    End Sub
    ''' <summary>
    ''' Disposes every stored picture and empties the list. Posts still on screen keep pointing at
    ''' those bitmaps until UpdatePanel rebuilds the panel.
    ''' </summary>
    Public Sub Clear()
        For Each data As SocialThreadPostData In m_messages
            data.UserPic.Dispose()
        Next
        m_messages.Clear()
    End Sub
    Protected Sub SocialThreadNewPost_EnterPressed(ByVal sender As System.Windows.Forms.Control)
        Dim msg As String = CType(sender, SocialThreadNewPost).txtPost.Text
        ' The text is cleared before the event is raised; the box itself stays in place for the
        ' next post.
        CType(sender, SocialThreadNewPost).txtPost.Text = ""
        RaiseEvent NewPostCreated(Me, msg)
    End Sub
    Protected Sub SocialThreadMore_ShowMoreEntries(ByVal sender As System.Windows.Forms.Control)
        ' Each click shows 10 more posts, so 5 becomes 15, then 25. The rebuild runs with drawing
        ' suspended and keeps the scroll position, so the view does not jump.
        m_maxcount += 10
        Dim _sp As Integer

        _sp = PanelThread.AutoScrollPosition.Y

        SuspendDrawing()

        UpdatePanel()
        PanelThread.AutoScrollPosition = New Drawing.Point(0, _sp * -1)

        ResumeDrawing(True)

    End Sub
    ''' <summary>
    ''' Writes the new like state for activity id to the database and then asks the host to reload.
    ''' The post's like list on screen changes only after that reload.
    ''' </summary>
    Protected Sub SocialThreadPost_LikeClicked(sender As SocialThreadPost, id As Integer, objecttype As String, objectschema As String, newstate As Boolean)

        Me.Cursor = Cursors.WaitCursor
        Dim sql As String = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_like", id, newstate)
        CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(sql, Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)
        RaiseEvent UpdateRequest(Me)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This handler is called, when the user clicks on the regarding = the object that the social entry is assigned to
    ''' </summary>
    ''' <param name="sender">Sender(Thread item) that fired the event</param>
    ''' <param name="id">Id of the object</param>
    ''' <remarks></remarks>
    Protected Sub SocialThreadPost_ObjectClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
        ' Loads the activity and takes the first object it refers to, for social posts and
        ' workflow posts only. Other activity types do nothing.
        Try
            Dim _activity As Activity
            Dim _regarding As ActivityMember = Nothing
            _activity = Activity.LoadActivity(id)
            If TypeOf (_activity) Is ActivitySocialPost Then
                _regarding = CType(_activity, ActivitySocialPost).Regarding.Values(0)
            End If
            If TypeOf (_activity) Is ActivitySystemPostWorkflow Then
                _regarding = CType(_activity, ActivitySystemPostWorkflow).Regarding.Values(0)
            End If
            If _regarding IsNot Nothing Then
                RaiseEvent OpenObject(_regarding.ObjectID, _regarding.ObjectType)
                Exit Sub
            End If
        Catch _ex As CERPDatabaseException
            ErrorHandler.ShowError(_ex, ErrorHandler.ErrorDisplayModes.Soft, "", "Fehler", True)
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Deletes activity id in the database. The rebuild that follows still uses m_messages, which
    ''' keeps the deleted post until the host reloads after UpdateRequest.
    ''' </summary>
    Protected Sub SocialThreadPost_ObjectDeleted(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
        Me.Cursor = Cursors.WaitCursor

        SuspendDrawing()
        Try
            Dim sql As String
            sql = "exec cerp_userconf.xdel_activity " & id.ToString()
            CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(sql, Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)

            UpdatePanel()
        Catch
            Me.Cursor = Cursors.Default
            Throw
        Finally
            ResumeDrawing(False)
        End Try

        RaiseEvent UpdateRequest(Me)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The activity is loaded fresh and saved with the new text. Unlike a delete, this path forces
    ''' a repaint when drawing resumes.
    ''' </summary>
    Protected Sub SocialThreadPost_ObjectEdited(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String, ByVal text As String)
        Me.Cursor = Cursors.WaitCursor

        SuspendDrawing()

        Try
            ' Saved as its activity: xupd_activity takes all fields of the activity, of which only
            ' the text changes here.
            Dim act As Activity = Activity.LoadActivity(id)
            act.Text = text
            act.Save()

            UpdatePanel()
        Catch
            Me.Cursor = Cursors.Default
            Throw
        Finally
            ResumeDrawing(True)
        End Try

        RaiseEvent UpdateRequest(Me)
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Scroll"
    ''' <summary>
    ''' Each call should be paired with a ResumeDrawing, or the control stays unpainted. Any
    ''' exception, for example while getting the window handle, is ignored.
    ''' </summary>
    Public Sub SuspendDrawing()
        Try
            SendMessage(Me.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ResumeDrawing(Optional forcerefresh As Boolean = False)
        Try
            ' The value -1 is non-zero and turns repainting back on. Refresh is needed to repaint
            ' what changed while drawing was off.
            SendMessage(Me.Handle, WM_SETREDRAW, -1, 0)
            If forcerefresh Then
                Me.Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Suspends repainting of any window by its handle, with errors ignored.
    ''' </summary>
    Public Sub SuspendDrawing(ByVal hwnd As IntPtr)
        Try
            SendMessage(hwnd, WM_SETREDRAW, 0, 0)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other overloads, this one lets errors through. Its forced repaint refreshes this
    ''' control, not the window behind hwnd.
    ''' </summary>
    Public Sub ResumeDrawing(ByVal hwnd As IntPtr, Optional forcerefresh As Boolean = False)
        SendMessage(hwnd, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            Me.Refresh()
        End If
    End Sub

#End Region

#Region "Scroll"


    Private Sub PanelThread_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles PanelThread.Scroll
        ' Repaints the panel immediately on every scroll step before reporting the new position.
        PanelThread.Refresh()
        RaiseEvent Scrolled(e.NewValue)
    End Sub

    Private Sub SocialThread_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelThread.MouseWheel
        PanelThread.Refresh()
        RaiseEvent Scrolled(PanelThread.VerticalScroll.Value)
    End Sub

#End Region

#Region "Openobjectqueue"
    ''' <summary>
    ''' Pairs an object id with its type, the same two values OpenObject carries.
    ''' </summary>
    Structure OpenObjectStruct
        Dim id As Integer
        Dim objecttype As String
    End Structure
    Protected WithEvents m_openobjecttimer As New Timer
    Protected m_queue_openobject As New Queue(Of OpenObjectStruct)
#End Region

#Region ".NET"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The new-post box currently on screen. UpdatePanel sets it, ClearControls empties it, and
    ''' IsWriting reads it.
    ''' </summary>
    Protected m_snc As SocialThreadNewPost

#End Region

    Private Sub linkMustSave_LinkClicked(sender As Object, e As System.EventArgs) Handles linkMustSave.LinkClicked
        ' The host decides how to save; the control only reports that the link was clicked.
        RaiseEvent SaveRequest()
    End Sub
End Class

' Hosts a scrolling feed of social posts as a user control. Callers fill an in-memory list with
' AddSocialPost from data rows, then call Update, which rebuilds the child controls from that
' list. The rebuilt controls include post controls, a "more" link, an empty-feed placeholder and a
' new-post box. Clicks on posts either run database commands directly or are passed outward as
' events, and UpdateRequest asks the owner to reload and refill the list. Status switches the view
' between loading, must-save and normal display, and the WM_SETREDRAW calls freeze painting while
' the controls are rebuilt.
Imports Quavitix.CERP.LibSystem
Imports System.Runtime.InteropServices


Public Class SocialThread2
    Implements IAppearanceCustom

    ''' <summary>
    ''' UpdateStatus reads these values. ResumeDrawing is the starting state and also the fallback
    ''' branch that shows the feed.
    ''' </summary>
    Public Enum ThreadStatus
        ShowLoading = 1
        ResumeDrawing = 2
        SuspendDrawing = 3
        ShowMustSave = 4
    End Enum

    ''' <summary>
    ''' Data for every post, in display order. UpdatePanel builds the visible controls from this
    ''' list and never changes it.
    ''' </summary>
    Protected m_messages As New List(Of SocialThreadPostData2)
    Protected m_status As ThreadStatus = ThreadStatus.ResumeDrawing
    ''' <summary>
    ''' Number of posts shown before the "more" link appears. ShowMoreEntries raises it by ten.
    ''' </summary>
    Protected m_maxcount As Integer = 5
    Protected m_maxcount_default As Integer = 5
    Protected m_allowpostnew As Boolean = True
    Protected m_showborder As Boolean = True
    Protected m_promptcuetext As String = My.Resources.GlobalStrings.share_news
    Protected m_postsbackcolor As Color
    ''' <summary>
    ''' Author name used when a row has no owner. OnLoad replaces it with the running application's
    ''' name when one exists.
    ''' </summary>
    Protected m_appusername As String = "Quavitix C-ERP Application"
    Protected WithEvents m_openobjecttimer As New Timer

    Public Event NewPostCreated(ByVal sender As Control, ByVal msg As String)
    Public Event UpdateRequest(ByVal sender As Control)
    Public Event OpenObject(ByVal objectid As Integer, ByVal objecttype As String)
    Public Structure OpenObjectStruct
        Dim id As Integer
        Dim objecttype As String
    End Structure
    Protected m_queue_openobject As New Queue(Of OpenObjectStruct)
    Public Event SaveRequest()

    ''' <summary>
    ''' The new-post box from the latest rebuild. It is Nothing while the controls are cleared or
    ''' when posting is disabled.
    ''' </summary>
    Protected m_snc As SocialThreadNewPost

    ''' <summary>
    ''' Setting the status takes effect at once through UpdateStatus, so assigning the same value
    ''' again re-applies it.
    ''' </summary>
    Public Property Status() As ThreadStatus
        Get
            Return m_status
        End Get
        Set(ByVal value As ThreadStatus)
            m_status = value
            Me.UpdateStatus()
        End Set
    End Property

    Public Property MaxcountDefault() As Integer
        Get
            Return m_maxcount_default
        End Get
        Set(ByVal value As Integer)
            m_maxcount_default = value
        End Set
    End Property

    Public Property Maxcount() As Integer
        Get
            Return m_maxcount
        End Get
        Set(ByVal value As Integer)
            m_maxcount = value
        End Set
    End Property

    Public ReadOnly Property IsWriting() As Boolean
        Get
            If Not m_snc Is Nothing Then
                Return m_snc.IsWriting
            Else
                Return False
            End If
        End Get
    End Property

    Public Property PromptCueText() As String
        Get
            Return m_promptcuetext
        End Get
        Set(ByVal value As String)
            m_promptcuetext = value
        End Set
    End Property

    Public Property PostsBackColor() As Color
        Get
            Return m_postsbackcolor
        End Get
        Set(ByVal value As Color)
            m_postsbackcolor = value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible), _
    System.ComponentModel.Bindable(True)> Public Property AllowPostNew() As Boolean
        Get
            Return m_allowpostnew
        End Get
        Set(ByVal value As Boolean)
            m_allowpostnew = value
            ' Rebuilds the feed at once so the new-post box appears or disappears.
            Me.UpdatePanel()
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible), _
    System.ComponentModel.Bindable(True)> Public Property ShowBorder() As Boolean
        Get
            Return m_showborder
        End Get
        Set(ByVal value As Boolean)
            m_showborder = value
            Dim b As Boolean = False
            ' Re-lays out the panel so the one-pixel border frame is added or removed.
            OnSetAppearance(b)
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible), _
    System.ComponentModel.Bindable(True)> Public Property AppUserName() As String
        Get
            Return m_appusername
        End Get
        Set(ByVal value As String)
            m_appusername = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        PanelThread.SuppressFocusScroll = True
        ' Color.Empty means no colour was assigned, so posts fall back to the system window
        ' colour.
        If Me.m_postsbackcolor.IsEmpty Then
            Me.m_postsbackcolor = System.Drawing.SystemColors.Window
        End If

        If Not CERPApplication.Instance Is Nothing Then
            Me.AppUserName = CERPApplication.Instance.ApplicationName
        End If
    End Sub

    ''' <summary>
    ''' With a border, the thread panel is inset one pixel on each side so the container's border
    ''' colour shows around it. Without one, the panel fills the client area and the border colour
    ''' is cleared.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        If m_showborder Then
            Me.PanelThread.Location = New Point(1, 1)
            Me.PanelThread.Size = New Size(Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
            Me.PanelContainer.BorderColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.Border)
        Else
            Me.PanelThread.Location = New Point(0, 0)
            Me.PanelThread.Size = Me.ClientSize
            Me.PanelContainer.BorderColor = Color.Empty
        End If
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    ''' <summary>
    ''' Only adds an entry to the data list. Nothing appears on screen until Update or UpdatePanel
    ''' rebuilds the controls.
    ''' </summary>
    Public Sub AddSocialPost(ByVal row As System.Data.DataRow, Optional ByVal cananswer As Boolean = True, Optional ByVal canlike As Boolean = True)
        Dim msg As New SocialThreadPostData2
        msg.ID = CInt(row("id"))
        ' A date that cannot be converted becomes 1 January 2000.
        msg.MessageDate = Conv.ToDateTime(row("date_start"), #1/1/2000#)
        msg.Username = row("owner").ToString
        msg.UserSysName = row("owner").ToString

        ' An empty owner means the post has no user author, so the application name is shown
        ' instead.
        If msg.Username = "" Then
            msg.Username = Me.AppUserName
        End If
        If msg.UserSysName = "" Then
            msg.UserSysName = Me.AppUserName
        End If

        msg.MessageText = row("text").ToString

        ' The two like columns are comma lists paired by position: the n-th system name belongs to
        ' the n-th display name. If a system name repeats, the first pairing is kept and the
        ' counter still advances, so the pairs stay aligned.
        If Not IsDBNull(row("like_username")) Then
            Dim likes As String() = row("like_usersystemname").ToString.Split(","c)
            Dim likenames As String() = row("like_username").ToString.Split(","c)
            Dim c As Integer = 0
            For Each likeuser As String In likes
                If Not msg.Likes.ContainsKey(likeuser.Trim) Then
                    msg.Likes.Add(likeuser.Trim, likenames(c).Trim)
                End If
                c += 1
            Next
        End If

        msg.CanAnswer = cananswer
        msg.CanLike = canlike

        msg.ObjectName = ""
        If row.Table.Columns.Contains("regarding") Then
            msg.ObjectName = row("regarding").ToString
            ' Only the first object is kept. For example, "Order 12, Customer A" becomes "Order
            ' 12".
            If msg.ObjectName.Contains(",") Then
                msg.ObjectName = msg.ObjectName.Substring(0, msg.ObjectName.IndexOf(",")).Trim
            End If
            If msg.ObjectName.Trim.Length > 0 Then
                msg.ShowSourceObject = True
            End If
        End If

        ' A row without an owner id is treated as a system post. It gets the workflow icon, which
        ' is not scaled. A user with no stored picture gets the default placeholder image.
        If Not IsDBNull(row("ownerid")) Then
            If Not CERPApplication.Instance.GetUserData(CInt(row("ownerid"))) Is Nothing AndAlso _
            Not IsDBNull(CERPApplication.Instance.GetUserData(CInt(row("ownerid")))("user_picture")) Then
                Dim mss As New System.IO.MemoryStream(CType(CERPApplication.Instance.GetUserData(CInt(row("ownerid")))("user_picture"), Byte()))
                Dim srcimg As System.Drawing.Image = System.Drawing.Image.FromStream(mss)
                ' The stored picture is scaled to 32 by 32 pixels. The source image and stream are
                ' then released, and only the copy is kept.
                Dim bitres As Bitmap = New Bitmap(srcimg, 32, 32)
                srcimg.Dispose()
                msg.UserPic = bitres
                mss.Dispose()
            Else
                msg.UserPic = My.Resources.png_nouser_82x107
            End If
        Else
            msg.UserPicScale = False
            msg.UserPic = My.Resources.png_32_workflow
        End If

        Me.m_messages.Add(msg)
    End Sub

    Public Overloads Sub Update()
        ' AutoScrollPosition reads back as a negative offset but must be set as a positive one, so
        ' the value is negated to restore the user's place after the rebuild.
        Dim scrollpos As Integer = Me.PanelThread.AutoScrollPosition.Y
        Me.UpdatePanel()
        Me.PanelThread.AutoScrollPosition = New Point(0, scrollpos * -1)
    End Sub

    Protected Sub UpdatePanel()
        Me.PanelThread.SuspendLayout()

        Dim c As Integer = 0

        ' Text the user has typed but not yet sent is saved here so it survives the rebuild.
        Dim newposttext As String = ""
        For Each panelctrl As Control In Me.PanelThread.Controls
            If TypeOf panelctrl Is SocialThreadNewPost Then
                newposttext = CType(panelctrl, SocialThreadNewPost).txtPost.Text
            End If
        Next

        ' Removes and disposes all current child controls before new ones are created from the
        ' list.
        Me.ClearControls()
        For Each msg As SocialThreadPostData2 In Me.m_messages
            Dim post As New SocialThreadPost
            post.ID = msg.ID
            post.txtMessageText.BackColor = Me.m_postsbackcolor
            post.ObjectID = msg.ObjectID
            post.ObjectName = msg.ObjectName
            post.picUser.Image = msg.UserPic
            If msg.UserPicScale = False Then
                post.picUser.SizeMode = PictureBoxSizeMode.Normal
            End If
            post.Username = msg.Username
            post.UserSysName = msg.UserSysName
            post.CanAnswer = msg.CanAnswer
            post.CanLike = msg.CanLike
            post.ShowSourceObject = msg.ShowSourceObject
            post.MessageDate = msg.MessageDate
            post.MessageText = msg.MessageText
            For Each key As String In msg.Likes.Keys
                post.Likes.Add(key, msg.Likes(key))
            Next

            ' Only posts whose system name matches the current user from My.User can be edited.
            If post.UserSysName = My.User.Name Then
                post.CanEdit = True
            Else
                post.CanEdit = False
            End If

            AddHandler post.LikeClicked, AddressOf Me.SocialThreadPost_LikeClicked
            AddHandler post.ObjectClicked, AddressOf Me.SocialThreadPost_ObjectClicked
            AddHandler post.ObjectDeleted, AddressOf Me.SocialThreadPost_ObjectDeleted
            AddHandler post.ObjectEdited, AddressOf Me.SocialThreadPost_ObjectEdited
            post.Dock = DockStyle.Top
            Me.PanelThread.Controls.Add(post)
            ' Each post is brought to the front, while the new-post box added later is not. Top
            ' docking therefore puts the box above the posts and keeps the posts in list order.
            post.BringToFront()
            c += 1
            ' The link is added only when more posts remain. With a limit of 5 and 8 messages, the
            ' loop stops after the fifth post and adds the link. With exactly 5 messages, c ends
            ' at 5, which is not below 5, so no link is added.
            If c > (Me.m_maxcount - 1) AndAlso c < Me.m_messages.Count Then
                Dim more As New SocialThreadMore
                more.Dock = DockStyle.Top
                AddHandler more.ShowMoreEntries, AddressOf Me.SocialThreadMore_ShowMoreEntries
                Me.PanelThread.Controls.Add(more)
                more.BringToFront()
                Exit For
            End If
        Next

        ' c stays zero only when the list is empty, so the placeholder is shown instead.
        If c = 0 Then
            Dim noentries As New SocialThreadNoEntries
            noentries.Dock = DockStyle.Top
            Me.PanelThread.Controls.Add(noentries)
        End If

        If Me.m_allowpostnew Then
            Dim newpost As New SocialThreadNewPost
            newpost.PromptCueText = Me.m_promptcuetext
            newpost.Dock = DockStyle.Top
            ' The caret is placed after the restored text so typing can continue where it stopped.
            If newposttext.Trim.Length > 0 Then
                newpost.txtPost.Text = newposttext
                newpost.txtPost.SelectionStart = newposttext.Length
            End If

            AddHandler newpost.EnterPressed, AddressOf Me.SocialThreadNewPost_EnterPressed

            Me.PanelThread.Controls.Add(newpost)
            ' Only the most recently built box is tracked, and IsWriting reads from it.
            Me.m_snc = newpost
        End If

        ' Appearance is re-applied because every child control was just replaced.
        CERPAppearance.Set(Me, False)

        Me.PanelThread.ResumeLayout(True)
    End Sub

    Protected Sub UpdateStatus()
        If Me.m_status = ThreadStatus.ShowLoading Then
            Me.SocialThreadLoading1.Show()
            Me.lblMustSave.Hide()
            Me.linkMustSave.Hide()
            Me.PanelThread.Hide()
        ElseIf Me.m_status = ThreadStatus.ShowMustSave Then
            Me.PanelThread.Hide()
            Me.SocialThreadLoading1.Hide()
            Me.lblMustSave.Show()
            Me.linkMustSave.Show()
        ElseIf Me.m_status = ThreadStatus.SuspendDrawing Then
            Me.SuspendDrawing()
        Else
            Me.PanelThread.Show()
            Me.SocialThreadLoading1.Hide()
            Me.lblMustSave.Hide()
            Me.linkMustSave.Hide()
            Me.ResumeDrawing(True)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the rows carry the same ids as the loaded posts, in the same order.
    ''' Other fields are not compared. A row whose id cannot be converted counts as id 0.
    ''' </summary>
    Public Function ContentCompare(ByVal rows() As DataRow) As Boolean
        If Not rows.Length = Me.m_messages.Count Then
            Return False
        Else
            Dim c As Integer = 0
            For Each row As DataRow In rows
                Dim id As Integer = Conv.ToInteger(row("id"), 0)
                Dim id2 As Integer = m_messages(c).ID
                If id = id2 Then
                    c += 1
                Else
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    Protected Sub ClearControls()
        ' The controls are copied first, because Controls.Clear empties the collection that the
        ' loop below needs to unhook and dispose.
        Dim tags As New List(Of Control)
        For Each c As Control In Me.PanelThread.Controls
            tags.Add(c)
        Next

        Try
            ' Focus is moved to a separate button before the children are removed and disposed.
            Me.ButtonForFocusParking.Focus()
            Me.PanelThread.Controls.Clear()

            For Each c As Control In tags
                If TypeOf c Is SocialThreadPost Then
                    RemoveHandler CType(c, SocialThreadPost).LikeClicked, AddressOf Me.SocialThreadPost_LikeClicked
                    RemoveHandler CType(c, SocialThreadPost).ObjectClicked, AddressOf Me.SocialThreadPost_ObjectClicked
                    RemoveHandler CType(c, SocialThreadPost).ObjectDeleted, AddressOf Me.SocialThreadPost_ObjectDeleted
                    RemoveHandler CType(c, SocialThreadPost).ObjectEdited, AddressOf Me.SocialThreadPost_ObjectEdited
                    CType(c, SocialThreadPost).picUser.Dispose()
                End If

                If TypeOf c Is SocialThreadNewPost Then
                    RemoveHandler CType(c, SocialThreadNewPost).EnterPressed, AddressOf Me.SocialThreadNewPost_EnterPressed
                End If

                If TypeOf c Is SocialThreadMore Then
                    RemoveHandler CType(c, SocialThreadMore).ShowMoreEntries, AddressOf Me.SocialThreadMore_ShowMoreEntries
                End If

                c.Dispose()
            Next
        Catch e As ObjectDisposedException
        Finally
            ' Runs even if disposal fails, so m_snc never points at a removed box.
            Me.m_snc = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Empties only the data list and disposes each post's picture. The visible controls change on
    ''' the next rebuild.
    ''' </summary>
    Public Sub Clear()
        For Each item As SocialThreadPostData2 In Me.m_messages
            item.UserPic.Dispose()
        Next
        Me.m_messages.Clear()
    End Sub

    Protected Sub SocialThreadNewPost_EnterPressed(ByVal sender As System.Windows.Forms.Control)
        Dim message As String = CType(sender, SocialThreadNewPost).txtPost.Text
        ' The box is emptied before the event is raised. If a handler triggers a rebuild,
        ' UpdatePanel then finds no pending text and does not restore the sent message.
        CType(sender, SocialThreadNewPost).txtPost.Text = ""
        RaiseEvent NewPostCreated(Me, message)
    End Sub

    Protected Sub SocialThreadMore_ShowMoreEntries(ByVal sender As Control)
        ' Shows ten more posts per click. For example, a limit of 5 becomes 15 and the feed is
        ' rebuilt at the same scroll position with painting frozen.
        Me.m_maxcount += 10
        Dim scrollpos As Integer = Me.PanelThread.AutoScrollPosition.Y
        Me.SuspendDrawing()
        Me.UpdatePanel()
        Me.PanelThread.AutoScrollPosition = New Point(0, scrollpos * -1)
        Me.ResumeDrawing(True)
    End Sub

    Protected Sub SocialThreadPost_LikeClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objecttype As String, ByVal objectschema As String, ByVal newstate As Boolean)
        Me.Cursor = Cursors.WaitCursor

        ' Stores the like state for the activity id through the stored procedure. UpdateRequest
        ' then lets the owner reload the feed.
        Dim sql As String = CERPApplication.Instance.ContentDatabase.CreateExecCommand("exec cerp_userconf.xupd_activity_like", _
                                                                                 id, newstate)
        CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(sql, LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Readonly)
        RaiseEvent UpdateRequest(Me)

        Me.Cursor = Cursors.Default
    End Sub

    Protected Sub SocialThreadPost_ObjectClicked(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
        Try
            ' Only social posts and workflow system posts are resolved, to the first object they
            ' refer to. Any other activity type leaves obj as Nothing and the handler returns
            ' without raising OpenObject.
            Dim act As Activity = Activity.LoadActivity(id)

            Dim obj As ActivityMember = Nothing
            If TypeOf act Is ActivitySocialPost Then
                obj = CType(act, ActivitySocialPost).Regarding.Values(0)
            End If
            If TypeOf act Is ActivitySystemPostWorkflow Then
                obj = CType(act, ActivitySystemPostWorkflow).Regarding.Values(0)
            End If

            If obj Is Nothing Then
                Exit Sub
            End If

            RaiseEvent OpenObject(obj.ObjectID, obj.ObjectType)

        Catch ex As LibDatabase.CERPDatabaseException
            ' Database errors are shown to the user. Any other exception ends the handler without
            ' a message.
            ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "", "Fehler", True)
        Catch ex As Exception

        End Try
    End Sub

    Protected Sub SocialThreadPost_ObjectDeleted(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String)
        Me.Cursor = Cursors.WaitCursor

        Me.SuspendDrawing()

        Try
            Dim sql As String = "exec cerp_userconf.xdel_activity " & id.ToString
            CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand(sql, LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Readonly)

            ' The rebuild still uses m_messages, which this handler does not change. The deleted
            ' post goes away only when the owner responds to UpdateRequest and refills the list.
            Me.UpdatePanel()
        Catch
            ' On failure the cursor is reset before the exception is rethrown, and Finally still
            ' re-enables painting.
            Me.Cursor = Cursors.Default
            Throw
        Finally
            Me.ResumeDrawing()
        End Try

        RaiseEvent UpdateRequest(Me)

        Me.Cursor = Cursors.Default
    End Sub

    Protected Sub SocialThreadPost_ObjectEdited(ByVal sender As SocialThreadPost, ByVal id As Integer, ByVal objectid As Integer, ByVal objecttype As String, ByVal text As String)
        Me.Cursor = Cursors.WaitCursor

        Me.SuspendDrawing()

        Try
            ' Saved as its activity: xupd_activity takes all fields of the activity, of which only
            ' the text changes here.
            Dim act As Activity = Activity.LoadActivity(id)
            ' Only the text is replaced; all other fields keep the values just loaded.
            act.Text = text
            act.Save()

            Me.UpdatePanel()
        Catch
            Me.Cursor = Cursors.Default
            Throw
        Finally
            Me.ResumeDrawing(True)
        End Try

        RaiseEvent UpdateRequest(Me)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Windows message that turns a window's repainting off (wParam zero) or back on (non-zero).
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = 11

    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, _
        ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Stops the control from repainting until ResumeDrawing is called. Every call must be paired
    ''' with a resume, or the control stays frozen. Failures are ignored.
    ''' </summary>
    Public Sub SuspendDrawing()
        Try
            SendMessage(Me.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends -1 as the non-zero flag to turn repainting back on. A forced refresh repaints anything
    ''' that changed while frozen.
    ''' </summary>
    Public Sub ResumeDrawing(Optional ByVal forcerefresh As Boolean = False)
        Try
            SendMessage(Me.Handle, WM_SETREDRAW, -1, 0)
            If forcerefresh Then
                Me.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SuspendDrawing(ByVal hwnd As IntPtr)
        Try
            SendMessage(hwnd, WM_SETREDRAW, 0, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the parameterless overload, this one lets exceptions from the call propagate.
    ''' </summary>
    Public Sub ResumeDrawing(ByVal hwnd As IntPtr, Optional ByVal forcerefresh As Boolean = False)
        SendMessage(hwnd, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            Me.Refresh()
        End If
    End Sub

    Private Sub PanelThread_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelThread.Scroll
        ' Repaints the whole panel on every scroll step.
        Me.PanelThread.Refresh()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub linkMustSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkMustSave.LinkClicked
        ' Asks the owner to save, which the must-save view offers before the feed can be used.
        RaiseEvent SaveRequest()
    End Sub

    Private Sub linkMustSave_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkMustSave.LinkClicked

    End Sub
End Class

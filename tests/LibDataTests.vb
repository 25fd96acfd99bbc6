Imports System.Runtime.Remoting.Messaging
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The data jobs of part 001 through its own calls, against the SQL Server stand-in (CERP_TEST_SQLSERVER) and the
''' local mail server (tools/start-mail.sh): sending mail, the mail client's folders and messages, activities, the
''' SQL file storage and the services. The library reaches the running application through CERPApplication.Instance:
''' here the test's database, the user sa (id 1), its user rows and the value lists the caller hands in.
''' </summary>
Public Class LibDataTests
    Implements IDisposable

    Private ReadOnly m_db As CERPSqlDatabase
    Private ReadOnly m_app As TestApplication
    Private ReadOnly m_prev As ICERPApplication = CERPApplication.Instance

    Private Class TestApplication
        Inherits Runtime.Remoting.Proxies.RealProxy
        Public Db As CERPSqlDatabase
        Public ReadOnly User As New UserInfo With {.ID = 1, .UserSystemName = "sa", .UsernameFull = "Administrator"}
        Public ReadOnly ValueLists As New Dictionary(Of String, CERPSqlDataObject)
        Public CacheManager As FileStorageCacheManager
        Public ReadOnly Customization As New ApplicationCustomization
        Public ReadOnly Opened As New List(Of String)
        Public Sub New(db As CERPSqlDatabase)
            MyBase.New(GetType(ICERPApplication))
            Me.Db = db
        End Sub
        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim c = CType(msg, IMethodCallMessage)
            Dim r As Object = Nothing
            Select Case c.MethodName
                Case "get_ContentDatabase", "get_MasterDatabase" : r = Db
                Case "get_UserInfo" : r = User
                Case "get_Customization" : r = Customization
                Case "get_ApplicationShortName" : r = "DispoCalcTests"
                Case "GetFileStorageCacheManager" : r = CacheManager
                Case "OpenObjectWindow" : Opened.Add(c.Args(0) & " " & CStr(c.Args(1)))
                Case "get_ValueList" : r = ValueLists(CStr(c.Args(0)))
                Case "GetUserData" : r = LibFilestorageTests.Sql("select *, '' as usermail_signatur from cerp_admin.cerpuser where " & If(TypeOf c.Args(0) Is Integer, "id", "usersystemname") & " = @p0", c.Args(0)).Rows.Cast(Of DataRow).FirstOrDefault
            End Select
            Return New ReturnMessage(r, Nothing, 0, c.LogicalCallContext, c)
        End Function
    End Class

    Public Sub New()
        ' a tracer of its own: another test class's may write to a folder that it has removed
        CERPTracing.Initialize("libdatatests", TempDirs.CreateLocalTempDir())
        m_db = Connect()
        m_app = New TestApplication(m_db)
        CERPApplication.Instance = CType(m_app.GetTransparentProxy(), ICERPApplication)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CERPApplication.Instance = m_prev
        m_db.Dispose()
    End Sub

    Private Shared Function Env(name As String) As String
        Return Environment.GetEnvironmentVariable(name)
    End Function

    ' the mail connector's settings, as the program has them from its content database
    Friend Shared Sub SetMailSettings(db As CERPSqlDatabase)
        For Each k In {"smsserver", "smsserver_port", "useglobalcredentials", "usedefaultcredentials", "global_username", "global_password", "enablessl"}
            db.PreloadedSettings("system.mailconnector." & k) = ""
        Next
        db.PreloadedSettings("system.mailconnector.server") = Env("MAIL_HOST")
        db.PreloadedSettings("system.mailconnector.server_port") = Env("MAIL_SMTP_PORT")
    End Sub

    <Fact>
    Public Sub MailConnector_DeliversNetMailMessageOnce()
        SetMailSettings(m_db)
        Dim rcpt As String = "n" & Guid.NewGuid.ToString("N")
        Dim done As New Threading.ManualResetEventSlim, err As Exception = Nothing
        Call New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.DotNetMailMessage, New Net.Mail.MailMessage("dispocalc@localhost", rcpt & "@localhost", "Einmal", "Inhalt")).Send(MailConnector.Modes.Background_Silent,
            Sub(m, ex)
                If ex IsNot Nothing Then err = ex
                If m Is Nothing Then done.Set()
            End Sub)
        Assert.True(done.Wait(60000), "the mail connector did not finish")
        Assert.Null(err)
        Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(Env("MAIL_DIR"), "mail", rcpt, "Maildir", "new")))
    End Sub

    ''' <summary>In Foreground mode an error shows in the status window, and the call returns once it is closed.</summary>
    <Fact>
    Public Sub MailConnector_ForegroundErrorReturnsWhenStatusWindowIsClosed()
        SetMailSettings(m_db)
        Dim shown As String = Nothing
        Using t As New Timer With {.Interval = 500, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of WinMailConnectorSendStatus).Where(Function(x) x.PanelOK.Visible).ToList
                                       shown = CStr(f.gridTasks.GetRow(0).Cells("status").Value)
                                       f.PanelOK.Controls.OfType(Of Button).Single.PerformClick()
                                   Next
                               End Sub
            ' no recipient: SmtpClient refuses the message
            Call New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.DotNetMailMessage, New Net.Mail.MailMessage With {.From = New Net.Mail.MailAddress("dispocalc@localhost"), .Subject = "Leer"}).Send(MailConnector.Modes.Foreground)
        End Using
        Assert.False(String.IsNullOrEmpty(shown))
    End Sub

    ''' <summary>The mail client syncs an account's folders and messages over IMAP into the schema and lists them from there.</summary>
    <Fact>
    Public Sub MailClient_ListsFoldersAndMessagesOfAccountAfterSync()
        Dim user As String = "c" & Guid.NewGuid.ToString("N")
        Using smtp As New Net.Mail.SmtpClient(Env("MAIL_HOST"), CInt(Env("MAIL_SMTP_PORT")))
            smtp.Send("sender@localhost", user & "@localhost", "Abgleich " & user, "Inhalt")
        End Using
        ' the client lists the subscribed folders, as the user has them in any mail program
        Using imap As New MailKit.Net.Imap.ImapClient
            imap.Connect(Env("MAIL_HOST"), CInt(Env("MAIL_IMAP_PORT")), MailKit.Security.SecureSocketOptions.None)
            imap.Authenticate(user, Env("MAIL_PASSWORD"))
            imap.Inbox.Subscribe()
            imap.GetFolder(imap.PersonalNamespaces(0)).Create("Kunde's", True).Subscribe()
        End Using
        LibFilestorageTests.Sql("update cerp_userconf.mailclient_accounts set is_disabled = 1; insert into cerp_userconf.mailclient_accounts (accountname, servername, serverport, username, password, is_default) values (@p0, @p1, @p2, @p0, @p3, 1)",
                                user, Env("MAIL_HOST"), CInt(Env("MAIL_IMAP_PORT")), Env("MAIL_PASSWORD"))
        RunOnUIThread(Async Function()
                          Using mc As New MailClient(False) With {.SilentOnException = True}
                              Await mc.UpdateAccounts()
                              Dim acc As MailClientAccount = mc.CurrentAccount
                              Assert.Equal(user, acc.AccountName)
                              Await acc.SyncFolders()
                              ' a folder name with an apostrophe is synced and selected like any other
                              Assert.Null(acc.LastSyncException)
                              acc.SelectFolder("Kunde's")
                              Await acc.SyncMessages()
                              Assert.Null(acc.LastSyncException)
                              Assert.Contains("Posteingang", mc.FolderHierarchy.Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString))
                              acc.SelectFolder("INBOX")
                              Dim msg As DataRow = acc.Messages.GetFirstTableSelect.Single
                              Assert.Equal("Abgleich " & user, msg("subject"))
                              Assert.Contains("sender@localhost", msg("sender").ToString)
                          End Using
                      End Function)
    End Sub

    ' Loads the activity as another session would: through a new connection.
    Private Function LoadThroughNewConnection(id As Integer) As Activity
        Using db2 = Connect()
            m_app.Db = db2
            Try
                Return Activity.LoadActivity(id)
            Finally
                m_app.Db = m_db
            End Try
        End Using
    End Function

    <Fact>
    Public Sub Activity_AppointmentWithTwoMembersIsSavedLoadedAndDeleted()
        m_app.ValueLists("activitiescategories") = m_db.GetData("select 4 as id, 2 as activitytype, 1 as isdefault")
        Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.Appointment)
        act.Subject = "Besprechung"
        act.Location = "Raum 1"
        act.InsertMember(2, "user", Activity.ActivityMemberTypes.Attendee_Required)
        act.InsertMember(3, "user", Activity.ActivityMemberTypes.Attendee_Optional)
        act.Save()

        Dim loaded As Activity = LoadThroughNewConnection(act.ID)
        Assert.IsType(Of ActivityAppointment)(loaded)
        Assert.Equal({"Besprechung", "Raum 1", "4"}, {loaded.Subject.ToString, loaded.Location.ToString, loaded.CategoryID.ToString})
        Assert.Equal({"1 Administrator", "4 Müller, Maria", "8 Schmidt, Thomas"}, loaded.Members.Values.Select(Function(m) CInt(m.MemberType) & " " & m.MemberName).OrderBy(Function(s) s))

        ' removed as the social thread removes a post
        m_db.ExecuteScalarCommand("exec cerp_userconf.xdel_activity " & act.ID, CERPSqlDatabase.ConnectionModes.Default)
        Assert.Throws(Of DataException)(Function() Activity.LoadActivity(act.ID))
    End Sub

    ''' <summary>An announcement whose stored message carries an attachment keeps it when its body is set.</summary>
    <Fact>
    Public Sub Activity_AnnouncementBodySetKeepsTheAttachment()
        Dim act As New ActivityAnnouncement
        act.Text = String.Join(vbCrLf, {"MIME-Version: 1.0", "Content-Type: multipart/mixed; boundary=""b""", "", "--b", "Content-Type: text/html; charset=utf-8", "", "<p>alt</p>",
                                        "--b", "Content-Type: text/plain; name=""liste.txt""", "Content-Disposition: attachment; filename=""liste.txt""", "", "eins", "--b--", ""})
        act.BodyHTML = "neu"
        Using m = MailHelper.GetMailBeeMessageFromMimeString(act.Text.ToString)
            Assert.Contains("neu", m.BodyHtmlText)
            Assert.Equal({"liste.txt"}, m.Attachments.Where(Function(a) Not a.IsInline).Select(Function(a) a.Filename))
        End Using
    End Sub

    ''' <summary>An appointment opened in its window and closed without input keeps its times: nothing is asked.</summary>
    <Fact>
    Public Sub Activity_AppointmentWindowClosedWithoutInputKeepsItsTimes()
        m_app.ValueLists("activitiescategories") = m_db.GetData("select 4 as id, 2 as activitytype, 1 as isdefault, 'Termin' as category, 255 as color, 0 as ismultiview, 0 as ispoll, null as workflow_state_next, null as objecttype")
        Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.Appointment)
        act.Date_Start = #6/5/2024 10:00#
        act.Date_End = #6/5/2024 11:30#
        act.Save()
        act.Open()
        Dim asked As String = Nothing
        Using t As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   Dim box = Application.OpenForms.OfType(Of Quavitix.CERP.LibSystem.MessageBox).SingleOrDefault
                                   If box IsNot Nothing Then asked = box.Prompt : box.Close()
                               End Sub
            Dim win = Application.OpenForms.OfType(Of WinActivityAppointment).Single
            Application.DoEvents()
            win.Close()
        End Using
        Assert.Null(asked)
        Assert.Equal({#6/5/2024 10:00#, #6/5/2024 11:30#}, {act.Date_Start, act.Date_End})
    End Sub

    ''' <summary>An entry of an SMS's or an e-mail's regarding list, then one of its recipients, that the user opens (double click) is opened once.</summary>
    <Fact>
    Public Sub Activity_RegardingEntryAndRecipientOpenOnce()
        For Each kind In {(Activity.ActivityTypes.SMS, Activity.ActivityMemberTypes.SMSTo, "lstSMSTo"), (Activity.ActivityTypes.EMail, Activity.ActivityMemberTypes.EMailTo, "lstEMailTo")}
            m_app.Opened.Clear()
            m_app.ValueLists("activitiescategories") = m_db.GetData("select 4 as id, " & CInt(kind.Item1) & " as activitytype, 1 as isdefault, 'SMS' as category, 255 as color, 0 as ismultiview, 0 as ispoll, null as workflow_state_next, null as objecttype")
            Dim act As Activity = Activity.CreateActivity(kind.Item1)
            act.InsertMember(2, "user", Activity.ActivityMemberTypes.Regarding)
            act.InsertMember(3, "user", kind.Item2)
            act.Open()
            Dim win = Application.OpenForms.OfType(Of WinActivity).Single
            Try
                For Each list In {"lstRegarding", kind.Item3}
                    Dim lv = CType(ConsoleSaveTests.Member(ConsoleSaveTests.Member(win, list), "lstMembers"), ListView)
                    lv.Items(0).Selected = True
                    GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lv, {EventArgs.Empty})
                Next
                Assert.Equal({"user 2", "user 3"}, m_app.Opened)
            Finally
                win.Dispose()
            End Try
        Next
    End Sub

    ''' <summary>A post that its user edits in the social thread is stored with the new text; one that the user removes is gone.</summary>
    <Fact>
    Public Sub SocialThread_OwnPostEditedIsStoredAndRemovedIsGone()
        m_app.ValueLists("activitiescategories") = m_db.GetData("select 4 as id, 8 as activitytype, 1 as isdefault")
        Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.SocialPost)
        act.Text = "Erster Beitrag"
        act.Save()
        Using f As New Form, st As New SocialThread With {.Dock = DockStyle.Fill}
            f.Controls.Add(st)
            f.Show()
            st.AddSocialPost(LibFilestorageTests.Sql("select id, date_start, '' as owner, text, null as like_username, null as like_usersystemname, cast(null as int) as ownerid from cerp_userconf.activities where id = @p0", act.ID).Rows(0))
            Dim choose = Sub(key As String)
                             st.Update()
                             Dim post = CType(ConsoleSaveTests.Member(st, "PanelThread"), Control).Controls.OfType(Of Quavitix.CERP.LibControls.SocialThreadPost).Single
                             Dim menu = CType(ConsoleSaveTests.Member(post, "ctxEditPost"), Janus.Windows.UI.CommandBars.UIContextMenu)
                             GetType(ContextMenuStrip).GetMethod("OnOpening", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu, {New ComponentModel.CancelEventArgs})
                             menu.Items(menu.Commands.IndexOf(menu.Commands(key))).PerformClick()
                         End Sub
            ConsoleSaveTests.OnDialog(Of Quavitix.CERP.LibControls.WinFloatingTextBox)(Sub(w)
                                                                                         CType(ConsoleSaveTests.Member(w, "txtEdit"), Control).Text = "Geändert"
                                                                                         w.DialogResult = DialogResult.OK
                                                                                     End Sub)
            choose("editpost")
            Assert.Equal("Geändert", LibFilestorageTests.Sql("select text from cerp_userconf.activities where id = @p0", act.ID).Rows(0)(0))
            ConsoleSaveTests.OnDialog(Of Quavitix.CERP.LibSystem.MessageBox)(Sub(box) box.DialogResult = DialogResult.Yes)
            choose("deletepost")
            Assert.Empty(LibFilestorageTests.Sql("select id from cerp_userconf.activities where id = @p0", act.ID).Rows)
        End Using
    End Sub

    ''' <summary>A date typed in short into a CERPCalendarCombo is read once on Enter and the focus moves on; after '99' and
    ''' Enter it warns and keeps the focus; a date typed is read as the user leaves the box; the null button empties the box
    ''' and its ticked check box takes the shown date again; under a month-first UI culture the date is read day first too.</summary>
    <Fact>
    Public Sub CalendarCombo_TypedDateIsReadOnEnterOrWhenTheBoxIsLeft()
        Using f As New Form, c As New Quavitix.CERP.LibControls.CERPCalendarCombo With {.Value = #6/5/2024 10:00#, .ShowNullButton = True}, other As New TextBox With {.Top = 40}
            f.Controls.AddRange({c, other})
            f.Show()
            Dim warned As String = Nothing, parsed As Integer = 0
            AddHandler c.ValueParsedAndChanged, Sub() parsed += 1
            ConsoleSaveTests.OnDialog(Of Quavitix.CERP.LibSystem.MessageBox)(Sub(box)
                                                                     warned = box.Prompt
                                                                     box.Close()
                                                                 End Sub)
            For Each typed In {"241224", "99"}
                c.Focus()
                f.ActiveControl.Text = typed
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ActiveControl, {New KeyEventArgs(Keys.Enter)})
                ' the Tab that Enter sends
                other.Focus()
                Assert.Equal(typed = "241224", other.Focused)
            Next
            Assert.Equal(1, parsed)
            Dim until = Date.Now.AddSeconds(5)
            Do While warned Is Nothing AndAlso Date.Now < until
                Application.DoEvents()
            Loop
            Assert.Equal(#12/24/2024#, c.Value)
            Assert.StartsWith("Das eingegebene Datum ist ungültig", warned)
            c.Focus()
            f.ActiveControl.Text = "311225"
            other.Focus()
            Assert.Equal(#12/31/2025#, c.Value)
            c.Controls.OfType(Of Button).Single.PerformClick()
            Assert.Equal(DBNull.Value, c.BindableValue)
            c.Checked = True
            Assert.Equal(#12/31/2025#, c.BindableValue)
            ' under a month-first UI culture the short date is still read day first
            Dim ui = Threading.Thread.CurrentThread.CurrentUICulture
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
            Try
                c.Focus()
                f.ActiveControl.Text = "241224"
                other.Focus()
                Assert.Equal(#12/24/2024#, c.Value)
            Finally
                Threading.Thread.CurrentThread.CurrentUICulture = ui
            End Try
        End Using
    End Sub

    ''' <summary>A note's attachment is stored with its file and read back from the database.</summary>
    <Fact>
    Public Sub Activity_NoteWithAttachmentIsSavedAndItsFileReadBack()
        m_app.ValueLists("activitiescategories") = m_db.GetData("select 1 as id, 0 as activitytype, 0 as isdefault")
        Dim file As String = IO.Path.Combine(TempDirs.CreateLocalTempDir(), "brief.txt")
        IO.File.WriteAllText(file, "Anhang")
        Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.Note)
        act.Subject = "Notiz"
        act.Text = "Text der Notiz"
        act.InsertAttachment(file)
        act.Save()

        Dim loaded As Activity = LoadThroughNewConnection(act.ID)
        Assert.Equal("Text der Notiz", loaded.Text)
        Assert.Equal("brief.txt", loaded.Attachments.Values.Single.AttachmentName)
        ' a copy reads the stored file
        Assert.Equal("Anhang", IO.File.ReadAllText(loaded.Copy().Attachments.Values.Single.AttachmentNewFilePointer))
    End Sub

    ''' <summary>A task delegated to another user and closed by that user gives its creator a desktop notice.</summary>
    <Fact>
    Public Sub Activity_TaskClosedByItsOwnerNotifiesTheCreator()
        Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.Task)
        act.Subject = "Angebot " & Guid.NewGuid.ToString("N")
        act.InsertMember(2, "user", Activity.ActivityMemberTypes.Owner)
        act.Save()

        m_app.User.ID = 2
        Dim loaded As Activity = LoadThroughNewConnection(act.ID)
        Assert.Equal("Müller, Maria", loaded.Owner.Values.Single.MemberName)
        loaded.Flag_Closed = True
        loaded.Save()
        Assert.Equal(1, LibFilestorageTests.Sql("select * from cerp_userconf.desktopnotifications where usersystemname = 'sa' and notificationkey = 'activity.delegatedclosed' and message like '%' || @p0 || '%'", act.Subject).Rows.Count)
    End Sub

    ''' <summary>
    ''' A storage in the database lists its partition; a file is added, listed, checked out into the local cache,
    ''' changed there, checked in and read back with its name and new content.
    ''' </summary>
    <Fact>
    Public Sub FileStorage_FileIsAddedCheckedOutChangedCheckedInAndReadBack()
        m_app.CacheManager = New FileStorageCacheManager
        Dim fs As FileStorage = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "order", New Random().Next(100000, 999999), "")
        Assert.Equal("Dokumente", fs.ObjectReadableName)
        Dim src As String = IO.Path.Combine(TempDirs.CreateLocalTempDir(), "angebot.txt")
        IO.File.WriteAllText(src, "Entwurf")
        fs.AddSingleFile(src, "")
        Dim f As FileStorageFile = CType(fs.GetItems(New FileStorageQuery("", "type = 'file'")).Single, FileStorageFile)
        Assert.Equal("angebot.txt", f.Name)

        Dim cached As Quavitix.TORNEVEL.LibApplication.FileStorageCacheFile = fs.CheckoutItem(f)
        Assert.Equal("sa", fs.GetItemByUniqueId(f.UniqueId.ToString).Flag_CheckedOut)
        ' its local copy deleted, the file is checked out again and "open local" chosen: a new copy is made once
        IO.File.Delete(cached.FileCachedPath)
        Dim asked As Integer = 0
        Using t As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   Dim w = Application.OpenForms.OfType(Of WinFilestorageCacheManagerAlreadyCheckedOut).FirstOrDefault
                                   If w Is Nothing OrElse w.DialogResult <> DialogResult.None Then Return
                                   asked += 1
                                   w.DialogResult = If(asked = 1, DialogResult.OK, DialogResult.Cancel)
                               End Sub
            cached = fs.CheckoutItem(f)
        End Using
        Assert.Equal(1, asked)
        Assert.Equal("Entwurf", IO.File.ReadAllText(cached.FileCachedPath))
        IO.File.WriteAllText(cached.FileCachedPath, "Endfassung")
        fs.CheckinItem(f)
        Dim back As FileStorageItem = fs.GetItemByUniqueId(f.UniqueId.ToString)
        Assert.Equal("angebot.txt", back.Name)
        Assert.Equal("Endfassung", Text.Encoding.UTF8.GetString(fs.ReadItem(f.UniqueId.ToString)))
        Assert.True(IsDBNull(back.Flag_CheckedOut))
        ' the item properties' follow-up (with its time) is saved; its empty valid-until stays empty
        CType(back, FileStorageFile).FollowUpDate = #12/24/2024 14:30#
        fs.SaveItemsProperties({back}, FileStorage.MetadataSave.FollowUpDate Or FileStorage.MetadataSave.ValidUntil)
        Dim saved = CType(fs.GetItemByUniqueId(f.UniqueId.ToString), FileStorageFile)
        Assert.Equal({#12/24/2024 14:30#, DBNull.Value}, {saved.FollowUpDate, saved.ValidUntil})
    End Sub

    ''' <summary>
    ''' The properties window of two files shows the first one's dates: OK with nothing changed leaves each its own.
    ''' </summary>
    <Fact>
    Public Sub FileStorage_PropertiesOfTwoFilesKeepEachFilesDates()
        Dim id As Integer = New Random().Next(100000, 999999), dir As String = TempDirs.CreateLocalTempDir()
        Dim fs As FileStorage = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "order", id, "")
        For Each n In {"a.txt", "b.txt"}
            IO.File.WriteAllText(IO.Path.Combine(dir, n), n)
            fs.AddSingleFile(IO.Path.Combine(dir, n), "")
        Next
        Dim files = fs.GetItems(New FileStorageQuery("", "type = 'file'")).Cast(Of FileStorageFile).OrderBy(Function(f) f.Name).ToArray
        files(0).FollowUpDate = #12/24/2024 14:30#
        files(1).ValidUntil = #1/31/2025 18:00#
        fs.SaveItemsProperties(files, FileStorage.MetadataSave.FollowUpDate Or FileStorage.MetadataSave.ValidUntil)
        Using t As New Timer With {.Interval = 500, .Enabled = True}
            AddHandler t.Tick, Sub() Application.OpenForms.OfType(Of WinFileStorageItemProperties).SingleOrDefault?.AcceptButton.PerformClick()
            fs.SetProperties(files, Nothing)
        End Using
        Dim r = LibFilestorageTests.Sql("select followupdate, validuntil from cerp_userconf.filestorage where objectid = @p0 and type = 'file' order by name", id).Rows
        Assert.Equal({#12/24/2024 14:30#, DBNull.Value, DBNull.Value, #1/31/2025 18:00#}, {r(0)(0), r(0)(1), r(1)(0), r(1)(1)})
    End Sub

    ''' <summary>A link in the storage shows its name without the link marker and stays a link under its stored name.</summary>
    <Fact>
    Public Sub FileStorage_LinkShowsItsNameAndStaysALink()
        Dim fs As FileStorage = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "order", New Random().Next(100000, 999999), "")
        Dim src As String = IO.Path.Combine(TempDirs.CreateLocalTempDir(), "Handbuch.pdf.{0d42b982-cf1b-470d-86e3-00953ceb00fb}")
        IO.File.WriteAllText(src, "")
        fs.AddSingleFile(src, "")
        Dim link As FileStorageItem = fs.GetItems(New FileStorageQuery("", "type = 'file'")).Single
        Assert.Equal("Handbuch.pdf", link.GetDisplayName())
        Assert.True(link.Islink)
        Assert.Equal(IO.Path.GetFileName(src), link.Name)
    End Sub

    <Fact>
    Public Sub DocumentManager_SelectTemplateWindowListsStoredTemplate()
        Dim tpl As String = Guid.NewGuid.ToString
        LibFilestorageTests.Sql("insert into global.documents_templates (template_guid, template_name, template_type, template_objecttypes) values (@p0, 'Angebot', 'docx', 'offer')", tpl)
        Dim listed As New List(Of String)
        ' The window puts WinForms' synchronization context on this thread. The manager's own database (it disposes the
        ' one it is given) ends its server check only after the test; xunit would post its wait for that to the window's
        ' context and wait forever, so the old one is put back at the end.
        Dim sync As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Try
            Using dm As New Quavitix.CERP.LibFilestorage.DocumentManagerBase(TempDirs.CreateLocalTempDir(), "offer", Nothing, Sub(d) Return, Connect(), Nothing, Nothing, New Quavitix.CERP.LibFilestorage.WinDocumentManagerSelectTemplateBase),
                  t As New Timer With {.Interval = 1000, .Enabled = True}
                ' the window lists the templates of the object type; the timer reads the list and cancels
                AddHandler t.Tick, Sub()
                                       Dim dlg = Application.OpenForms.OfType(Of Quavitix.CERP.LibFilestorage.WinDocumentManagerSelectTemplateBase).SingleOrDefault
                                       If dlg Is Nothing Then Return
                                       listed.AddRange(dlg.gridTemplates.GetRows.Where(Function(r) r.RowType = Janus.Windows.GridEX.RowType.Record).Select(Function(r) r.Cells("template_guid").Value.ToString))
                                       dlg.Close()
                                   End Sub
                Assert.Null(dm.CreateDoc())
            End Using
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(sync)
        End Try
        Assert.Contains(tpl, listed)
    End Sub

    ' The desktop notices of the current user after the given one, as "key: message"; without one, the last notice's id.
    Private Shared Function Notices(Optional after As Integer = -1) As String()
        Return LibFilestorageTests.Sql(If(after < 0, "select coalesce(max(id), 0) from cerp_userconf.desktopnotifications",
            "select notificationkey || ': ' || message from cerp_userconf.desktopnotifications where usersystemname = 'sa' and id > @p0 order by id"), after).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray
    End Function

    ''' <summary>The licence service, as a caller that keeps its process (it would end it with code 12).</summary>
    Private Class LicenseServiceKeepingProcess
        Inherits LicenseService
        Public Overrides ReadOnly Property ExitOnError As Boolean = False
    End Class

    ''' <summary>
    ''' Without a licence the licence service gives its start notice and then ends with its error: the licence that
    ''' it reads the seats from is not there.
    ''' </summary>
    <Fact>
    Public Sub LicenseService_WithoutLicenceEndsWithItsErrorAfterTheStartNotice()
        Dim since As Integer = CInt(Notices().Single)
        Dim shown As Exception = Nothing
        Dim svc As New LicenseServiceKeepingProcess With {.Tracer = CERPTracing.GetInstance}
        Using t As New Timer With {.Interval = 200, .Enabled = True}
            ' the service shows its error in a dialog on its own thread: read it and close it there
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of CERPExceptionDialog).ToList
                                       shown = f.CurrentException
                                       f.BeginInvoke(Sub() f.Close())
                                   Next
                               End Sub
            svc.ThreadStart()
            Pump(Function() shown IsNot Nothing AndAlso Not svc.IsRunning)
        End Using
        Assert.False(svc.IsRunning)
        Assert.IsType(Of NullReferenceException)(shown.InnerException)
        Assert.Equal({"service.startup: Der Dienst 'License Service' wurde gestartet.", "service.shutdownerror: Der Dienst 'License Service' wurde unerwartet beendet."}, Notices(since))
    End Sub

    <Fact>
    Public Sub BackupService_RefusesWithoutLicenceAndSaysSo()
        Dim since As Integer = CInt(Notices().Single)
        Dim svc As New BackupService With {.Tracer = CERPTracing.GetInstance}
        Dim traced As New List(Of String)
        Dim cb As Guid = CERPTracing.GetInstance.RegisterCallBack(Sub(ds) traced.Add(ds.Tables(0).Rows(0)("message").ToString))
        Try
            svc.ThreadStart()
        Finally
            CERPTracing.GetInstance.UnregisterCallback(cb)
        End Try
        Assert.False(svc.IsRunning)
        Assert.Empty(Notices(since))
        Assert.Contains(traced, Function(m) m.StartsWith("BackupService: Dieser Dienst kann nur gestartet werden, wenn er für diese Installation lizensiert ist."))
    End Sub

    ''' <summary>The telephony service starts, gives its notice, is refused for want of a licence and stops.</summary>
    <Fact>
    Public Sub TapiService_StartsAndStopsRefusedWithoutLicence()
        Dim since As Integer = CInt(Notices().Single)
        Dim svc As New TAPIService With {.Tracer = CERPTracing.GetInstance}
        svc.ThreadStart()
        Pump(Function() Notices(since).Length = 2 AndAlso Not svc.IsRunning)
        Assert.False(svc.IsRunning)
        Assert.Equal({"service.startup: Der Dienst '" & svc.ServiceName & "' wurde gestartet.", "service.shutdownerror: Für den Dienst '" & svc.ServiceName & "' ist keine gültige Lizenz verfügbar. Der Dienst kann daher nicht gestartet werden."}, Notices(since))
    End Sub

    ''' <summary>A service that ends at work, after its start notice.</summary>
    Private Class ServiceEndingAtWork
        Inherits ServiceGeneric
        Protected Overrides Sub ThreadDoWork()
            Threading.Thread.Sleep(1000)
        End Sub
    End Class

    ''' <summary>Waiting for a command that a running service never completes returns when the service ends.</summary>
    <Fact>
    Public Sub Service_WaitForCommandReturnsWhenTheServiceEnds()
        Dim svc As New ServiceEndingAtWork With {.Tracer = CERPTracing.GetInstance}
        svc.ThreadStart()
        Pump(Function() svc.IsRunning)
        Dim wait = Threading.Tasks.Task.Run(Sub() svc.WaitForCommand("manualbackuprequest"))
        Assert.True(wait.Wait(15000))
        Assert.False(svc.IsRunning)
    End Sub

    ''' <summary>
    ''' The scanner window opens for a storage; a scan tells that no scanner is there (the TWAIN stand-in has none),
    ''' and its Close command returns to the caller without a file.
    ''' </summary>
    <Fact>
    Public Sub Scanner_WindowSaysNoScannerIsThereAndClosesWithoutFile()
        m_app.CacheManager = New FileStorageCacheManager
        Dim fs As FileStorage = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "order", New Random().Next(100000, 999999), "")
        Dim said As String = Nothing, scanned As Boolean
        Using t As New Timer With {.Interval = 500, .Enabled = True}
            ' first a scan (its message box is read and closed), then the window's Close command
            AddHandler t.Tick, Sub()
                                   Dim win = Application.OpenForms.OfType(Of WinScanner).SingleOrDefault
                                   Dim box = Application.OpenForms.OfType(Of Quavitix.CERP.LibSystem.MessageBox).SingleOrDefault
                                   If box IsNot Nothing Then
                                       said = box.Prompt
                                       box.Close()
                                   ElseIf win IsNot Nothing AndAlso win.Enabled Then
                                       Dim cmd As String = If(scanned, "actionclose", "actionscan")
                                       scanned = True
                                       win.BeginInvoke(Sub() win.Ribbon.GetAllCommands()(cmd).PerformClick())
                                   End If
                               End Sub
            Assert.Null(Scanner.AddScanToFileStorage(fs))
        End Using
        Assert.Equal("Es ist kein TWAIN-Scanner vorhanden (no TWAIN data source is installed).", said)
    End Sub

End Class

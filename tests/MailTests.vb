Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The mail jobs of part 001 against the local mail server of tools/start-mail.sh (Dovecot for IMAP, aiosmtpd
''' for SMTP), through the MailBee stand-in (MimeKit/MailKit): the MailConnector sends a message built by
''' MailHelper over SMTP, and a mail account fetches a message over IMAP. The server's settings come from the
''' environment variables MAIL_HOST, MAIL_SMTP_PORT, MAIL_IMAP_PORT, MAIL_PASSWORD and MAIL_DIR; an e-mail
''' activity is saved on the SQL Server stand-in (CERP_TEST_SQLSERVER).
''' </summary>
Public Class MailTests

    Public Sub New()
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("mailtests", TempDirs.CreateLocalTempDir())
        Assert.False(String.IsNullOrEmpty(Env("MAIL_HOST")), "MAIL_HOST is not set (eval ""$(bash tools/start-mail.sh --env)"")")
    End Sub

    Private Shared Function Env(name As String) As String
        Return Environment.GetEnvironmentVariable(name)
    End Function

    ''' <summary>The running application as the library sees it, with only the content database.</summary>
    Private Class TestApplication
        Inherits Runtime.Remoting.Proxies.RealProxy
        Private ReadOnly m_db As CERPSqlDatabase
        ''' <summary>The application's template row of the notice that tells the password of encrypted attachments.</summary>
        Public PasswordNotice As DataRow
        Public Sub New(db As CERPSqlDatabase)
            MyBase.New(GetType(ICERPApplication))
            m_db = db
        End Sub
        Public Overrides Function Invoke(msg As Runtime.Remoting.Messaging.IMessage) As Runtime.Remoting.Messaging.IMessage
            Dim c = CType(msg, Runtime.Remoting.Messaging.IMethodCallMessage)
            Dim r As Object = Nothing
            Select Case c.MethodName
                Case "get_ContentDatabase" : r = m_db
                Case "get_UserInfo" : r = New UserInfo With {.ID = 1, .UserSystemName = "sa", .UsernameFull = "Administrator"}
                Case "GetEMailTemplate" : If CStr(c.Args(0)) = "encryptedmail_passwordnotify" Then r = New EMailTemplate(PasswordNotice)
            End Select
            Return New Runtime.Remoting.Messaging.ReturnMessage(r, Nothing, 0, c.LogicalCallContext, c)
        End Function
    End Class

    ' sends the mail as the program does in the background, waits for the end of the list and gives the last error
    Private Shared Function SendInBackground(mail As ApplicationMailMessage) As Exception
        Dim done As New Threading.ManualResetEventSlim
        Dim err As Exception = Nothing
        mail.Send(MailConnector.Modes.Background_Silent,
            Sub(m, ex)
                If ex IsNot Nothing Then err = ex
                If m Is Nothing Then done.Set()
            End Sub)
        Assert.True(done.Wait(60000), "the mail connector did not finish")
        Return err
    End Function

    <Fact>
    Public Sub MailConnector_SendsHtmlMessageWithInlineImageOverSmtp()
        Dim rcpt As String = "s" & Guid.NewGuid.ToString("N")
        Dim dir As String = TempDirs.CreateLocalTempDir()
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "logo.png"), Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mNk+M9QDwADhgGAWjR9awAAAABJRU5ErkJggg=="))
        Dim msg As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromHTML("<html><body><p>Hallo</p><img src=""logo.png""></body></html>", dir)
        msg.From = New MailBee.Mime.EmailAddress("DispoCalc <dispocalc@localhost>")
        msg.To.AddFromString(rcpt & "@localhost")
        msg.Subject = "Versand " & rcpt
        Dim prev As ICERPApplication = CERPApplication.Instance
        Dim err As Exception = Nothing
        Using db As New CERPSqlDatabase
            LibDataTests.SetMailSettings(db)
            CERPApplication.Instance = CType(New TestApplication(db).GetTransparentProxy(), ICERPApplication)
            Try
                err = SendInBackground(New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.MailBeeMailMessage, msg))
            Finally
                CERPApplication.Instance = prev
            End Try
        End Using
        Assert.Null(err)
        ' the server put it into the recipient's mailbox
        Dim mime As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(Env("MAIL_DIR"), "mail", rcpt, "Maildir", "new")).Single)
        Assert.Contains("Subject: Versand " & rcpt, mime)
        Assert.Contains("Hallo", mime)
        Assert.Contains("cid:", mime)
        Assert.Contains("Content-Disposition: inline; filename=logo.png", mime)
    End Sub


    ''' <summary>In Foreground mode the callback hears of each mail and of the end of the list, as in the background modes.</summary>
    <Fact>
    Public Sub MailConnector_ForegroundCallsBackForEachMailAndAtTheEnd()
        Dim rcpt As String = "v" & Guid.NewGuid.ToString("N")
        Dim calls As New List(Of String)
        Dim prev As ICERPApplication = CERPApplication.Instance
        Using db As New CERPSqlDatabase
            LibDataTests.SetMailSettings(db)
            CERPApplication.Instance = CType(New TestApplication(db).GetTransparentProxy(), ICERPApplication)
            Try
                ' sent as the program sends in the foreground: on its UI thread
                RunOnUIThread(Function()
                                  Call New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.DotNetMailMessage, New Net.Mail.MailMessage("dispocalc@localhost", rcpt & "@localhost", "Vordergrund", "Inhalt")).Send(MailConnector.Modes.Foreground,
                                      Sub(m, ex) calls.Add(If(m Is Nothing, "Ende", "Mail " & If(ex Is Nothing, "gesendet", ex.Message))))
                                  ' the user closes the status window, which shows the mail as sent
                                  For Each f In Application.OpenForms.OfType(Of WinMailConnectorSendStatus).ToList
                                      f.Close()
                                  Next
                                  Return Task.CompletedTask
                              End Function)
            Finally
                CERPApplication.Instance = prev
            End Try
        End Using
        Assert.Equal({"Mail gesendet", "Ende"}, calls)
    End Sub

    ''' <summary>
    ''' A .NET mail whose e-mail activity has an encrypted attachment, sent with the password, goes out once, and the
    ''' password notice of the application's template goes to the same recipient.
    ''' </summary>
    <Fact>
    Public Sub MailConnector_SendsPasswordNoticeAfterNetMailWithEncryptedAttachment()
        Dim rcpt As String = "e" & Guid.NewGuid.ToString("N")
        Dim file As String = IO.Path.Combine(TempDirs.CreateLocalTempDir(), "angebot.pdf")
        IO.File.WriteAllText(file, "verschlüsselt")
        Dim prev As ICERPApplication = CERPApplication.Instance
        Dim err As Exception = Nothing
        Using db As CERPSqlDatabase = Connect()
            LibDataTests.SetMailSettings(db)
            Dim app As New TestApplication(db)
            app.PasswordNotice = db.GetData("select 1 as id, 'encryptedmail_passwordnotify' as template_key, 'Kennwort' as template_name, 'Kennwort zur Mail: {PASSWORD}' as template_subject, '<p>Kennwort: {PASSWORD}</p>' as template_body, 0 as is_dontusesubject").Dataset.Tables(0).Rows(0)
            CERPApplication.Instance = CType(app.GetTransparentProxy(), ICERPApplication)
            Try
                Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.EMail, False)
                act.Subject = "Angebot"
                act.Attachment_Secret = "Geheim42"
                act.IsSendWithPassword = True
                act.InsertAttachment(file, , , , , True)
                act.Save()
                err = SendInBackground(New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.DotNetMailMessage, New Net.Mail.MailMessage("dispocalc@localhost", rcpt & "@localhost", "Angebot", "Inhalt"), act))
            Finally
                CERPApplication.Instance = prev
            End Try
        End Using
        Assert.Null(err)
        Dim mimes = IO.Directory.GetFiles(IO.Path.Combine(Env("MAIL_DIR"), "mail", rcpt, "Maildir", "new")).Select(Function(f) IO.File.ReadAllText(f)).ToList
        Assert.Equal(2, mimes.Count)
        Assert.Single(mimes, Function(m) m.Contains("Subject: Angebot"))
        Assert.Single(mimes, Function(m) m.Contains("Subject: Kennwort zur Mail: Geheim42") AndAlso m.Contains("Kennwort: Geheim42</p>"))
    End Sub

    <Fact>
    Public Sub MailClientAccount_FetchesMessageOverImap()
        Dim user As String = "f" & Guid.NewGuid.ToString("N")
        Using smtp As New Net.Mail.SmtpClient(Env("MAIL_HOST"), CInt(Env("MAIL_SMTP_PORT")))
            smtp.Send("sender@localhost", user & "@localhost", "Abruf " & user, "Inhalt " & user & vbCrLf & "Preis <5 & Rabatt")
        End Using
        ' the account row as the mail client reads it from the database
        Dim t As New DataTable
        For Each c In {"accountguid", "accountname", "authmode", "servername", "serverport", "username", "password", "is_default"}
            t.Columns.Add(c)
        Next
        Dim row As DataRow = t.Rows.Add(user, user, "Standard", Env("MAIL_HOST"), Env("MAIL_IMAP_PORT"), user, Env("MAIL_PASSWORD"), 0)
        RunOnUIThread(Async Function()
                          Using acc As New MailClientAccount(Nothing, row)
                              ' the new mailbox's first message has UID 1
                              Dim msg As MailBee.Mime.MailMessage = Await acc.SelectMessageAsync(1)
                              Assert.Equal("Abruf " & user, msg.Subject)
                              Assert.Equal("sender@localhost", msg.From.Email)
                              Assert.Contains("Inhalt " & user, msg.BodyPlainText)
                              ' shown as written: the plain text's characters are not taken as markup
                              Assert.Contains("Preis &lt;5 &amp; Rabatt", MailHelper.GetReadableDocumentHTML(msg))
                          End Using
                      End Function)
    End Sub

End Class

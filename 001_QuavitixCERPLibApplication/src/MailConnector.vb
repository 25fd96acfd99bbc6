' Sends e-mails and SMS messages held in ApplicationMailMessage objects, either on the calling
' thread or on a new background thread. Every public send entry point ends in SendMailsProc.
' SendMailsProc reads server settings from the content database and the user registry, and builds
' only the clients the batch needs: System.Net.Mail, MailBee or SMS. It then sends the messages in
' list order, with a status window unless silent mode is chosen. Each outcome goes to the
' message's activity journal, and the activity is flagged as sent and saved. An optional callback
' hears about each message and then receives one end marker. ExtractStream separately serializes a
' System.Net.Mail message into a rewound memory stream through reflection.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Net.Mail
Imports System.Reflection
Imports System.IO

''' <summary>
''' Every method is Shared, so callers never create an instance to send mail.
''' </summary>
Public Class MailConnector
    ''' <summary>
    ''' Passphrase handed to SimpleAES.Decrypt in SendMailsProc to turn the registry value
    ''' email/customsmtp_password into the custom SMTP password.
    ''' </summary>
    Public Const AESPass As String = "YOUR_AES_PASSPHRASE"
    ''' <summary>
    ''' Foreground runs SendMailsProc on the caller's thread with a status window. Background starts
    ''' a worker thread and shows the window. Background_Silent starts a worker thread and shows no
    ''' window. Only Foreground and Background_Silent are tested explicitly, so any other value
    ''' behaves like Background.
    ''' </summary>
    Public Enum Modes
        Foreground = 1
        Background = 2
        Background_Silent = 3
    End Enum
    Protected Shared m_winstatus As WinMailConnectorSendStatus
    Protected m_callback As CallbackSendFinished
    ''' <summary>
    ''' Invoked as (message, Nothing) after a successful send and as (message, exception) after a
    ''' failed one. It is invoked once more as (Nothing, Nothing) when the whole batch has been
    ''' processed. In the background modes every call arrives on the worker thread.
    ''' </summary>
    Public Delegate Sub CallbackSendFinished(dcm As ApplicationMailMessage, ex As Exception)

    ''' <summary>
    ''' Sendet eine EMail oder SMS über den konfigurierten Mailconnector.
    ''' </summary>
    ''' <param name="mail"></param>
    ''' <param name="mode"></param>
    ''' <param name="callback"></param>
    ''' <param name="ThrowOnError">Wenn True, dann wird im Fehlerfall sofort eine Ausnahme geworfen und damit der Rest der Warteschlange gestoppt.</param>
    Public Overloads Shared Sub SendMail(mail As ApplicationMailMessage, Optional mode As Modes = Modes.Background, Optional callback As CallbackSendFinished = Nothing, Optional ThrowOnError As Boolean = False)
        ' Wraps the single message in a one-element list; mode, callback and ThrowOnError are
        ' passed on unchanged.
        Dim l As New List(Of ApplicationMailMessage)
        l.Add(mail)
        SendMails(l, mode, callback, ThrowOnError)
    End Sub

    ''' <summary>
    ''' Sendet eine SMS 
    ''' </summary>
    ''' <param name="sms"></param>
    ''' <param name="ThrowOnError">Wenn True, dann wird im Fehlerfall sofort eine Ausnahme geworfen und damit der Rest der Warteschlange gestoppt.</param>
    Public Overloads Shared Sub SendSMS(sms As ApplicationMailMessage, Optional ThrowOnError As Boolean = False)
        Dim l As New List(Of ApplicationMailMessage)
        l.Add(sms)
        ' The single-message SMS overload always uses Modes.Background, so a status window appears
        ' on a worker thread and no callback is possible.
        SendSMS(l, Modes.Background, ThrowOnError)
    End Sub

    Public Shared Function GetMailAddresses(addr As String) As List(Of String)
        Dim result As New List(Of String)
        ' Splits on semicolons and trims each part but keeps empty parts, so "a@x; b@y;" yields
        ' "a@x", "b@y" and "". A Nothing argument fails here with a NullReferenceException.
        Dim l() As String = addr.Split(";"c)
        For Each s In l
            result.Add(s.Trim)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Sendet die übergegebenen Mails über den konfigurierten Mailconnector.
    ''' </summary>
    ''' <param name="mails"></param>
    ''' <param name="mode"></param>
    ''' <param name="callback"></param>
    ''' <param name="ThrowOnError">Wenn True, dann wird im Fehlerfall sofort eine Ausnahme geworfen und damit der Rest der Warteschlange gestoppt.</param>
    Public Overloads Shared Sub SendMails(mails As List(Of ApplicationMailMessage), Optional mode As Modes = Modes.Background, Optional callback As CallbackSendFinished = Nothing, Optional ThrowOnError As Boolean = False)
        ' In Foreground mode isSilent keeps its default False. The caller therefore blocks through
        ' the status window, every send and the final result wait.
        If mode = Modes.Foreground Then
            SendMailsProc(mails, , callback, ThrowOnError)
        Else
            ' The worker receives the same list instance the caller passed, so changes the caller
            ' makes to that list after this call can affect the running batch.
            Dim t As New System.Threading.Thread(Sub() SendMailsProc(mails, mode = Modes.Background_Silent, callback, ThrowOnError))
            ' A background thread does not keep the process alive, so exiting the application ends
            ' any sending still in progress.
            t.IsBackground = True
            t.Name = "MailConnector_SendMailsThread"
            t.Start()
        End If
    End Sub

    ''' <summary>
    ''' Sendet die übergebenen Mails über den konfigurierten Mailconnector.
    ''' </summary>
    ''' <param name="sms"></param>
    ''' <param name="mode"></param>
    ''' <param name="ThrowOnError">Wenn True, dann wird im Fehlerfall sofort eine Ausnahme geworfen und damit der Rest der Warteschlange gestoppt.</param>
    Public Overloads Shared Sub SendSMS(sms As List(Of ApplicationMailMessage), Optional mode As Modes = Modes.Background, Optional ThrowOnError As Boolean = False)
        If mode = Modes.Foreground Then
            ' The SMS path passes no callback, so progress is visible only in the status window
            ' and in the activity journals.
            SendMailsProc(sms, , , ThrowOnError)
        Else
            Dim t As New System.Threading.Thread(Sub() SendMailsProc(sms, mode = Modes.Background_Silent, , ThrowOnError))
            t.IsBackground = True
            t.Name = "MailConnector_SendSMSThread"
            t.Start()
        End If
    End Sub

    ''' <summary>
    ''' Führt das Senden der EMails aus. Muss in einem seperaten Thread gestartet werden, da in dieser Methode Thread#sleep verwendet wird.
    ''' </summary>
    Protected Shared Sub SendMailsProc(mails As List(Of ApplicationMailMessage), Optional isSilent As Boolean = False, Optional callback As CallbackSendFinished = Nothing, Optional ThrowOnError As Boolean = False)
        ' The registry reads below use this user base key, so it is set from the application
        ' instance before any of them.
        CERPRegistry.BaseKey_User = CERPApplication.Instance.RegistryBaseKeyUser
        Dim status As WinMailConnectorSendStatus = Nothing
        ' Get Mailconnector-Settings
        Dim EmailServer As String = CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.server").ToString
        ' Both ports are read with 0 as the fallback argument to Conv.ToInteger.
        Dim EmailServerPort As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.server_port"), 0)
        Dim SMSServer As String = CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.smsserver").ToString
        Dim SMSServerPort As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.smsserver_port"), 0)
        Dim UseGlobalCredentials As Boolean = Conv.ToBool(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.useglobalcredentials"), False)
        Dim UseDefaultCredentials As Boolean = Conv.ToBool(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.usedefaultcredentials"), False)

        ' The custom SMTP values come from the user registry and, when the customsmtp switch is
        ' on, replace the database server settings for e-mail. The SMS server always comes from
        ' the database.
        Dim UseCustomSMTP As Boolean = Conv.ToBool(CERPRegistry.GetValue("email", "customsmtp", 0), False)
        Dim CustomSMTP_Server As String = Conv.ToString(CERPRegistry.GetValue("email", "customsmtp_server", ""), "")
        ' The registry read falls back to 25 when the value is absent.
        Dim CustomSMTP_ServerPort As Integer = Conv.ToInteger(CERPRegistry.GetValue("email", "customsmtp_serverport", 25), 0)
        Dim CustomSMTP_Username As String = Conv.ToString(CERPRegistry.GetValue("email", "customsmtp_username", ""), "")
        Dim aes As New SimpleAES()
        ' The stored password is decrypted with AESPass before it is handed to either client.
        Dim CustomSMTP_Password As String = aes.Decrypt(Conv.ToString(CERPRegistry.GetValue("email", "customsmtp_password", ""), ""), AESPass)
        Dim CustomSMTP_EnableSSL As Boolean = Conv.ToBool(CERPRegistry.GetValue("email", "customsmtp_enablessl", 0), False)
        Dim GlobalUsername As String = Conv.ToString(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.global_username"), "")
        Dim GlobalPassword As String = Conv.ToString(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.global_password"), "")
        Dim EnableSsl As Boolean = Conv.ToBool(CERPApplication.Instance.ContentDatabase.GetSettingValue("system.mailconnector.enablessl"), False)

        ' Check if we need a email- or SMS connection.
        Dim existsEMail As Boolean, existsSMS As Boolean, existsDotNet As Boolean, existsMailBee As Boolean
        ' One pass sets flags so only the needed clients are built. For example, a batch with one
        ' MailBee mail and one SMS sets existsEMail, existsMailBee and existsSMS but leaves
        ' existsDotNet False, so no System.Net.Mail client is created.
        For Each m In mails
            If m.BaseType = ApplicationMailMessage.BaseTypes.Email Then
                existsEMail = True
                If m.BaseMailType = ApplicationMailMessage.BaseMailTypes.MailBeeMailMessage Then
                    existsMailBee = True
                Else
                    existsDotNet = True
                End If
                ' The password notice for encrypted attachments is always sent through MailBee.
                If m.Activity IsNot Nothing AndAlso m.Activity.HasEncryptedAttachments AndAlso m.Activity.IsSendWithPassword Then existsMailBee = True
            Else
                existsSMS = True
            End If
        Next
        ' Create connections if needed.
        Dim Email_SmtpClient As System.Net.Mail.SmtpClient = Nothing
        Dim Email_MailBee As MailBee.SmtpMail.Smtp = Nothing
        Dim sms_client As SMSClient = Nothing
        Try
            If existsEMail Then
                ' With custom SMTP both clients use the same server, port, SSL switch and user
                ' credentials.
                If UseCustomSMTP Then
                    If existsDotNet Then
                        ' Classic .NET System.Net.Mail is used.
                        Email_SmtpClient = New Net.Mail.SmtpClient
                        Email_SmtpClient.Host = CustomSMTP_Server
                        Email_SmtpClient.Port = CustomSMTP_ServerPort
                        Email_SmtpClient.EnableSsl = CustomSMTP_EnableSSL
                        Email_SmtpClient.Credentials = New System.Net.NetworkCredential(CustomSMTP_Username, CustomSMTP_Password)
                    End If
                    If existsMailBee Then
                        ' MailBee is used.
                        Email_MailBee = New MailBee.SmtpMail.Smtp
                        Dim Server As MailBee.SmtpMail.SmtpServer = Email_MailBee.SmtpServers.Add(CustomSMTP_Server)
                        ' The custom MailBee server authenticates with SASL LOGIN or PLAIN. The
                        ' SSL switch maps to STARTTLS on the given port, not to a TLS-from-connect
                        ' session.
                        Server.AuthMethods = MailBee.AuthenticationMethods.SaslLogin Or MailBee.AuthenticationMethods.SaslPlain
                        If CustomSMTP_EnableSSL Then Server.SslMode = MailBee.Security.SslStartupMode.UseStartTls
                        Server.AccountName = CustomSMTP_Username
                        Server.Password = CustomSMTP_Password
                        Server.Port = CustomSMTP_ServerPort
                    End If
                    ' This trace is written whenever custom SMTP is active, whichever clients were
                    ' built.
                    CERPTracing.GetInstance.Trace("MailConnector: Es werden benutzerspezifische Authentifizierungsdaten verwenden, um Mails zu versenden. Der verwendete Mailserver ist '" & CustomSMTP_Server & ":" & CustomSMTP_ServerPort.ToString & "'. Der SMTP-Benutzername ist '" & CustomSMTP_Username & "'.", CERPTracing.TraceLevels.Hinweis)
                Else
                    If existsDotNet Then
                        ' Classic .NET System.Net.Mail is used.
                        Email_SmtpClient = New Net.Mail.SmtpClient
                        Email_SmtpClient.Host = EmailServer
                        Email_SmtpClient.Port = EmailServerPort
                        Email_SmtpClient.EnableSsl = EnableSsl
                        ' Credentials are chosen in this order: global username and password, then
                        ' integrated Windows credentials, then anonymous. When both database
                        ' switches are on, the global credentials win.
                        If UseGlobalCredentials Then
                            Email_SmtpClient.Credentials = New System.Net.NetworkCredential(GlobalUsername, GlobalPassword)
                            CERPTracing.GetInstance.Trace("MailConnector: Es werden anwendungsglobale Authentifizierungsdaten verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & Email_SmtpClient.Host & ":" & Email_SmtpClient.Port.ToString & "'. Der SMTP-Benutzername ist '" & GlobalUsername & "'.", CERPTracing.TraceLevels.Hinweis)
                        ElseIf UseDefaultCredentials Then
                            Email_SmtpClient.UseDefaultCredentials = UseDefaultCredentials
                            CERPTracing.GetInstance.Trace("MailConnector: Es werden integrierte Windows-Authentifizierungsdaten verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & Email_SmtpClient.Host & ":" & Email_SmtpClient.Port.ToString & "'. Der SMTP-Benutzername ist '" & My.User.Name & "'.", CERPTracing.TraceLevels.Hinweis)
                        Else
                            ' This branch is reached only when UseDefaultCredentials is False, so
                            ' the client logs in anonymously.
                            Email_SmtpClient.UseDefaultCredentials = UseDefaultCredentials
                            CERPTracing.GetInstance.Trace("MailConnector: Es wird die anonyme Anmeldung am Mailserver verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & Email_SmtpClient.Host & ":" & Email_SmtpClient.Port.ToString & "'.", CERPTracing.TraceLevels.Hinweis)
                        End If
                    End If
                    If existsMailBee Then
                        ' MailBee is used.
                        Email_MailBee = New MailBee.SmtpMail.Smtp
                        Dim Server As MailBee.SmtpMail.SmtpServer = Email_MailBee.SmtpServers.Add(EmailServer)
                        If EnableSsl Then Server.SslMode = MailBee.Security.SslStartupMode.UseStartTls
                        Server.Port = EmailServerPort
                        If UseGlobalCredentials Then
                            ' A blank global username sets neither account nor AuthMethods, so
                            ' MailBee connects without login credentials even though global
                            ' credentials are switched on.
                            If GlobalUsername.Trim.Length > 0 Then
                                Server.AccountName = GlobalUsername
                                Server.Password = GlobalPassword
                                Server.AuthMethods = MailBee.AuthenticationMethods.SaslLogin Or MailBee.AuthenticationMethods.SaslPlain
                                CERPTracing.GetInstance.Trace("MailConnector: Es werden anwendungsglobale Authentifizierungsdaten verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & EmailServer & ":" & CStr(EmailServerPort) & "'. Der SMTP-Benutzername ist '" & GlobalUsername & "'.", CERPTracing.TraceLevels.Hinweis)
                            Else
                                CERPTracing.GetInstance.Trace("MailConnector: Es werden anonyme Authentifizierungsdaten verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & EmailServer & ":" & CStr(EmailServerPort) & "'.", CERPTracing.TraceLevels.Hinweis)
                            End If
                        ElseIf UseDefaultCredentials Then
                            CERPTracing.GetInstance.Trace("MailConnector: Es werden integrierte Windows-Authentifizierungsdaten verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & EmailServer & ":" & CStr(EmailServerPort) & "'. Der SMTP-Benutzername ist '" & My.User.Name & "'.", CERPTracing.TraceLevels.Hinweis)
                            ' The integrated-credentials and anonymous branches both request NTLM
                            ' or GSSAPI, so for MailBee they differ only in the trace text.
                            Server.AuthMethods = MailBee.AuthenticationMethods.SaslNtlm Or MailBee.AuthenticationMethods.SaslGssApi
                        Else
                            CERPTracing.GetInstance.Trace("MailConnector: Es wird die anonyme Anmeldung am Mailserver verwendet, um Mails zu versenden. Der verwendete Mailserver ist '" & EmailServer & ":" & CStr(EmailServerPort) & "'.", CERPTracing.TraceLevels.Hinweis)
                            Server.AuthMethods = MailBee.AuthenticationMethods.SaslNtlm Or MailBee.AuthenticationMethods.SaslGssApi
                        End If
                    End If
                End If
            End If
            If existsSMS Then
                ' SMS is used.
                sms_client = New SMSClient
                sms_client.Host = SMSServer
                sms_client.Port = SMSServerPort

            End If

            ' Create Status-Window
            If Not isSilent Then
                ' The window is created on the sending thread; in the background modes that is the
                ' worker thread.
                status = New WinMailConnectorSendStatus
                status.gridTasks.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
                status.Show()
                status.Refresh()
                ' One row is added per message in list order, so row index equals list position.
                ' The send loop relies on this when it addresses rows through workdone.
                For Each m In mails
                    If m.BaseType = ApplicationMailMessage.BaseTypes.Email Then
                        If m.BaseMailType = ApplicationMailMessage.BaseMailTypes.MailBeeMailMessage Then
                            status.gridTasks.AddItem(0, DirectCast(m.Mail, MailBee.Mime.MailMessage).To.AsString, "Warten auf Versand...")
                        Else
                            status.gridTasks.AddItem(0, DirectCast(m.Mail, System.Net.Mail.MailMessage).To.ToString, "Warten auf Versand...")
                        End If
                    Else
                        Dim s As New StringJoiner
                        For Each phone In m.SMS_Recipients
                            s.Add(phone)
                        Next
                        status.gridTasks.AddItem(0, s.GetString(", "), "Warten auf Versand...")
                    End If
                Next
                status.Refresh()
                status.gridTasks.Refresh()
            End If
            ' Let the window show for some ms.
            System.Threading.Thread.Sleep(100)
            ' Actually send the eMails.
            Dim workdone As Integer = 0
            Dim workerror As Integer = 0
            For Each m In mails
                ' Add Bcc Address to mail.
                If CBool(CERPRegistry.GetValue("EMail", "SendStatusForSentMails", 0)) Then
                    ' This runs once per message before the retry loop, so retries never add the
                    ' Bcc address or headers twice.
                    If m.BaseType = ApplicationMailMessage.BaseTypes.Email AndAlso Not m.SuppressSentFlag Then
                        If m.BaseMailType = ApplicationMailMessage.BaseMailTypes.MailBeeMailMessage Then
                            DirectCast(m.Mail, MailBee.Mime.MailMessage).Bcc.Add(DirectCast(m.Mail, MailBee.Mime.MailMessage).From)
                            DirectCast(m.Mail, MailBee.Mime.MailMessage).Headers.Add("X-DispoCalcSent", "1", True)
                            DirectCast(m.Mail, MailBee.Mime.MailMessage).Headers.Add("X-DispoCalcVersion", My.Application.Info.Version.ToString, True)
                        Else
                            DirectCast(m.Mail, System.Net.Mail.MailMessage).Bcc.Add(DirectCast(m.Mail, System.Net.Mail.MailMessage).From)
                            DirectCast(m.Mail, System.Net.Mail.MailMessage).Headers.Add("X-DispoCalcSent", "1")
                            DirectCast(m.Mail, System.Net.Mail.MailMessage).Headers.Add("X-DispoCalcVersion", My.Application.Info.Version.ToString)
                        End If
                    End If
                End If
                Try
                    ' send the mail.
                    Dim reconnectAttempts As Integer = 0
                    Dim rcException As Exception = Nothing

                    Dim bSent As Boolean = False
                    If m.BaseType = ApplicationMailMessage.BaseTypes.Email Then
                        ' Each pass sends the main message and, if required, the password notice.
                        ' A failure in either one repeats both on the next pass.
                        Do
                            Try
                                Dim sToMB As String = ""
                                Dim sCcMB As String = ""
                                Dim sBccMB As String = ""
                                Dim sSendDeviceAddressMB As String = ""
                                Dim sDotNetSenderEMailaddress As String = ""
                                If m.BaseMailType = ApplicationMailMessage.BaseMailTypes.MailBeeMailMessage Then
                                    ' The message is attached to the shared MailBee client and
                                    ' sent with its Sender value as the envelope sender.
                                    Email_MailBee.Message = DirectCast(m.Mail, MailBee.Mime.MailMessage)
                                    Try
                                        Email_MailBee.Send(DirectCast(m.Mail, MailBee.Mime.MailMessage).Sender)
                                        sSendDeviceAddressMB = DirectCast(m.Mail, MailBee.Mime.MailMessage).Sender
                                        sDotNetSenderEMailaddress = DirectCast(m.Mail, MailBee.Mime.MailMessage).From.ToString
                                        ' The recipient lists are read from the client after Send
                                        ' and before the Finally resets it. They are needed for
                                        ' the journal entry and for the password notice.
                                        sToMB = Email_MailBee.To.ToString
                                        sCcMB = Email_MailBee.Cc.ToString
                                        sBccMB = Email_MailBee.Bcc.ToString
                                        If m.Activity IsNot Nothing Then
                                            DirectCast(m.Activity, ActivityEMail).CreateSendJournalEntry(sToMB.Trim, sCcMB.Trim, sBccMB.Trim, "250 OK")
                                        End If
                                        CERPTracing.GetInstance.Trace("MailConnector: E-Mail wurde als MailBeeMessage von Sender '" & sSendDeviceAddressMB & " versendet.", CERPTracing.TraceLevels.Hinweis)
                                    Catch exm As System.Exception
                                        CERPTracing.GetInstance.Trace("MailConnector: Fehler beim Versand einer E-Mail als .NetMail von Sender '" & sSendDeviceAddressMB & ".", CERPTracing.TraceLevels.Warnung)
                                        If m.Activity IsNot Nothing Then
                                            DirectCast(m.Activity, ActivityEMail).CreateSendJournalEntry(sToMB.Trim, sCcMB.Trim, sBccMB.Trim, "500 ERROR (" & exm.Message & ")")
                                        End If
                                        Throw
                                    Finally
                                        ' Resetting state and message after every send, success or
                                        ' not, leaves the shared client empty for the next message
                                        ' or for the password notice.
                                        Email_MailBee.ResetState()
                                        Email_MailBee.ResetMessage()
                                    End Try
                                Else
                                    Try
                                        Email_SmtpClient.Send(DirectCast(m.Mail, System.Net.Mail.MailMessage))
                                        ' The If operator falls back to From when the message has
                                        ' no Sender. The result is used as the journal sender and
                                        ' as the From of any password notice.
                                        sSendDeviceAddressMB = If(DirectCast(m.Mail, System.Net.Mail.MailMessage).Sender, DirectCast(m.Mail, System.Net.Mail.MailMessage).From).ToString
                                        sDotNetSenderEMailaddress = DirectCast(m.Mail, System.Net.Mail.MailMessage).From.ToString
                                        sToMB = DirectCast(m.Mail, System.Net.Mail.MailMessage).To.ToString
                                        sCcMB = DirectCast(m.Mail, System.Net.Mail.MailMessage).CC.ToString
                                        sBccMB = DirectCast(m.Mail, System.Net.Mail.MailMessage).Bcc.ToString
                                        If m.Activity IsNot Nothing Then
                                            DirectCast(m.Activity, ActivityEMail).CreateSendJournalEntry(sToMB.Trim, sCcMB.Trim, sBccMB.Trim, "250 OK")
                                        End If
                                        CERPTracing.GetInstance.Trace("MailConnector: E-Mail wurde als .NetMail von Sender '" & sSendDeviceAddressMB & " versendet.", CERPTracing.TraceLevels.Hinweis)
                                    Catch exsmtp As System.Exception
                                        CERPTracing.GetInstance.Trace("MailConnector: Fehler beim Versand einer E-Mail als .NetMail von Sender '" & sSendDeviceAddressMB & ".", CERPTracing.TraceLevels.Warnung)
                                        If m.Activity IsNot Nothing Then
                                            DirectCast(m.Activity, ActivityEMail).CreateSendJournalEntry(sToMB.Trim, sCcMB.Trim, sBccMB.Trim, "500 ERROR (" & exsmtp.Message & ")")
                                        End If
                                        Throw
                                    End Try
                                End If

                                ' Handle Attachment-Encryption.
                                If m.Activity IsNot Nothing AndAlso m.Activity.HasEncryptedAttachments AndAlso m.Activity.IsSendWithPassword Then
                                    ' The password notice is always built from a MailBee template
                                    ' and sent through Email_MailBee. The scan before the
                                    ' connection step created that client for any such message,
                                    ' even a System.Net.Mail one.
                                    Dim t As EMailTemplate = CERPApplication.Instance.GetEMailTemplate("encryptedmail_passwordnotify")
                                    If t IsNot Nothing Then
                                        t.Fields.Add("PASSWORD", m.Activity.Attachment_Secret)
                                        Dim att As String = ""
                                        For Each a In m.Activity.Attachments.Values
                                            ' Names of encrypted attachments are joined with HTML
                                            ' line breaks. Two encrypted files a.pdf and b.xls
                                            ' give "a.pdf<br/>b.xls<br/>".
                                            If a.IsEncrypted Then att += a.AttachmentName & "<br/>"
                                        Next
                                        t.Fields.Add("ATTACHMENTS", att)
                                        t.Initialize()
                                        Email_MailBee.Message = t.GetMailBeeMessage
                                        ' The notice goes to the same To, Cc and Bcc recipients
                                        ' captured from the main send. Empty lists are skipped.
                                        If sToMB.Length > 0 Then Email_MailBee.Message.To.AddFromString(sToMB)
                                        If sCcMB.Length > 0 Then Email_MailBee.Message.Cc.AddFromString(sCcMB)
                                        If sBccMB.Length > 0 Then Email_MailBee.Message.Bcc.AddFromString(sBccMB)
                                        Email_MailBee.Subject = t.Subject
                                        ' The notice uses the main message's sender address both
                                        ' as From and as the envelope sender.
                                        Email_MailBee.From = New MailBee.Mime.EmailAddress(sSendDeviceAddressMB)
                                        Try
                                            Email_MailBee.Send(sSendDeviceAddressMB)
                                            If m.Activity IsNot Nothing Then
                                                DirectCast(m.Activity, ActivityEMail).CreateSendJournalEntry(sToMB.Trim, sCcMB.Trim, sBccMB.Trim, "OK")
                                            End If
                                        Catch ex As Exception
                                            If m.Activity IsNot Nothing Then
                                                DirectCast(m.Activity, ActivityEMail).CreateSendJournalEntry(sToMB.Trim, sCcMB.Trim, sBccMB.Trim, "ERROR (" & ex.Message & ")")
                                            End If
                                            Throw
                                        Finally
                                            Email_MailBee.ResetState()
                                            Email_MailBee.ResetMessage()
                                        End Try
                                        CERPTracing.GetInstance.Trace("MailConnector: Verschlüsselungs E-Mail wurde von Sender '" & sSendDeviceAddressMB & " versendet.", CERPTracing.TraceLevels.Hinweis)
                                    Else
                                        ' Without the template the notice is skipped but the
                                        ' message still counts as sent.
                                        CERPTracing.GetInstance.Trace("Für den Versand einer Passwort-Notify-Mail ist kein Template verfügbar. Die Passwort-Notify-Mail wird nicht gesendet.", CERPTracing.TraceLevels.Warnung)
                                    End If
                                End If
                                ' bSent becomes True only after the main send and any password
                                ' notice have both succeeded.
                                bSent = True
                            Catch ex As Exception
                                ' The loop ends once reconnectAttempts exceeds 2, so a message
                                ' gets at most three attempts. After failures on attempts 1, 2 and
                                ' 3 the counter is 3 and the loop stops.
                                reconnectAttempts += 1
                                rcException = ex
                            Finally
                                If sms_client IsNot Nothing Then sms_client.ServerDisconnect()
                            End Try
                        Loop Until bSent Or reconnectAttempts > 2
                        ' After three failed attempts the last caught exception is rethrown to the
                        ' per-message handler below.
                        If reconnectAttempts > 0 And Not bSent And rcException IsNot Nothing Then Throw rcException
                    Else
                        ' Send SMS.
                        Dim sSendError As New StringJoiner
                        ' SMS sending has no retry loop. Each recipient is trimmed, sent once and
                        ' journaled with the returned code and the number returned through
                        ' claimedNumber.
                        For Each empfaenger In m.SMS_Recipients
                            Dim claimedNumber As String = ""
                            Dim sReturnCode As String = sms_client.Send(empfaenger.Trim, m.SMS_Text, "", True, claimedNumber)
                            If m.Activity IsNot Nothing Then
                                DirectCast(m.Activity, ActivitySMS).CreateSendJournalEntry(empfaenger.Trim, "", "", sReturnCode, claimedNumber)
                            End If
                            ' A return code starting with "500" counts as a failure and keeps only
                            ' its trimmed remainder. For example, "500 no credit" becomes "no
                            ' credit".
                            If sReturnCode.StartsWith("500") Then sSendError.Add(sReturnCode.Substring("500".Length).Trim)
                        Next
                        ' All recipients are tried before the failure is raised, so recipients
                        ' that succeeded stay sent while the whole message is reported as failed.
                        If sSendError.Count > 0 Then Throw New InvalidOperationException("SMS-Sendefehler (" & sSendError.GetString(", ") & ")")
                    End If
                    If status IsNot Nothing Then
                        ' Row workdone belongs to the current message because rows were added in
                        ' list order. Icon 1 marks success.
                        status.gridTasks.GetRow(workdone).BeginEdit()
                        status.gridTasks.GetRow(workdone).Cells("icon").Value = 1
                        status.gridTasks.GetRow(workdone).Cells("status").Value = "gesendet"
                        status.gridTasks.GetRow(workdone).EndEdit()
                        status.Refresh()
                        status.gridTasks.Refresh()
                    End If
                    ' The activity is flagged as sent and saved only on success.
                    If m.Activity IsNot Nothing Then
                        m.Activity.Flag_Sent = Activity.FlagSent.Sent
                        m.Activity.Save()
                    End If
                    If callback IsNot Nothing Then
                        callback(m, Nothing)
                    End If
                Catch exo As System.Exception
                    If status IsNot Nothing Then
                        status.gridTasks.GetRow(workdone).BeginEdit()
                        status.gridTasks.GetRow(workdone).Cells("icon").Value = 2
                        status.gridTasks.GetRow(workdone).Cells("status").Value = exo.Message
                        status.gridTasks.GetRow(workdone).EndEdit()
                        status.Refresh()
                        status.gridTasks.Refresh()
                    End If
                    ' workerror decides later whether the window waits for the user or closes by
                    ' itself.
                    workerror += 1
                    If callback IsNot Nothing Then
                        callback(m, exo)
                    End If
                    ' With ThrowOnError the exception leaves the loop, so the remaining messages
                    ' are not sent. It also skips the end-marker callback and the result wait,
                    ' while the outer Finally still disconnects and disposes the clients.
                    If ThrowOnError Then
                        ' Throw Exception, so that all other mails are NOT proceeded.
                        Throw exo
                    End If
                Finally
                    If sms_client IsNot Nothing Then sms_client.ServerDisconnect()
                End Try
                ' The grid scrolls to the finished row before workdone moves on. Each message is
                ' followed by a 100 ms pause.
                If status IsNot Nothing Then status.gridTasks.EnsureVisible(workdone)
                workdone += 1
                System.Threading.Thread.Sleep(100)
            Next
            ' The (Nothing, Nothing) call tells the callback that the batch is done; it comes
            ' after every per-message call.
            If callback IsNot Nothing Then
                callback(Nothing, Nothing)
            End If
            ' Give user the chance to see the results.
            If status IsNot Nothing Then
                ' With any failure, PanelOK is shown. This thread then pumps window messages
                ' through DoEvents until the user closes the window. Without failures the window
                ' stays for two seconds. In Foreground mode both waits block the caller.
                If workerror > 0 Then
                    status.PanelOK.Visible = True
                    status.Refresh()
                    Do While status.Visible
                        System.Threading.Thread.Sleep(100)
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                Else
                    System.Threading.Thread.Sleep(2000)
                End If
            End If
        Finally
            ' Runs on normal completion and on a rethrown error, so the SMS connection is closed
            ' and both mail clients are handed to Memory.DisposeObject.
            If sms_client IsNot Nothing Then sms_client.ServerDisconnect()
            Memory.DisposeObject(Email_SmtpClient)
            Memory.DisposeObject(Email_MailBee)
        End Try
    End Sub


    ''' <summary>
    ''' Serializes a System.Net.Mail message into a MemoryStream without sending it. It builds the
    ''' non-public MailWriter type around the stream and calls the message's non-public Send method
    ''' on it. The caller receives the stream at position 0 and owns it.
    ''' </summary>
    Private Shared Function ExtractStream(ByVal msg As System.Net.Mail.MailMessage) As System.IO.Stream
        ' Get reflection info for MailWriter and Send(bool) internal constructor
        'Grab the stream
        Dim asm As Assembly = GetType(SmtpClient).Assembly
        ' GetType and GetConstructor return Nothing when no matching non-public member exists, and
        ' the following calls then fail with a NullReferenceException.
        Dim _mailWriterType As Type = asm.GetType("System.Net.Mail.MailWriter")

        ' Get reflection info for MailWriter contstructor
        Dim _mailWriterContructor As ConstructorInfo = _mailWriterType.GetConstructor(BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(System.IO.Stream)}, Nothing)

        ' Construct MailWriter object with our MemoryStream
        Dim _mailWriter As New MemoryStream
        ' _mailWriter is the MemoryStream. mw is the MailWriter created around it, which writes
        ' the serialized message into that stream.
        Dim mw = _mailWriterContructor.Invoke(New Object() {_mailWriter})

        ' Get reflection info for Send(MailWriter) method
        Dim _sendMethod As MethodInfo = GetType(System.Net.Mail.MailMessage).GetMethod("Send", BindingFlags.NonPublic Or BindingFlags.Instance)

        ' Call method passing in MailWriter
        _sendMethod.Invoke(msg, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {mw, True, True}, Nothing)

        ' Rewinding is required because writing leaves the position at the end, and readers would
        ' otherwise see no data.
        _mailWriter.Seek(0, SeekOrigin.Begin)
        Return _mailWriter
    End Function


End Class

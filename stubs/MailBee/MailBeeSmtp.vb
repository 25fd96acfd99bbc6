' Stand-in for MailBee.NET's SMTP client (MailBee.SmtpMail): sends the message through MailKit's SmtpClient.
Imports MailKit.Net.Smtp
Imports MailKit.Security

Namespace MailBee.SmtpMail
    ''' <summary>
    ''' Send connects, sends and disconnects in one call, and uses only the first entry of
    ''' SmtpServers; MailBee tries the later entries as backups. AuthMethods only switches
    ''' authentication on or off and leaves the mechanism to MailKit. ResetState has an empty body.
    ''' </summary>
    Public Class SmtpServer
        Public Property Name As String
        Public Property Port As Integer = 25
        Public Property AccountName As String = ""
        Public Property Password As String = ""
        Public Property AuthMethods As AuthenticationMethods = AuthenticationMethods.None
        Public Property SslMode As Security.SslStartupMode = Security.SslStartupMode.Manual
    End Class

    Public Class SmtpServerCollection
        Inherits List(Of SmtpServer)
        Public Overloads Function Add(serverName As String) As SmtpServer
            Dim s As New SmtpServer With {.Name = serverName}
            MyBase.Add(s)
            Return s
        End Function
    End Class

    Public Class Smtp
        Implements IDisposable
        Public ReadOnly Property SmtpServers As New SmtpServerCollection
        Public Property Message As New Mime.MailMessage

        Public ReadOnly Property [To] As Mime.EmailAddressCollection
            Get
                Return Message.To
            End Get
        End Property
        Public ReadOnly Property Cc As Mime.EmailAddressCollection
            Get
                Return Message.Cc
            End Get
        End Property
        Public ReadOnly Property Bcc As Mime.EmailAddressCollection
            Get
                Return Message.Bcc
            End Get
        End Property
        Public Property Subject As String
            Get
                Return Message.Subject
            End Get
            Set(value As String)
                Message.Subject = value
            End Set
        End Property
        Public Property From As Mime.EmailAddress
            Get
                Return Message.From
            End Get
            Set(value As Mime.EmailAddress)
                Message.From = value
            End Set
        End Property

        ''' <summary>Sends Message through the first server to To, Cc and Bcc; senderEmail (if given) is the envelope sender.</summary>
        Public Function Send(Optional senderEmail As String = Nothing) As Boolean
            Dim srv = SmtpServers(0)
            Dim m = Message.ToMimeMessage()
            Using client As New SmtpClient
                Dim opt = If(srv.SslMode = Security.SslStartupMode.OnConnect, SecureSocketOptions.SslOnConnect,
                          If(srv.SslMode = Security.SslStartupMode.UseStartTls, SecureSocketOptions.StartTls,
                          If(srv.SslMode = Security.SslStartupMode.UseStartTlsIfSupported, SecureSocketOptions.StartTlsWhenAvailable, SecureSocketOptions.None)))
                client.Connect(srv.Name, srv.Port, opt)
                If srv.AccountName <> "" AndAlso srv.AuthMethods <> AuthenticationMethods.None Then client.Authenticate(srv.AccountName, srv.Password)
                If String.IsNullOrEmpty(senderEmail) Then
                    client.Send(m)
                Else
                    client.Send(m, New Mime.EmailAddress(senderEmail).ToMailbox(), m.To.Mailboxes.Concat(m.Cc.Mailboxes).Concat(m.Bcc.Mailboxes))
                End If
                client.Disconnect(True)
            End Using
            Return True
        End Function

        Public Sub ResetState()
        End Sub
        Public Sub ResetMessage()
            Message = New Mime.MailMessage
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

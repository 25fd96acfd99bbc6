' Stand-in for AfterLogic's MailBee.NET library (namespaces MailBee, MailBee.Security): the shared
' enums and event arguments that the project's mail code uses.
Namespace MailBee
    <Flags>
    Public Enum AuthenticationMethods
        None = 0
        Regular = 1
        Apop = 2
        SaslLogin = 4
        SaslPlain = 8
        SaslCramMD5 = 16
        SaslDigestMD5 = 32
        SaslGssApi = 128
        SaslNtlm = 512
        Auto = 4095
    End Enum

    Public Class ErrorEventArgs
        Inherits EventArgs
        Public ReadOnly Property Reason As Exception
        Public ReadOnly Property IsFinalError As Boolean
        Public Sub New(reason As Exception, isFinalError As Boolean)
            Me.Reason = reason
            Me.IsFinalError = isFinalError
        End Sub
    End Class
    Public Delegate Sub ErrorEventHandler(sender As Object, e As ErrorEventArgs)
End Namespace

Namespace MailBee.Security
    Public Enum SslStartupMode
        OnConnect = 0
        UseStartTls = 1
        UseStartTlsIfSupported = 2
        Manual = 3
    End Enum
End Namespace

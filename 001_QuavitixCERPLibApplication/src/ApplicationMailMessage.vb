' Packages either an email or an SMS, plus an optional linked activity, so that one Send call can
' deliver it. The email constructor stores an untyped mail object along with a tag for its kind.
' The two SMS constructors store recipients and text. Send branches on BaseType to reach
' MailConnector's email or SMS routine.
#Region "Imports"
#End Region

Public Class ApplicationMailMessage

    Public Enum BaseTypes
        Email = 1
        SMS = 2
    End Enum

    Public Enum BaseMailTypes
        DotNetMailMessage = 1
        MailBeeMailMessage = 2
    End Enum

    Public Property BaseType As BaseTypes = BaseTypes.Email

    Public Property BaseMailType As BaseMailTypes = BaseMailTypes.MailBeeMailMessage

    ''' <summary>
    ''' Flag to suppress the 'Sent' Flag with the activity
    ''' </summary>
    Public Property SuppressSentFlag As Boolean = False

    ''' <summary>
    ''' Untyped, so BaseMailType is the only indication of which object kind it holds; SMS instances
    ''' leave it Nothing.
    ''' </summary>
    Public ReadOnly Property Mail As Object

    ''' <summary>
    ''' An activity that is linked to this email (Optional)
    ''' </summary>
    Public ReadOnly Property Activity As Activity

    #Region "SMS related properties"
    ''' <summary>
    ''' Stays empty for email instances; SMS constructors replace it with the caller's recipients.
    ''' </summary>
    Public ReadOnly Property SMS_Recipients As List(Of String) = New List(Of String)
    Public ReadOnly Property SMS_Text As String = ""
#End Region

    Public Sub New(ByVal basemailtype As BaseMailTypes, ByVal mailobj As Object, Optional ByVal act As Activity = Nothing, Optional ByVal suppressSendFlag As Boolean = False)
        Me.BaseType = BaseTypes.Email
        Me.BaseMailType = basemailtype
        _Mail = mailobj
        _Activity = act
        Me.SuppressSentFlag = suppressSendFlag
    End Sub

    Public Sub New(ByVal recipients As List(Of String), ByVal txt As String, Optional ByVal act As Activity = Nothing)
        Me.BaseType = BaseTypes.SMS
        Me._SMS_Recipients = recipients
        Me._SMS_Text = txt
        Me._Activity = act
    End Sub

    Public Sub New(ByVal recipients As String(), ByVal txt As String, Optional ByVal act As Activity = Nothing)
        Me.BaseType = BaseTypes.SMS
        Me._SMS_Recipients = recipients.ToList
        Me._SMS_Text = txt
        Me._Activity = act
    End Sub

    Public Sub Send(Optional sendmode As MailConnector.Modes = MailConnector.Modes.Background,
                    Optional callback As MailConnector.CallbackSendFinished = Nothing,
                    Optional throwOnError As Boolean = False)
        ' Only the email path passes sendmode and callback on; SMS sending receives just the
        ' message and throwOnError.
        If Me.BaseType = BaseTypes.Email Then
            MailConnector.SendMail(Me, sendmode, callback, throwOnError)
        Else
            MailConnector.SendSMS(Me, throwOnError)
        End If
    End Sub

End Class

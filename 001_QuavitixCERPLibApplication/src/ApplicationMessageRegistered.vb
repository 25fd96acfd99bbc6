''' <summary>
''' Pairs a message-handling object with an ApplicationMessage. Both references are set once in the
''' constructor, without null checks, and are afterwards only readable.
''' </summary>
Public Class ApplicationMessageRegistered
    Protected m_obj As IApplicationMessageHandlingObject
    Protected m_am As ApplicationMessage

    Public ReadOnly Property RegisteredObject As IApplicationMessageHandlingObject
        Get
            Return Me.m_obj
        End Get
    End Property
    Public ReadOnly Property RegisteredApplicationMessage As ApplicationMessage
        Get
            Return Me.m_am
        End Get
    End Property

    Public Sub New(obj As IApplicationMessageHandlingObject, am As ApplicationMessage)
        Me.m_obj = obj
        Me.m_am = am
    End Sub
End Class

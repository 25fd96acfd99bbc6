''' <summary>
''' Immutable message value: a MessageTypes code plus up to five untyped parameters, all set once by
''' the constructor and then exposed only through read-only properties. Because every parameter is
''' Object, a receiver must know for each message type what each slot holds, and cast it itself.
''' </summary>
Public Class ApplicationMessage
    ''' <summary>
    ''' Codes are explicit and grouped by number range rather than by order of declaration. For
    ''' example, MSG_OBJECT_WORKFLOWSTATE_CHANGED is 1006 although it is declared later. New members
    ''' must therefore be checked against every existing value. MSG_OBJECT_CLOSED (1001) and
    ''' MSG_OBJECTCLOSED (1002) are distinct codes, so comparisons must use the exact member.
    ''' </summary>
    Public Enum MessageTypes
        MSG_NONE = 0
        MSG_OBJECT_SAVED = 1000
        MSG_OBJECT_CLOSED = 1001
        MSG_OBJECTCLOSED = 1002
        MSG_OBJECT_OPENED = 1003
        MSG_OBJECT_DIRECTCHANGE = 1004
        MSG_OBJECT_ROWADDED = 1005
        MSG_OBJECT_STORED = 5000

        MSG_ACTIVITY_SAVE = 4000

        MSG_ACCOUNTING_BOOKED = 1100
        MSG_ACCOUNTING_UPDATELIST = 1101

        MSG_OBJECT_WORKFLOWSTATE_CHANGED = 1006

        MSG_FILESTORAGE_UPDATE = 2000
        MSG_FILESTORAGE_ADDFILE = 2001
        MSG_FILESTORAGE_ADDFOLDER = 2002

        MSG_WORKSPACE_OPENED = 2200
        MSG_WORKSPACE_CLOSED = 2201

        MSG_DASHBOARD_STATISTICRUN = 2300

        MSG_DISPOTIME_STATUSCHANGED = 3000
    End Enum

    Protected m_msg As MessageTypes = MessageTypes.MSG_NONE
    Protected m_param1 As Object = Nothing
    Protected m_param2 As Object = Nothing
    Protected m_param3 As Object = Nothing
    Protected m_param4 As Object = Nothing
    Protected m_param5 As Object = Nothing


    Public ReadOnly Property Message() As MessageTypes
        Get
            Message = Me.m_msg
        End Get
    End Property
    Public ReadOnly Property Param1() As Object
        Get
            Param1 = Me.m_param1
        End Get
    End Property
    Public ReadOnly Property Param2() As Object
        Get
            Param2 = Me.m_param2
        End Get
    End Property
    Public ReadOnly Property Param3() As Object
        Get
            Param3 = Me.m_param3
        End Get
    End Property
    Public ReadOnly Property Param4() As Object
        Get
            Param4 = Me.m_param4
        End Get
    End Property
    Public ReadOnly Property Param5() As Object
        Get
            Param5 = Me.m_param5
        End Get
    End Property

    ''' <summary>
    ''' Omitted arguments stay Nothing, so a receiver cannot tell a skipped parameter from an
    ''' explicit Nothing. For example, New(MSG_FILESTORAGE_ADDFILE, x) leaves Param2 through Param5
    ''' as Nothing.
    ''' </summary>
    Public Sub New(msg As MessageTypes, Optional param1 As Object = Nothing, Optional param2 As Object = Nothing, Optional param3 As Object = Nothing, Optional param4 As Object = Nothing, Optional param5 As Object = Nothing)
        Me.m_msg = msg
        Me.m_param1 = param1
        Me.m_param2 = param2
        Me.m_param3 = param3
        Me.m_param4 = param4
        Me.m_param5 = param5
    End Sub
End Class

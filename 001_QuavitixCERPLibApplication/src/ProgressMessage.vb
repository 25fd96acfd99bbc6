''' <summary>
''' Represents a Status or Message from processing
''' </summary>
Public Class ProgressMessage

    Public Property TextMessage As String
    Public Property Type As ProgressMessageTypes
    Public Property Jobnr As String
    Public Property Reportdate As Date
    Public Property Shift As Integer
    ''' <summary>
    ''' A new message starts as QUEUE, and nothing in this class ever moves it to Displayed.
    ''' </summary>
    Public Property State As States = States.QUEUE

    Public Enum States
        QUEUE = 0
        Displayed = 1
    End Enum

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets only the text and type; Jobnr, Reportdate and Shift keep their defaults.
    ''' </summary>
    Public Sub New(ByVal type As ProgressMessageTypes, ByVal infoMessage As String)
        Me.TextMessage = infoMessage
        Me.Type = type
    End Sub

    ''' <summary>
    ''' The console names further down are aliases for OK through SUMMARY, so Information and
    ''' Message both equal INFO (1).
    ''' </summary>
    Public Enum ProgressMessageTypes
        OK = 0
        INFO = 1
        WARNING = 2
        ERROR_STATE = 3
        SUMMARY = 4
        ' Namen, die die Konsole verwendet
        Information = INFO
        Message = INFO
        ShouldBeDone = WARNING
        Errors = ERROR_STATE
    End Enum
End Class

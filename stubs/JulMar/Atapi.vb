' Stand-in for JulMar's ATAPI library (JulMar.Atapi, telephony through Windows TAPI): there is no TAPI
' here, so the manager starts with no lines and no call ever comes in or goes out.
Namespace JulMar.Atapi
    Public Enum CallState
        None = 0
        Idle = 1
        Offering = 2
        Accepted = 4
        Dialtone = 8
        Dialing = 16
        Ringback = 32
        Busy = 64
        SpecialInfo = 128
        Connected = 256
        Proceeding = 512
        OnHold = 1024
        Conferenced = 2048
        OnHoldPendingConference = 4096
        OnHoldPendingTransfer = 8192
        Disconnected = 16384
        Unknown = 32768
    End Enum

    Public Enum CallOrigin
        Unknown = 0
        Outbound = 1
        Internal = 2
        External = 4
        Inbound = 8
    End Enum

    Public Class MakeCallParams
        Public Property DialPause As Integer
        Public Property NoAnswerTimeout As Integer
    End Class

    Public Interface ITapiCall
        ReadOnly Property Id As Integer
        ReadOnly Property CallState As CallState
    End Interface

    Public Class TapiCall
        Implements ITapiCall, IDisposable
        Public ReadOnly Property Id As Integer Implements ITapiCall.Id
        Public ReadOnly Property CallState As CallState Implements ITapiCall.CallState
        Public ReadOnly Property CallHandle As Runtime.InteropServices.SafeHandle
        Public ReadOnly Property CallOrigin As CallOrigin
        Public ReadOnly Property CallerId As String = ""
        Public ReadOnly Property CalledId As String = ""
        Public ReadOnly Property Line As TapiLine
        Public Function GetCommDevice() As String
            Return ""
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TapiLine
        Public ReadOnly Property Name As String = ""
        ''' <summary>
        ''' Open throws in this stub, whereas ATAPI's TapiLine.Open opens the line for the given
        ''' media modes; MakeCall below likewise throws instead of placing a call.
        ''' </summary>
        Public Sub Open(mediaModes As Integer)
            Throw New InvalidOperationException("No TAPI line is there.")
        End Sub
        Public Function MakeCall(address As String, countryCode As String, param As MakeCallParams) As TapiCall
            Throw New InvalidOperationException("No TAPI line is there.")
        End Function
    End Class

    Public Class CallStateEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Call] As TapiCall
        Public ReadOnly Property CallState As CallState
    End Class

    Public Class TapiManager
        Public Event CallStateChanged As EventHandler(Of CallStateEventArgs)
        Public Sub New(appName As String)
        End Sub
        ''' <summary>Succeeds; there are no lines.</summary>
        Public Function Initialize() As Boolean
            Return True
        End Function
        Public ReadOnly Property Lines As TapiLine() = New TapiLine() {}
        Public Sub Shutdown()
        End Sub
    End Class
End Namespace

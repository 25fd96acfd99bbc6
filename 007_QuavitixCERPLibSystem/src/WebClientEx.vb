' Extends WebClient so every request it creates gets a timeout in milliseconds, set through the
' constructor or setTimeout; a value of 0 keeps the WebRequest default.
Imports System.Net

Public Class WebClientEx
    Inherits WebClient

    Private _TimeoutMS As Integer = 0

    Sub New()
        MyBase.New()
    End Sub


    Sub New(ByVal TimeoutMS As Integer)
        MyBase.New()
        _TimeoutMS = TimeoutMS
    End Sub


    Public WriteOnly Property setTimeout() As Integer
        Set(ByVal Value As Integer)
            _TimeoutMS = Value
        End Set
    End Property


    Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
        Dim request As WebRequest = MyBase.GetWebRequest(address)
        ' The value is read as each request is built, so a change through setTimeout affects only
        ' later requests.
        If _TimeoutMS <> 0 Then
            request.Timeout = _TimeoutMS
        End If
        Return request
    End Function
End Class

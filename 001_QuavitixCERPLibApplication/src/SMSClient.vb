Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Client des SMS-Servers (system.mailconnector.smsserver / _port): zeilenbasiert über TCP.
''' Eine Anfrage "SEND nummer|absender|flash|text" beantwortet der Server mit einer Zeile
''' "250 gemeldete-nummer" oder "500 fehlertext". Die Verbindung wird beim ersten Send aufgebaut.
''' </summary>
Public Class SMSClient

    Public Property Host As String = ""
    Public Property Port As Integer

    Private m_client As TcpClient
    Private m_reader As StreamReader
    Private m_writer As StreamWriter

    Public Function Send(number As String, text As String, sender As String, isFlash As Boolean, ByRef claimedNumber As String) As String
        If m_client Is Nothing Then
            m_client = New TcpClient(Host, Port)
            m_reader = New StreamReader(m_client.GetStream, System.Text.Encoding.UTF8)
            m_writer = New StreamWriter(m_client.GetStream, New System.Text.UTF8Encoding(False)) With {.AutoFlush = True, .NewLine = vbCrLf}
        End If
        m_writer.WriteLine("SEND " & number & "|" & sender & "|" & If(isFlash, "1", "0") & "|" & text.Replace(vbCr, " ").Replace(vbLf, " "))
        Dim reply As String = If(m_reader.ReadLine(), "500 Keine Antwort vom SMS-Server")
        If reply.StartsWith("250") Then claimedNumber = reply.Substring(3).Trim
        Return reply
    End Function

    Public Sub ServerDisconnect()
        If m_client Is Nothing Then Return
        m_client.Close()
        m_client = Nothing
    End Sub

End Class

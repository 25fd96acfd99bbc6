' Runs file downloads on background threads and tracks each one by a generated handle.
' DownloadFile creates a CurrentDownload, whose constructor starts its thread at once, then stores
' it under its GUID handle and returns that handle. WaitForDownload pumps window messages until
' the thread's finish callback clears IsRunning. The worker copies the web response into the
' target file, using a registry proxy when one is set, and records failures in IsError and
' DownloadError instead of throwing. Dispose aborts every thread and clears the list.
Imports System.ComponentModel
Imports System.Net
Imports System.IO

Public Class DownloadManager
  Implements IDisposable

  ''' <summary>
  ''' Entries are keyed by handle and stay here after completion; only Dispose clears them.
  ''' </summary>
  Protected m_downloads As New SortedList(Of String, CurrentDownload)

  Public ReadOnly Property Downloads() As SortedList(Of String, CurrentDownload)
    Get
      Return m_downloads
    End Get
  End Property

  Public Function DownloadFile(ByVal source As String, ByVal target As String) As String

    Dim dl As New CurrentDownload(source, target)
    m_downloads.Add(dl.Handle, dl)
    Return dl.Handle

  End Function

  ''' <summary>
  ''' An unknown handle returns at once. Errors are not rethrown here, so callers check IsError and
  ''' DownloadError afterwards.
  ''' </summary>
  Public Sub WaitForDownload(ByVal handle As String)

    If m_downloads.ContainsKey(handle) = True Then
      While m_downloads(handle).IsRunning = True
        Windows.Forms.Application.DoEvents()
      End While
    End If

  End Sub

#Region "IDisposable Support"
  Private disposedValue As Boolean ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)

    If Not Me.disposedValue Then
      If disposing Then

        For Each dl As CurrentDownload In m_downloads.Values

          dl.DownloadThread.Thread.Abort()
        Next

        m_downloads.Clear()

      End If
    End If
    ' The flag is set even when disposing is False, so a repeated call does nothing.
    Me.disposedValue = True
  End Sub

  ' This code added by Visual Basic to correctly implement the disposable pattern.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Dispose(True)
  End Sub
#End Region
End Class

Public Class CurrentDownload
  Public Property Handle As String
  Public Property DownloadThread As TORNEVELThread
  Public Property SourceFile As String
  Public Property TargetFile As String
  Public Property IsRunning As Boolean
  Public Property IsError As Boolean
  Public Property DownloadError As Exception

  Public Sub New(ByVal source As String, ByVal target As String)

    Me.SourceFile = source
    Me.TargetFile = target
    Me.Handle = Guid.NewGuid.ToString
    ' IsRunning is set before the thread starts, so WaitForDownload cannot see False before the
    ' work has finished.
    Me.IsRunning = True
    Me.IsError = False

    ' DownloadThreadProc does the transfer, and DownloadThreadFinishedProc clears IsRunning when
    ' the thread finishes.
    Me.DownloadThread = New TORNEVELThread(AddressOf DownloadThreadProc, AddressOf DownloadThreadFinishedProc, Nothing, Nothing, 1, 1, "CERPThread")
    Me.DownloadThread.Start()

  End Sub
  Protected Sub DownloadThreadProc(ByVal currentthread As TORNEVELThread)

    Dim req As WebRequest = Nothing

    Try

      CERPTracing.GetInstance.Trace("Die Datei '" + SourceFile + "' wird heruntergeladen. Zielspeicherort ist '" + TargetFile + "'", CERPTracing.TraceLevels.Information, 1, False)


      req = WebRequest.Create(SourceFile)

      Dim proxyurl As String = ""
      proxyurl = CERPRegistry.GetValue("", "ProxyURL", "", CERPRegistry.Hives.UsePredefined)
      ' The port defaults to 0. The proxy is used only when ProxyURL is non-empty.
      Dim proxyport As Integer = CERPRegistry.GetValue("", "ProxyPort", 0, CERPRegistry.Hives.UsePredefined)

      If proxyurl <> "" Then
        CERPTracing.GetInstance.Trace("Ein Proxyserver wurde angegeben (" + proxyurl + ":" & proxyport & "). Dieser Proxyserver wird für die ausgehende Verbindung verwendet.", CERPTracing.TraceLevels.Verbose1, 1, False)

        req.Proxy = New System.Net.WebProxy(proxyurl, proxyport)
        req.Proxy.Credentials = CredentialCache.DefaultCredentials
      End If

      Using resp As WebResponse = req.GetResponse()

      Using stream As Stream = resp.GetResponseStream()
      Using br As BinaryReader = New BinaryReader(stream)
      Using fs As FileStream = New FileStream(TargetFile, FileMode.Create)
      Dim n As Long
      ' Read the bytes
      If resp.ContentLength < 0 Then
        stream.CopyTo(fs)
      Else
      For n = 1 To resp.ContentLength
        fs.WriteByte(br.ReadByte())
      Next
      End If

      ' Flush and close the stream
      fs.Flush()
      fs.Close()
      End Using
      End Using
      End Using
      End Using

        Catch ex As Exception

            Dim cex As New CERPException(0, "Beim Download einer Datei ist ein Fehler aufgetreten. Der Client für die Remote-Unterstützung konnte nicht heruntergeladen werden." & vbCrLf & vbCrLf & "Laden Sie den Client von der Website http://www.support-portal.example/support herunter, um Remoteunterstützung zu erhalten.", ex, False)
            ' The request is aborted so its connection is released before the error is stored.
            If req IsNot Nothing Then
                req.Abort()
            End If

            cex.Data.Add("URL", SourceFile)
            cex.Data.Add("Target", TargetFile)

            Me.IsError = True
            Me.DownloadError = cex

        End Try

    End Sub
  Protected Sub DownloadThreadFinishedProc(ByVal currentthread As TORNEVELThread)
        Me.IsRunning = False
    End Sub
End Class

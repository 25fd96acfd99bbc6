' Stand-in for MailBee.NET's IMAP client (MailBee.ImapMail): hands on to MailKit's ImapClient.
Imports MailKit
Imports MailKit.Net.Imap
Imports MailKit.Search

Namespace MailBee.ImapMail
    ''' <summary>
    ''' Runs every client call through Run, which holds the client's SyncRoot so calls go one at a
    ''' time, counts m_busy for IsBusy and IsIdle, and raises ErrorOccurred before rethrowing.
    ''' Search, DownloadEnvelopes and SetMessageFlags work on m_folder, so ExamineFolder or
    ''' SelectFolder must be called before them. Each Async method only runs its synchronous version
    ''' on the thread pool.
    ''' </summary>
    <Flags>
    Public Enum SystemMessageFlags
        None = 0
        Seen = 1
        Answered = 2
        Flagged = 4
        Deleted = 8
        Draft = 16
        Recent = 32
    End Enum

    Public Enum MessageFlagAction
        Replace = 0
        Add = 1
        Remove = 2
    End Enum

    <Flags>
    Public Enum EnvelopeParts
        None = 0
        Uid = 1
        Flags = 2
        InternalDate = 4
        Rfc822Size = 8
        BodyStructure = 16
        MessageEnvelope = 32
        All = 63
    End Enum

    Public Class UidCollection
        Inherits List(Of Long)
    End Class

    Public Class Folder
        Public Property Name As String
        Public Property ShortName As String
    End Class

    Public Class FolderCollection
        Inherits List(Of Folder)
    End Class

    Public Class MessageFlagSet
        Public Property SystemFlags As SystemMessageFlags
    End Class

    Public Class ImapBodyStructure
        Public Property ContentType As String
        Public Property Disposition As String
    End Class

    Public Class ImapBodyStructureCollection
        Inherits List(Of ImapBodyStructure)
    End Class

    Public Class ImapBodyStructureRoot
        Friend ReadOnly Parts As New ImapBodyStructureCollection
        Public Function GetAllParts() As ImapBodyStructureCollection
            Return Parts
        End Function
    End Class

    Public Class Envelope
        Public Property Uid As Long
        Public Property Subject As String = ""
        Public Property From As New Mime.EmailAddress
        Public Property Sender As New Mime.EmailAddress
        Public Property DateReceived As Date
        Public Property Flags As New MessageFlagSet
        Public Property BodyStructure As New ImapBodyStructureRoot
        Public Property MessagePreview As Mime.MailMessage
    End Class

    Public Class EnvelopeCollection
        Inherits List(Of Envelope)
    End Class

    Public Class ImapUtils
        Public Shared Function GetImapDateString(d As Date) As String
            Return d.ToString("d-MMM-yyyy", Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class Imap
        Implements IDisposable
        Private ReadOnly m_client As New ImapClient
        Private m_folder As IMailFolder
        Private m_busy As Integer

        Public Event ErrorOccurred As ErrorEventHandler

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return m_client.IsConnected
            End Get
        End Property
        Public ReadOnly Property IsBusy As Boolean
            Get
                Return m_busy > 0
            End Get
        End Property
        Public ReadOnly Property IsIdle As Boolean
            Get
                Return m_busy = 0
            End Get
        End Property
        Public ReadOnly Property UidValidity As Long
            Get
                Return If(m_folder Is Nothing, 0, CLng(m_folder.UidValidity))
            End Get
        End Property

        ' Runs one client call at a time; a failure raises ErrorOccurred and is thrown on.
        Private Function Run(Of T)(f As Func(Of T)) As T
            SyncLock m_client.SyncRoot
                Threading.Interlocked.Increment(m_busy)
                Try
                    Return f()
                Catch ex As Exception
                    RaiseEvent ErrorOccurred(Me, New ErrorEventArgs(ex, True))
                    Throw
                Finally
                    Threading.Interlocked.Decrement(m_busy)
                End Try
            End SyncLock
        End Function

        Public Function Connect(serverName As String, port As Integer) As Boolean
            Return Run(Function()
                           m_client.Connect(serverName, port, MailKit.Security.SecureSocketOptions.Auto)
                           Return True
                       End Function)
        End Function
        Public Function ConnectAsync(serverName As String, port As Integer) As Task(Of Boolean)
            Return Task.Run(Function() Connect(serverName, port))
        End Function

        ''' <summary>
        ''' authMethods is ignored here and MailKit chooses the mechanism; MailBee's Login uses this
        ''' argument to choose the authentication methods.
        ''' </summary>
        Public Function Login(accountName As String, password As String, authMethods As AuthenticationMethods) As Boolean
            Return Run(Function()
                           m_client.Authenticate(New System.Net.NetworkCredential(accountName, password))
                           Return True
                       End Function)
        End Function

        Public Function Disconnect() As Boolean
            Return Run(Function()
                           m_client.Disconnect(True)
                           Return True
                       End Function)
        End Function

        Public Function NoopAsync() As Task(Of Boolean)
            Return Task.Run(Function() Run(Function()
                                               m_client.NoOp()
                                               Return True
                                           End Function))
        End Function

        Public Function DownloadFolders(subscribedOnly As Boolean) As FolderCollection
            Return Run(Function()
                           Dim fc As New FolderCollection
                           Dim ns = m_client.PersonalNamespaces(0)
                           For Each f In m_client.GetFolders(ns, subscribedOnly)
                               If f.Attributes.HasFlag(FolderAttributes.NonExistent) Then Continue For
                               fc.Add(New Folder With {.Name = f.FullName, .ShortName = f.Name})
                           Next
                           Return fc
                       End Function)
        End Function

        Private Function OpenFolder(folderName As String, access As FolderAccess) As Boolean
            Return Run(Function()
                           m_folder = m_client.GetFolder(folderName)
                           m_folder.Open(access)
                           Return True
                       End Function)
        End Function
        Public Function ExamineFolder(folderName As String) As Boolean
            Return OpenFolder(folderName, FolderAccess.ReadOnly)
        End Function
        Public Function ExamineFolderAsync(folderName As String) As Task(Of Boolean)
            Return Task.Run(Function() ExamineFolder(folderName))
        End Function
        Public Function SelectFolder(folderName As String) As Boolean
            Return OpenFolder(folderName, FolderAccess.ReadWrite)
        End Function
        Public Function SelectFolderAsync(folderName As String) As Task(Of Boolean)
            Return Task.Run(Function() SelectFolder(folderName))
        End Function

        ''' <summary>All UIDs of the open folder.</summary>
        Public Function Search() As UidCollection
            Return Search(True, "ALL")
        End Function
        ''' <summary>Searches the open folder with an IMAP search expression, e.g. "UNSEEN SINCE 1-Jan-2020".</summary>
        Public Function Search(returnUids As Boolean, query As String) As UidCollection
            Return Run(Function()
                           Dim uc As New UidCollection
                           For Each u In CType(m_folder, ImapFolder).Search(query).UniqueIds
                               uc.Add(u.Id)
                           Next
                           Return uc
                       End Function)
        End Function

        Private Function ParseSet(messageIndexSet As String) As IList(Of UniqueId)
            Dim s As UniqueIdSet = Nothing
            If Not UniqueIdSet.TryParse(messageIndexSet, s) Then Throw New ArgumentException("Invalid UID set: " & messageIndexSet)
            Return s
        End Function

        ''' <summary>Envelopes of the given UIDs; MessagePreview holds the message, its bodies cut to bodyPreviewSize
        ''' characters (negative: whole).</summary>
        Public Function DownloadEnvelopes(messageIndexSet As String, indexIsUid As Boolean, parts As EnvelopeParts, bodyPreviewSize As Integer) As EnvelopeCollection
            Return Run(Function()
                           Dim ec As New EnvelopeCollection
                           Dim items = MessageSummaryItems.UniqueId Or MessageSummaryItems.Envelope Or MessageSummaryItems.Flags Or MessageSummaryItems.InternalDate Or MessageSummaryItems.BodyStructure
                           For Each s In m_folder.Fetch(ParseSet(messageIndexSet), items)
                               Dim e As New Envelope With {.Uid = s.UniqueId.Id, .Subject = If(s.Envelope?.Subject, ""),
                                   .DateReceived = If(s.Envelope?.Date, s.InternalDate).GetValueOrDefault().LocalDateTime}
                               e.Flags.SystemFlags = CType(CInt(s.Flags.GetValueOrDefault()) And 63, SystemMessageFlags)
                               Dim fm = s.Envelope?.From.Mailboxes.FirstOrDefault()
                               If fm IsNot Nothing Then e.From = New Mime.EmailAddress With {.Email = fm.Address, .DisplayName = If(fm.Name, "")}
                               Dim sm = s.Envelope?.Sender.Mailboxes.FirstOrDefault()
                               e.Sender = If(sm Is Nothing, e.From, New Mime.EmailAddress With {.Email = sm.Address, .DisplayName = If(sm.Name, "")})
                               If s.BodyParts IsNot Nothing Then
                                   For Each bp In s.BodyParts
                                       e.BodyStructure.Parts.Add(New ImapBodyStructure With {.ContentType = bp.ContentType.MimeType, .Disposition = bp.ContentDisposition?.Disposition})
                                   Next
                               End If
                               Dim mm As New Mime.MailMessage
                               mm.FromMimeMessage(m_folder.GetMessage(s.UniqueId))
                               If bodyPreviewSize >= 0 AndAlso mm.BodyPlainText.Length > bodyPreviewSize Then mm.BodyPlainText = mm.BodyPlainText.Substring(0, bodyPreviewSize)
                               e.MessagePreview = mm
                               ec.Add(e)
                           Next
                           Return ec
                       End Function)
        End Function
        Public Function DownloadEnvelopesAsync(messageIndexSet As String, indexIsUid As Boolean, parts As EnvelopeParts, bodyPreviewSize As Integer) As Task(Of EnvelopeCollection)
            Return Task.Run(Function() DownloadEnvelopes(messageIndexSet, indexIsUid, parts, bodyPreviewSize))
        End Function

        ''' <summary>
        ''' indexIsUid is ignored, so messageIndexSet is always parsed as UIDs; in MailBee, false
        ''' means sequence numbers.
        ''' </summary>
        Public Function SetMessageFlags(messageIndexSet As String, indexIsUid As Boolean, systemFlags As SystemMessageFlags, action As MessageFlagAction) As Boolean
            Return Run(Function()
                           Dim f = CType(CInt(systemFlags), MessageFlags)
                           Dim uids = ParseSet(messageIndexSet)
                           Select Case action
                               Case MessageFlagAction.Add : m_folder.AddFlags(uids, f, True)
                               Case MessageFlagAction.Remove : m_folder.RemoveFlags(uids, f, True)
                               Case Else : m_folder.SetFlags(uids, f, True)
                           End Select
                           Return True
                       End Function)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_client.Dispose()
        End Sub
    End Class
End Namespace

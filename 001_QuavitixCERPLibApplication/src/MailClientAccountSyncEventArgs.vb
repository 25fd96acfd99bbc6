''' <summary>
''' Event-argument classes that pass mail account, folder and message details between mail client
''' components. The sync arguments keep the mail client given to the constructor. Setting a raw
''' folder name also stores a display version, with each "INBOX" replaced by the client's inbox
''' name. The other classes only hold values.
''' </summary>
Public Class MailClientAccountSyncEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Provides InboxName for the display-name derivation and is set in the constructor, so it must
    ''' be non-null before either name setter runs.
    ''' </summary>
    Protected m_mailclient As MailClient

    Public Property Account As MailClientAccount

    Protected m_foldername As String
    Protected m_foldernameshort As String
    Public Property FolderName As String
        Set(value As String)
            m_foldername = value
            ' For example, with InboxName "Posteingang", "INBOX/Archive" becomes
            ' "Posteingang/Archive". The match is case-sensitive, and setting Nothing throws
            ' because Replace is called on the value.
            m_foldernamereadable = m_foldername.Replace("INBOX", m_mailclient.InboxName)
        End Set
        Get
            Return m_foldername
        End Get
    End Property

    Public Property FolderNameShort As String
        Set(value As String)
            m_foldernameshort = value
            ' The short name is derived the same way, and each display value stays Nothing until
            ' its setter runs.
            m_foldernameshortreadable = m_foldernameshort.Replace("INBOX", m_mailclient.InboxName)
        End Set
        Get
            Return m_foldernameshort
        End Get
    End Property

    Protected m_foldernamereadable As String
    Public ReadOnly Property FolderNameReadable As String
        Get
            Return m_foldernamereadable
        End Get
    End Property

    Protected m_foldernameshortreadable As String
    Public ReadOnly Property FolderNameShortReadable As String
        Get
            Return m_foldernameshortreadable
        End Get
    End Property

    Public Property IsAccountFolder As Boolean

    Public Sub New(ByVal mc As MailClient)
        m_mailclient = mc
    End Sub
End Class

''' <summary>
''' These display names are not derived, so the caller must fill them in.
''' </summary>
Public Class MailClientPanelFolderContentUpdatedEventArgs
    Inherits EventArgs

    Public Property Account As MailClientAccount
    Public Property FolderName As String
    Public Property FolderNameReadable As String
    Public Property FolderNameShort As String
    Public Property FolderNameShortReadable As String
    Public Property MessagesCount As Integer
    Public Property MessagesUnseenCount As Integer
End Class


Public Class MailClientPanelFolderChangedEventArgs
    Inherits EventArgs

    Public Property AccountGUID As String
    Public Property FolderName As String
    Public Property FolderNameReadable As String

    Public Property MessageInFolderCount As Integer
    Public Property MessageInFolderUnseenCount As Integer
End Class


Public Class MailClientFolderViewFolderChangedEventArgs
    Inherits EventArgs

    Public Property AccountGUID As String
    Public Property IsAccountFolder As Boolean
    Public Property FolderName As String
    Public Property FolderNameReadable As String
End Class

Public Class MailCLientMessagesViewSelectedMailChangedEventArgs
    Inherits EventArgs

    Public Property AccountGUID As String
    Public Property CurrentFolderName As String
    Public Property Uid As Integer

End Class

''' <summary>
''' A FileStorageItem for a folder, with an IsJustCreated flag set through the optional constructor
''' argument. Clone copies identity, dates, users and name into a new instance, with a new
''' FileStorageLocation built from the same Url and FileOperationsUrl.
''' </summary>
Public Class FileStorageFolder
    Inherits FileStorageItem

    Public Property IsJustCreated As Boolean

    Public Sub New(fs As FileStorage)
        MyBase.New(fs)
    End Sub

    Public Sub New(fs As FileStorage, path As String, name As String, Optional justCreated As Boolean = False)
        MyBase.New(fs, path, name)
        Me.IsJustCreated = justCreated
    End Sub

    ''' <summary>
    ''' IsJustCreated is not copied, so the clone always starts with it False.
    ''' </summary>
    Public Function Clone() As FileStorageFolder

        Dim tmp As New FileStorageFolder(Me.FileStorage)

        tmp.UniqueId = Me.UniqueId
        tmp.DateCreated = Me.DateCreated
        tmp.DateModified = Me.DateModified
        tmp.UserChanged = Me.UserChanged
        tmp.UserCreated = Me.UserCreated
        tmp.Location = New FileStorageLocation(Me.Location.Url, Me.Location.FileOperationsUrl)
        tmp.Name = Me.Name

        Return tmp

    End Function

End Class


''' <summary>
''' Holds one file's description: its location, whether it lives in file storage or the database,
''' its file type and its name, all set together by the constructor.
''' </summary>
Public Class FileStorageFile

    Public Property Path As Object
    Public Property StoreType As FileStorageFileTypes
    Public Property FileType As String
    Public Property Name As String

    ''' <summary>
    ''' The explicit values 0 and 1 keep the numbers stable if the members are reordered.
    ''' </summary>
    Public Enum FileStorageFileTypes
        filestorage = 0
        database = 1
    End Enum

    Public Sub New(path As Object,
                   storetype As FileStorageFileTypes,
                   filetype As String, name As String)
        Me.Path = path
        Me.StoreType = storetype
        Me.FileType = filetype
        Me.Name = name
    End Sub

End Class

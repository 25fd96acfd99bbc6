Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Folder tree of one object's file storage. The folders are rows of global.filestorage_folders
''' (read by global.sel_filestorage_folders, written by global.ins_filestorage_folder); the files
''' of a folder lie on disk in FileStoragePath\objecttype\objectid\folderguid.
''' </summary>
Public Class FilestorageDataProvider
    Implements IDisposable

    ''' <summary>
    ''' How FilestorageUtil names the folder a stored file gets: a new GUID or the next number.
    ''' </summary>
    Public Enum FileStorageStructureTypes
        NumberedFolders = 0
        EncryptedFolders = 1
    End Enum

    ''' <summary>
    ''' One folder. The root folder has no parent GUID and the name "&lt;root&gt;".
    ''' </summary>
    Public Class FilestorageElement
        Public Property GUID As String = ""
        Public Property ParentGUID As String = ""
        Public Property Name As String = ""
    End Class

    Protected m_folders As List(Of FilestorageElement)
    Protected m_controls As New List(Of IFilestorageControl)
    Protected m_folderguidcurrent As String = ""

    Public Property ObjectID As Integer
    Public Property ObjectType As String
    Public Property OwnerObjectId As Integer
    Public Property OwnerObjectType As String
    Public ReadOnly Property Database As CERPSqlDatabase
    Public ReadOnly Property FileStoragePath As String
    Public ReadOnly Property RepositoryPath As String
    Public ReadOnly Property FilestorageStructureType As FileStorageStructureTypes
    Public ReadOnly Property RootSymbolicName As String = ""
    Public ReadOnly Property Suffix As String = ""

    Public Sub New(objectid As Integer, objecttype As String, database As CERPSqlDatabase, filestoragepath As String, repositorypath As String, structuretype As FileStorageStructureTypes)
        Me.ObjectID = objectid
        Me.ObjectType = objecttype
        _Database = database
        _FileStoragePath = filestoragepath
        _RepositoryPath = repositorypath
        _FilestorageStructureType = structuretype
    End Sub

    ''' <summary>
    ''' The folder DocumentManagerBase and TemplateOperations keep the template files in.
    ''' </summary>
    Public ReadOnly Property TemplatePath As String
        Get
            Return RepositoryPath & "\DocumentManager\Templates\"
        End Get
    End Property

    ''' <summary>
    ''' All folders of the object, read on first use. An object without folders gets its root.
    ''' </summary>
    Public ReadOnly Property Folders As List(Of FilestorageElement)
        Get
            If m_folders Is Nothing Then
                m_folders = New List(Of FilestorageElement)
                Using d As CERPSqlDataObject = Database.GetData("global.sel_filestorage_folders", New Object() {ObjectType, ObjectID})
                    For Each r As DataRow In d.Dataset.Tables(0).Rows
                        m_folders.Add(New FilestorageElement With {.GUID = r("folder_guid").ToString, .ParentGUID = Conv.ToString(r("folder_parent_guid"), ""), .Name = r("folder_name").ToString})
                    Next
                End Using
                If FolderRoot Is Nothing Then CreateFolder("", "<root>")
            End If
            Return m_folders
        End Get
    End Property

    Public ReadOnly Property FolderRoot As FilestorageElement
        Get
            Return Folders.Find(Function(f) f.ParentGUID = "")
        End Get
    End Property

    Public ReadOnly Property FolderGuidRoot As String
        Get
            Return FolderRoot.GUID
        End Get
    End Property

    ''' <summary>
    ''' The root until another folder is chosen.
    ''' </summary>
    Public Property FolderGuidCurrent As String
        Get
            Return If(m_folderguidcurrent = "", FolderGuidRoot, m_folderguidcurrent)
        End Get
        Set(value As String)
            m_folderguidcurrent = value
        End Set
    End Property

    Public ReadOnly Property FolderCurrent As FilestorageElement
        Get
            Return GetElement(FolderGuidCurrent)
        End Get
    End Property

    ''' <summary>
    ''' The folders from the root down to the current folder.
    ''' </summary>
    Public ReadOnly Property PathCurrentFolder As List(Of FilestorageElement)
        Get
            Return GetPath(FolderGuidCurrent)
        End Get
    End Property

    ''' <summary>
    ''' The path of the current folder, see GetPathStringForFolder.
    ''' </summary>
    Default Public ReadOnly Property PathStringCurrentFolder(internalPath As Boolean) As String
        Get
            Return GetPathStringForFolder(FolderGuidCurrent, internalPath)
        End Get
    End Property

    Public Function GetElement(guid As String) As FilestorageElement
        Return Folders.Find(Function(f) f.GUID = guid)
    End Function

    Public Function GetPath(guid As String) As List(Of FilestorageElement)
        Dim l As New List(Of FilestorageElement)
        Dim e As FilestorageElement = GetElement(guid)
        While e IsNot Nothing
            l.Insert(0, e)
            e = GetElement(e.ParentGUID)
        End While
        Return l
    End Function

    ''' <summary>
    ''' Internal: the folder names below the root joined by "/", as GetElementByPath takes them
    ''' ("Sales/Offers"). Otherwise the path as shown, starting with the root's symbolic name
    ''' ("Kunde 4711\Sales\Offers").
    ''' </summary>
    Public Function GetPathStringForFolder(guid As String, internalPath As Boolean) As String
        Dim names As List(Of String) = GetPath(guid).Skip(1).Select(Function(f) f.Name).ToList
        If internalPath Then Return String.Join("/", names)
        names.Insert(0, If(RootSymbolicName = "", "<Hauptverzeichnis>", RootSymbolicName & Suffix))
        Return String.Join("\", names)
    End Function

    ''' <summary>
    ''' Follows the names of a path like "Sales/Offers" from the root; Nothing if one is missing.
    ''' </summary>
    Public Function GetElementByPath(path As String) As FilestorageElement
        Dim e As FilestorageElement = FolderRoot
        For Each n As String In path.Split("/"c)
            If e Is Nothing Then Exit For
            If n <> "" Then e = Folders.Find(Function(f) f.ParentGUID = e.GUID AndAlso String.Compare(f.Name, n, True) = 0)
        Next
        Return e
    End Function

    ''' <summary>
    ''' Creates a folder below the given parent ("" for the root) and returns its GUID.
    ''' </summary>
    Public Function CreateFolder(parentGuid As String, name As String) As String
        Dim g As String = System.Guid.NewGuid.ToString
        Database.ExecuteProcedure("global.ins_filestorage_folder", New Object() {g, If(parentGuid = "", DBNull.Value, CObj(parentGuid)), name, ObjectType, ObjectID})
        If m_folders IsNot Nothing Then m_folders.Add(New FilestorageElement With {.GUID = g, .ParentGUID = parentGuid, .Name = name})
        Return g
    End Function

    ''' <summary>
    ''' The directory that holds the files of a folder.
    ''' </summary>
    Public Function GetFolderDirectory(guid As String) As String
        Return IO.Path.Combine(FileStoragePath, ObjectType, ObjectID.ToString, guid)
    End Function

    Public Sub UpdateRootSymbolicName(rootSymbolicName As String, suffix As String)
        _RootSymbolicName = rootSymbolicName
        _Suffix = suffix
    End Sub

    ''' <summary>
    ''' Shows this provider's data in the control (each has a FilestorageDataProvider property);
    ''' registered controls are reloaded with the data.
    ''' </summary>
    Public Sub RegisterControl(c As IFilestorageControl)
        CObj(c).FilestorageDataProvider = Me
        If Not m_controls.Contains(c) Then m_controls.Add(c)
    End Sub

    ''' <summary>
    ''' Reads the folders anew and reloads the registered controls.
    ''' </summary>
    Public Sub ReloadData(Optional ByVal IsNoTreeChange As Boolean = False)
        m_folders = Nothing
        For Each c As IFilestorageControl In m_controls
            c.ReloadData(IsNoTreeChange)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_controls.Clear()
    End Sub
End Class

Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Folder tree of one object's file storage: the folder rows of cerp_userconf.filestorage in the
''' partition "object", as FileStorage_SQLInternal keeps them (root: parentid NULL). The files of a
''' folder lie on disk in FileStoragePath\objecttype\objectid\folderguid.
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
    ''' One folder. The root folder has no parent GUID.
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
                For Each r As DataRow In Query("select f.guid, p.guid as parentguid, f.name from cerp_userconf.filestorage f left join cerp_userconf.filestorage p on p.id = f.parentid " &
                                               "where f.partitionkey = 'object' and f.objecttype = @p0 and f.objectid = @p1 and f.type = 'folder'").Rows
                    m_folders.Add(New FilestorageElement With {.GUID = r("guid").ToString, .ParentGUID = Conv.ToString(r("parentguid"), ""), .Name = r("name").ToString})
                Next
                If FolderRoot Is Nothing Then CreateFolder("", "Basisordner")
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
        Query("insert into cerp_userconf.filestorage (partitionkey, objecttype, objectid, guid, parentid, type, name, flag_system, datecreated) " &
              "select 'object', @p0, @p1, @p2, (select id from cerp_userconf.filestorage where guid = @p3), 'folder', @p4, @p5, @p6", g, parentGuid, name, parentGuid = "", DateTime.Now)
        If m_folders IsNot Nothing Then m_folders.Add(New FilestorageElement With {.GUID = g, .ParentGUID = parentGuid, .Name = name})
        Return g
    End Function

    ''' <summary>
    ''' Checks a file in: its content becomes a file row named filename in the folder of targetPath (as
    ''' GetElementByPath takes it).
    ''' </summary>
    Public Sub CheckinFile(sourceFile As String, filename As String, targetPath As String)
        Query("insert into cerp_userconf.filestorage (partitionkey, objecttype, objectid, guid, parentid, type, name, data, datecreated) " &
              "select 'object', @p0, @p1, @p2, (select id from cerp_userconf.filestorage where guid = @p3), 'file', @p4, @p5, @p6", System.Guid.NewGuid.ToString, GetElementByPath(targetPath).GUID, filename, IO.File.ReadAllBytes(sourceFile), DateTime.Now)
    End Sub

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

    ''' <summary>
    ''' Runs a statement with @p0, @p1 = object type and id and the given values as @p2, @p3 ...;
    ''' returns its result (empty for statements without one).
    ''' </summary>
    Private Function Query(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable("filestorage")
        Using cn As New SqlClient.SqlConnection(Database.ConnectionString), cmd As New SqlClient.SqlCommand(sql, cn)
            Dim all As New List(Of Object) From {ObjectType, ObjectID}
            all.AddRange(values)
            For i As Integer = 0 To all.Count - 1
                cmd.Parameters.AddWithValue("@p" & i, all(i))
            Next
            cn.Open()
            Using rd As SqlClient.SqlDataReader = cmd.ExecuteReader
                dt.Load(rd)
            End Using
        End Using
        Return dt
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_controls.Clear()
    End Sub
End Class

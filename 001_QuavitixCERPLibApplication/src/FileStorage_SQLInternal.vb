Imports System.Data.SqlClient
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Dateiablage in der Inhaltsdatenbank: Ordner und Dateien (mit Inhalt) sind Zeilen der Tabelle
''' cerp_userconf.filestorage, getrennt nach Partition (PartitionKey), Objekttyp und Objekt-ID.
''' Jede Ablage hat einen Basisordner (parentid NULL), der beim ersten Zugriff angelegt wird.
''' </summary>
Public Class FileStorage_SQLInternal
    Inherits FileStorage

    ''' <summary>
    ''' The aliases (uniqueid, filename, path, parentpath, filebasetype) give each row the column
    ''' names the item classes read; an item's path is its row id as text. The trailing space lets
    ''' "where" be appended directly.
    ''' </summary>
    Private Const SelectColumns As String = "select id, guid, guid as uniqueid, name, name as filename, cast(id as varchar(20)) as path, cast(parentid as varchar(20)) as parentpath, parentid, type, type as filebasetype, flag_system, flag_readonly, flag_checkedout, datecreated, datemodified, usercreated, userchanged, followupdate, validuntil from cerp_userconf.filestorage "
    Private Const Scope As String = "partitionkey = @p0 and objecttype = @p1 and objectid = @p2"

    Private m_RootFolder As FileStorageFolder
    Private m_CurrentFolder As FileStorageFolder
    ''' <summary>
    ''' WithEvents lets m_ribbon_CommandClicked receive the ribbon's CommandClicked.
    ''' </summary>
    Private WithEvents m_ribbon As FileStorage_SQLInternal_Ribbon

    Public Overrides ReadOnly Property DisplayType As FileStorageDisplayTypes = FileStorageDisplayTypes.FilesAndFolders
    Public Overrides ReadOnly Property FileStorageType As FileStorageTypes = FileStorageTypes.SQLInternal
    Public Overrides ReadOnly Property CanFolders As Boolean = True

    Public Sub New(ByVal objecttype As String, ByVal objectid As Integer, ByVal objectmappingkey As String, ByVal partitionkey As String, ByVal modulename As Object, ByVal filestoragekey As Object)
        MyBase.New(objecttype, objectid, objectmappingkey, partitionkey, modulename, filestoragekey)
    End Sub

    Public Overrides ReadOnly Property Ribbon As Janus.Windows.Ribbon.Ribbon
        Get
            ' The ribbon is created on first read and reused afterwards.
            If m_ribbon Is Nothing Then m_ribbon = New FileStorage_SQLInternal_Ribbon
            Return m_ribbon.Ribbon
        End Get
    End Property

    Private Sub m_ribbon_CommandClicked(cmd As String) Handles m_ribbon.CommandClicked
        Me.ExecuteCommand(cmd)
    End Sub

    Public Overrides ReadOnly Property RootFolder As FileStorageFolder
        Get
            If m_RootFolder Is Nothing Then
                ' Only the first read queries; afterwards the cached folder is returned.
                Dim dt As DataTable = Query(SelectColumns & "where " & Scope & " and parentid is null")
                If dt.Rows.Count = 0 Then
                    ' With no base folder yet, one is inserted as a system folder with no parent
                    ' and null data, then read back to get its id and guid.
                    Insert(DBNull.Value, "folder", "Basisordner", DBNull.Value, True)
                    dt = Query(SelectColumns & "where " & Scope & " and parentid is null")
                    m_RootFolder = CType(FileStorageItem.CreateItem(Me, dt.Rows(0)), FileStorageFolder)
                    m_RootFolder.IsJustCreated = False
                    ' InitializeFolderStructure runs only in this branch, i.e. once, when the base
                    ' folder has just been created.
                    InitializeFolderStructure()
                Else
                    m_RootFolder = CType(FileStorageItem.CreateItem(Me, dt.Rows(0)), FileStorageFolder)
                End If
            End If
            Return m_RootFolder
        End Get
    End Property

    Public Overrides Property CurrentFolder As FileStorageFolder
        Get
            ' Falls back to the cached base folder field rather than the RootFolder property, so
            ' this returns Nothing until RootFolder has been read once.
            Return If(m_CurrentFolder, m_RootFolder)
        End Get
        Set(value As FileStorageFolder)
            m_CurrentFolder = value
        End Set
    End Property

    Public Overrides Function CheckRootFolderExists() As Boolean
        ' Checks for the base folder without creating it, unlike RootFolder.
        Return Query(SelectColumns & "where " & Scope & " and parentid is null").Rows.Count > 0
    End Function

    Public Overrides Function GetFolder(folderurl As String) As FileStorageFolder
        ' The url is the item's guid; a guid that belongs to a file yields Nothing here through
        ' TryCast, and GetFile does the same for folders.
        Return TryCast(OnGetItemByUniqueId(folderurl), FileStorageFolder)
    End Function

    Public Overrides Function GetFile(fileurl As String) As FileStorageFile
        Return TryCast(OnGetItemByUniqueId(fileurl), FileStorageFile)
    End Function

    Protected Overrides Sub OnUpdateFolders()
        ' Reading RootFolder makes sure the base folder row exists before anything is listed.
        Dim dummy As FileStorageFolder = Me.RootFolder
        Memory.DisposeObject(Me.Folders)
        Me.Folders = New DataSet
        ' Lists all folders of the storage at any depth, not only those of the current folder.
        Me.Folders.Tables.Add(Query(SelectColumns & "where " & Scope & " and type = 'folder' order by name"))
    End Sub

    Protected Overrides Sub OnUpdateAllFiles()
        Dim dummy As FileStorageFolder = Me.RootFolder
        Memory.DisposeObject(Me.AllFiles)
        Me.AllFiles = New DataSet
        Me.AllFiles.Tables.Add(Query(SelectColumns & "where " & Scope & " order by name"))
        ' the extension with its dot (".pdf"), on which the file dialog filters
        Me.AllFiles.Tables(0).Columns.Add("filetype")
        ' GetExtension gives ".pdf" for "a.b.pdf" and "" for a name without a dot; folder rows get
        ' the column as well.
        For Each r As DataRow In Me.AllFiles.Tables(0).Rows : r("filetype") = IO.Path.GetExtension(r("name").ToString) : Next
    End Sub

    Protected Overrides Sub OnUpdateCurrentFiles()
        Memory.DisposeObject(Me.CurrentFiles)
        Me.CurrentFiles = New DataSet
        ' "type desc" puts folders before files because 'folder' sorts after 'file'. Needs
        ' CurrentFolder, so RootFolder must have been read.
        Me.CurrentFiles.Tables.Add(Query(SelectColumns & "where " & Scope & " and parentid = @p3 order by type desc, name", Me.CurrentFolder.ID))
    End Sub

    Protected Overrides Function OnGetItemByUniqueId(uniqueid As String, Optional useLoadedData As Boolean = False) As FileStorageItem
        ' A guid from another storage is outside the scope and returns Nothing.
        Dim dt As DataTable = Query(SelectColumns & "where " & Scope & " and guid = @p3", uniqueid)
        If dt.Rows.Count = 0 Then Return Nothing
        Return FileStorageItem.CreateItem(Me, dt.Rows(0))
    End Function

    Protected Overrides Function OnReadItem(uniqueid As String) As Byte()
        Dim dt As DataTable = Query("select data from cerp_userconf.filestorage where " & Scope & " and guid = @p3", uniqueid)
        ' A missing row or null data, as folders have, gives an empty array rather than Nothing.
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return New Byte() {}
        Return CType(dt.Rows(0)(0), Byte())
    End Function

    Protected Overrides Sub OnSaveItem(uniqueid As String, binaryData As Byte())
        Query("update cerp_userconf.filestorage set data = @p4, datemodified = @p5, userchanged = @p6 where " & Scope & " and guid = @p3", uniqueid, binaryData, DateTime.Now, My.User.Name)
    End Sub

    Protected Overrides Function OnCreateFile(filename As String, Optional fldr As FileStorageFolder = Nothing) As FileStorageItem
        ' The new file has empty content and goes into fldr, else the current folder; Insert's
        ' returned guid is used to read the item back.
        Return OnGetItemByUniqueId(Insert(If(fldr, Me.CurrentFolder).ID, "file", filename, New Byte() {}, False))
    End Function

    Protected Overrides Function OnCreateFolder(foldername As String, Optional fldr As FileStorageFolder = Nothing, Optional onlyCreateIfNotExists As Boolean = False, Optional FlagSystem As Boolean = False) As String
        Dim parent As FileStorageFolder = If(fldr, Me.CurrentFolder)
        ' Only with this option is an existing folder of the same name under the same parent
        ' reused; otherwise names may repeat.
        If onlyCreateIfNotExists Then
            Dim dt As DataTable = Query(SelectColumns & "where " & Scope & " and parentid = @p3 and type = 'folder' and name = @p4", parent.ID, foldername)
            If dt.Rows.Count > 0 Then Return dt.Rows(0)("guid").ToString
        End If
        Return Insert(parent.ID, "folder", foldername, DBNull.Value, FlagSystem)
    End Function

    Protected Overrides Function OnGetItemSize(fsi As FileStorageItem) As Long
        If TypeOf fsi Is FileStorageFolder Then Return 0
        ' A file's size is found by loading its whole content from the database.
        Return OnReadItem(fsi.UniqueId.ToString).Length
    End Function

    Protected Overrides Function OnGetItemLocation(fsi As FileStorageItem) As String
        Return OnGetItemFriendlyPath(fsi)
    End Function

    ''' <summary>
    ''' Names from the base folder down to the item, e.g. "/Vorlagen/Brief.acpl".
    ''' </summary>
    Protected Overrides Function OnGetItemFriendlyPath(fsi As FileStorageItem) As String
        ' Walks upward from the item, prepending each name and loading the parent row, until a row
        ' with no parent is reached; the base folder's own name is left out, so a file
        ' "Brief.acpl" in "Vorlagen" gives the parts "Vorlagen", "Brief.acpl".
        Dim parts As New List(Of String)
        Dim dt As DataTable = Query(SelectColumns & "where " & Scope & " and id = @p3", fsi.ID)
        While dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("parentid"))
            parts.Insert(0, dt.Rows(0)("name").ToString)
            dt = Query(SelectColumns & "where " & Scope & " and id = @p3", dt.Rows(0)("parentid"))
        End While
        Return FileStorageLocation.MakeUrl(parts)
    End Function

    Protected Overrides Function OnRenameItem(fsi As FileStorageItem, newname As String) As Boolean
        ' Only the name and change stamps are updated; other items with the same name are not
        ' checked for.
        Query("update cerp_userconf.filestorage set name = @p4, datemodified = @p5, userchanged = @p6 where " & Scope & " and guid = @p3", fsi.UniqueId.ToString, newname, DateTime.Now, My.User.Name)
        fsi.Name = newname
        Return True
    End Function

    ''' <summary>
    ''' Folders are deleted with everything they contain.
    ''' </summary>
    Protected Overrides Sub OnDeleteItems(fs() As FileStorageItem)
        For Each fsi As FileStorageItem In fs
            Dim ids As New List(Of Object) From {fsi.ID}
            ' Works as a queue: each id's children are queued before its row is deleted, so a
            ' folder A holding folder B holding file c deletes A, then B, then c.
            While ids.Count > 0
                Dim id As Object = ids(0)
                ids.RemoveAt(0)
                For Each r As DataRow In Query(SelectColumns & "where " & Scope & " and parentid = @p3", id).Rows
                    ids.Add(r("id"))
                Next
                Query("delete from cerp_userconf.filestorage where " & Scope & " and id = @p3", id)
            End While
        Next
    End Sub

    Protected Overrides Function OnOpenItemCopy(fsi As FileStorageItem, Optional revisionid As Integer = 0) As TempFile
        ' The temporary file gets the item's name, and its content is written over anything
        ' already there.
        Dim tf As New TempFile("", fsi.Name)
        My.Computer.FileSystem.WriteAllBytes(tf.Path, OnReadItem(fsi.UniqueId.ToString), False)
        Return tf
    End Function

    Protected Overrides Sub OnOpenItems(fs() As FileStorageItem, forceEdit As Boolean)
        For Each fsi As FileStorageItem In fs
            ' Folders are skipped; each file is opened from a temporary copy through the shell.
            If TypeOf fsi Is FileStorageFile Then ProcessManager.StartProcessWithShellExecute(OnOpenItemCopy(fsi).Path)
        Next
    End Sub

    Protected Overrides Sub OnOpenItems(uniqueids() As String, forceEdit As Boolean)
        ' Guids that match no item are dropped before the items are opened.
        OnOpenItems(uniqueids.Select(Function(u) OnGetItemByUniqueId(u)).Where(Function(i) i IsNot Nothing).ToArray, forceEdit)
    End Sub

    ''' <summary>
    ''' Items of the whole storage that match the query's filter (a DataTable filter over the listed columns).
    ''' </summary>
    Protected Overrides Function OnGetItems(fsquery As FileStorageQuery, Optional useLoadedData As Boolean = False, Optional sorter As String = "") As List(Of FileStorageItem)
        ' Reloads all rows unless the caller allows loaded data and it is already there.
        If Not useLoadedData OrElse Me.AllFiles Is Nothing Then OnUpdateAllFiles()
        ' The query's SQLQuery is a DataTable filter expression and sorter a sort expression over
        ' the loaded rows, folders included.
        Return Me.AllFiles.Tables(0).Select(fsquery.SQLQuery, sorter).Select(Function(r) FileStorageItem.CreateItem(Me, r)).ToList
    End Function

    ''' <summary>
    ''' Stores the file under newname (else its own name) in fldr, else the base folder. An existing name is
    ''' overwritten or, with RenameIfExists, the new file is named "name (1).ext", "name (2).ext" ...
    ''' </summary>
    Protected Overrides Function OnAddSingleFile(sourcefile As String, newname As String, fs_metadata As FileStorageFile, mode As AddSingleFileModes, fldr As FileStorageFolder) As FileStorageFile
        ' Defaults to the base folder, whereas OnCreateFile defaults to the current folder.
        Dim parent As FileStorageFolder = If(fldr, Me.RootFolder)
        If newname.Trim.Length = 0 Then newname = IO.Path.GetFileName(sourcefile)
        Dim data As Byte() = IO.File.ReadAllBytes(sourcefile)
        Dim name As String = newname
        ' The lambda captures name, so each call checks the newest candidate name.
        Dim same As Func(Of DataTable) = Function() Query(SelectColumns & "where " & Scope & " and parentid = @p3 and type = 'file' and name = @p4", parent.ID, name)
        If mode = AddSingleFileModes.RenameIfExists Then
            Dim i As Integer = 1
            Do While same().Rows.Count > 0
                ' Numbering always starts from the original name, so "a.pdf" becomes "a (1).pdf",
                ' then "a (2).pdf", never "a (1) (2).pdf".
                name = IO.Path.GetFileNameWithoutExtension(newname) & " (" & i.ToString & ")" & IO.Path.GetExtension(newname)
                i += 1
            Loop
        Else
            Dim existing As DataTable = same()
            If existing.Rows.Count > 0 Then
                ' Overwriting keeps the existing row and guid and replaces only content and change
                ' stamps.
                OnSaveItem(existing.Rows(0)("guid").ToString, data)
                Return CType(OnGetItemByUniqueId(existing.Rows(0)("guid").ToString), FileStorageFile)
            End If
        End If
        Return CType(OnGetItemByUniqueId(Insert(parent.ID, "file", name, data, False)), FileStorageFile)
    End Function

    ''' <summary>
    ''' Checks the file out into the local cache (FileStorageCacheManager), which marks it as checked out; the caller
    ''' works on the cached file (it is not opened) and checks it in.
    ''' </summary>
    Protected Overrides Function OnCheckoutItem(fileguid As String) As FileStorageCacheFile
        ' The cache manager receives the file item together with its current content, read
        ' straight from the database.
        Return CERPApplication.Instance.GetFileStorageCacheManager.Checkout(Me, CType(OnGetItemByUniqueId(fileguid), FileStorageFile), OnReadItem(fileguid), FileStorageCacheManager.CheckoutModes.ActionCheckout)
    End Function

    ''' <summary>
    ''' Checks the file in from the local cache: a changed file is saved, and the mark is taken off.
    ''' </summary>
    Protected Overrides Sub OnCheckinItem(fileguid As String)
        CERPApplication.Instance.GetFileStorageCacheManager.Checkin(fileguid, Me)
    End Sub

    ''' <summary>
    ''' Marks the file as checked out by the current user, or takes the mark off.
    ''' </summary>
    Protected Overrides Sub OnSetFileCheckoutState(fileguid As String, checkoutState As Boolean)
        ' nullif turns the empty string into null, so taking the mark off stores null instead of
        ' an empty user name.
        Query("update cerp_userconf.filestorage set flag_checkedout = nullif(@p4, '') where " & Scope & " and guid = @p3", fileguid, If(checkoutState, CERPApplication.Instance.UserInfo.UserSystemName, ""))
    End Sub

    ''' <summary>
    ''' Saves the follow-up date and the valid-until date of the files, as the metadata flags ask (All asks for both).
    ''' </summary>
    Protected Overrides Sub OnSaveItemsProperties(fsis() As FileStorageItem, metadata As MetadataSave)
        For Each fsf As FileStorageFile In fsis.OfType(Of FileStorageFile)
            ' Each date is saved when its own flag or All is set in the metadata bit mask.
            If (metadata And (MetadataSave.FollowUpDate Or MetadataSave.All)) > 0 Then SaveDate(fsf, "followupdate", fsf.FollowUpDate)
            If (metadata And (MetadataSave.ValidUntil Or MetadataSave.All)) > 0 Then SaveDate(fsf, "validuntil", fsf.ValidUntil)
        Next
    End Sub

    ' An empty date is written as null: Query hands a null value on as an integer, which a date column doesn't take.
    Private Sub SaveDate(fsf As FileStorageFile, column As String, value As Object)
        ' The column name comes from the fixed strings of OnSaveItemsProperties. For an empty date
        ' @p4 is still passed but the statement does not use it.
        Query("update cerp_userconf.filestorage set " & column & " = " & If(IsDBNull(value) OrElse value Is Nothing, "null", "@p4") & " where " & Scope & " and guid = @p3", fsf.UniqueId, value)
    End Sub

    Private Function Insert(parentid As Object, type As String, name As String, data As Object, flagsystem As Boolean) As String
        ' The new guid becomes the item's UniqueId and is returned so callers can read the row
        ' back.
        Dim guid As String = System.Guid.NewGuid.ToString
        ' @p10 and @p11 are each used twice, so a new row's creation and modification stamps
        ' match; flag_readonly always starts False.
        Query("insert into cerp_userconf.filestorage (partitionkey, objecttype, objectid, guid, parentid, type, name, data, flag_system, flag_readonly, datecreated, datemodified, usercreated, userchanged) " &
              "values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p10, @p11, @p11)", guid, parentid, type, name, data, flagsystem, False, DateTime.Now, My.User.Name)
        Return guid
    End Function

    ''' <summary>
    ''' Runs a statement with @p0..@p2 = partition, object type, object id and the given values as
    ''' @p3, @p4 ...; returns the first result table (empty for statements without a result).
    ''' </summary>
    Private Function Query(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable("filestorage")
        ' Each call opens its own connection, which Using closes again, even after a failure.
        Using cn As New SqlConnection(CERPApplication.Instance.ContentDatabase.ConnectionString), cmd As New SqlCommand(sql, cn)
            ' The scope values are always @p0..@p2, so the caller's first value becomes @p3.
            Dim all As New List(Of Object) From {Me.PartitionKey, Me.ObjectType, Me.ObjectID}
            all.AddRange(values)
            For i As Integer = 0 To all.Count - 1
                If TypeOf all(i) Is Byte() Then
                    ' Size -1 sends byte arrays as varbinary(max), whatever their length.
                    cmd.Parameters.Add("@p" & i, SqlDbType.VarBinary, -1).Value = all(i)
                ElseIf IsDBNull(all(i)) OrElse all(i) Is Nothing Then
                    ' A null needs an explicit type: position 7 is the data column of Insert, so
                    ' it is sent as binary; every other null is sent as integer.
                    cmd.Parameters.Add("@p" & i, If(i = 7, SqlDbType.VarBinary, SqlDbType.Int)).Value = DBNull.Value
                Else
                    cmd.Parameters.AddWithValue("@p" & i, all(i))
                End If
            Next
            cn.Open()
            ' ExecuteReader serves every statement; for updates, inserts and deletes Load finds no
            ' result set and the table stays empty.
            Using rd As SqlDataReader = cmd.ExecuteReader
                dt.Load(rd)
            End Using
        End Using
        Return dt
    End Function

End Class

' Keeps a local on-disk cache of checked-out file-storage files and runs their check-out, open and
' check-in cycle, with an XML index stored next to the files. Checkout writes the bytes into a new
' random subfolder, hashes them, adds an index entry and marks the file as checked out in the
' storage. When opening is requested, a background thread starts the file through the shell,
' watches it being locked and released, and then calls Checkin. Checkin saves the bytes back only
' if the hash changed, then deletes the folder and the entry, clears the checkout state and
' broadcasts an update. The sorted list keyed by file GUID is rebuilt from the XML after every
' change, and it is also the lock object shared by the UI thread and the opener threads.
Imports System.Xml
Imports System.Security.Cryptography
Imports System.IO
Imports Quavitix.CERP.LibSystem

Public Class FileStorageCacheManager
    Private ReadOnly Property ClassName As String = "FileStorageCacheManager"
    ''' <summary>
    ''' Set by Initialize; every checkout subfolder and the cache.xml index live directly under this
    ''' folder.
    ''' </summary>
    Protected m_basepath As String = ""
    Protected m_path_cachecontents As String
    ''' <summary>
    ''' In-memory index with root "cache" and a "files" child. Each "file" element carries a
    ''' fileguid attribute plus one child element per cache-file field, and SaveCacheFile writes it
    ''' to m_path_cachecontents.
    ''' </summary>
    Protected m_cachecontents As XmlDocument
    ''' <summary>
    ''' Assigned only in the constructor and never replaced, which is why every method can use it as
    ''' its SyncLock object; its contents are cleared and refilled from the XML on each reload.
    ''' </summary>
    Protected m_cachedfiles As SortedList(Of String, FileStorageCacheFile)

    ''' <summary>
    ''' Returns the live list rather than a snapshot, so its contents change whenever any reload
    ''' runs, including on opener threads.
    ''' </summary>
    Public ReadOnly Property CachedFiles As SortedList(Of String, FileStorageCacheFile)
        Get
            Return m_cachedfiles
        End Get
    End Property


    Public Sub New()
        ' Must exist before Initialize, because ReloadCacheFile locks on it and fills it.
        m_cachedfiles = New SortedList(Of String, FileStorageCacheFile)
        Me.Initialize()
    End Sub

    ''' <summary>
    ''' Initialisiert den Cache
    ''' </summary>
    Public Sub Initialize()
        CERPTracing.GetInstance.Trace(ClassName & ": Der FileStorageCacheManager wird initialisiert", LibSystem.CERPTracing.TraceLevels.Debug, 1)
        Me.m_basepath = CERPApplication.GetLocalApplicationFolder("FileCache", False)
        My.Computer.FileSystem.CreateDirectory(Me.m_basepath)
        Me.m_path_cachecontents = My.Computer.FileSystem.CombinePath(Me.m_basepath, "cache.xml")

        ' Loads any index left by an earlier session, so files still checked out locally appear in
        ' the list again.
        Me.ReloadCacheFile()
    End Sub


    Public Function Checkout(fs As FileStorage, fsf As FileStorageFile, binaryData() As Byte, Optional checkoutmode As CheckoutModes = CheckoutModes.ActionCheckout Or CheckoutModes.ActionOpen) As FileStorageCacheFile
        ' Flag_CheckedOut holds the name of the user who has the file checked out. A non-empty
        ' value that differs from the current user's system name, ignoring case, aborts the call;
        ' "ABC" against user "abc" passes.
        If Conv.ToStringLT(fsf.Flag_CheckedOut, "").Length > 0 AndAlso Conv.ToString(fsf.Flag_CheckedOut, "").ToLower <> CERPApplication.Instance.UserInfo.UserSystemName.ToLower Then
            Throw New AlreadyCheckedOutException
        End If

        Dim fscf As FileStorageCacheFile
        ' The cache is keyed by UniqueId as a string; a hit means this user already has a local
        ' copy, and binaryData is then not written.
        If m_cachedfiles.ContainsKey(fsf.UniqueId.ToString) = False Then
            'Noch nicht ausgecheckt

            'Ordner außerhalb des Caches erstellen, wo die Datei abgelegt wird
            Dim tempdirguid As String = UtilString.GetRandomString(8)
            Dim tempdirpath As String = My.Computer.FileSystem.CombinePath(Me.m_basepath, tempdirguid)
            ' Draws new 8-character names until one does not exist, so each checkout gets its own
            ' folder and files with equal names from different records never share a path.
            Do Until My.Computer.FileSystem.DirectoryExists(tempdirpath) = False
                tempdirguid = UtilString.GetRandomString(8)
                tempdirpath = My.Computer.FileSystem.CombinePath(Me.m_basepath, tempdirguid)
            Loop
            My.Computer.FileSystem.CreateDirectory(tempdirpath)
            Dim filepath As String = My.Computer.FileSystem.CombinePath(tempdirpath, fsf.Name)
            System.IO.File.WriteAllBytes(filepath, binaryData)
            ' Hash taken right after writing; Checkin compares against it to decide whether the
            ' file was edited.
            Dim filehash As String = GetMD5HashFromFile(filepath, "")

            fscf = New FileStorageCacheFile(fsf.UniqueId.ToString, fsf.Name, filepath, filehash, fs.PartitionKey, fs.ObjectType, fs.ObjectID, fs.ModuleName, fs.FilestorageKey)
            ' AddFileToCache saves the index and reloads the list before the storage is marked, so
            ' the local entry already exists if the marking call fails.
            Me.AddFileToCache(fscf)

            'FilestorageFile als ausgecheckt markieren
            fs.SetFileCheckoutState(fsf.UniqueId.ToString, True)
        Else
            ' Reuses the existing local copy, so edits made to it since the first checkout are
            ' kept.
            fscf = Me.m_cachedfiles.Item(fsf.UniqueId.ToString)

            Dim wnd As New WinFilestorageCacheManagerAlreadyCheckedOut
            wnd.lblFilename.Text = wnd.lblFilename.Text.Replace("%f", fsf.Name)
            '### gegandert mit dll 2260
            wnd.ShowDialog()
            ' Cancel hands back the existing entry without opening it again.
            If wnd.DialogResult = DialogResult.Cancel Then Return fscf
            'ENDE gegandert mit dll 2260

            'If filename changed (e.g. extension) during session, we should try to checkout again
            If My.Computer.FileSystem.FileExists(fscf.FileCachedPath) = False Then
                ' If the cached file is gone, for instance renamed by the editing program, the
                ' entry and its folder are dropped. The recursive call then takes the not-cached
                ' branch and writes binaryData anew.
                Me.RemoveFileFromCache(fscf)
                Return Me.Checkout(fs, fsf, binaryData, checkoutmode)
            End If
        End If

        ' Modes combine as bits: the default is ActionCheckout Or ActionOpen = 1 Or 2 = 3, and 3
        ' And 2 = 2 opens the file. Adding ActionEdit (8) also sets the "edit" verb, while
        ' FlagSilent is not read here.
        If (checkoutmode And CheckoutModes.ActionOpen) <> 0 Then
            ' Watching the opened file can last as long as the document stays open, so it runs off
            ' the caller's thread. As a background thread it does not keep the process alive on
            ' exit.
            Dim t As New System.Threading.Thread(AddressOf ThreadOpenFile)
            t.IsBackground = True
            'Diese Datei soll geöffnet werden
            Dim strVerb As String = ""
            If (checkoutmode And CheckoutModes.ActionEdit) <> 0 Then
                strVerb = "edit"
            End If


            ' Thread.Start takes a single Object, so the file and the verb travel together in an
            ' OpenFileParams.
            Dim fofp As New OpenFileParams() With {.File = fscf, .Verb = strVerb}
            t.Start(fofp)
        End If

        Return fscf
    End Function


    ''' <summary>
    ''' Opens an already cached file without the automatic check-in after it is closed; an unknown
    ''' GUID is ignored silently.
    ''' </summary>
    Public Sub OpenLocalFile(fileguid As String)
        If Me.m_cachedfiles.ContainsKey(fileguid) = False Then Exit Sub

        Dim fscf As FileStorageCacheFile = Me.m_cachedfiles.Item(fileguid)
        ' ThreadOpenFile skips its Checkin while this is set and clears it when it finishes.
        fscf.SuppressAutoCheckin = True

        Dim t As New System.Threading.Thread(AddressOf ThreadOpenFile)
        Dim fofp As New OpenFileParams() With {.File = fscf, .Verb = ""}
        t.IsBackground = True
        t.Start(fofp)

    End Sub


    ''' <summary>
    ''' isSilent only suppresses the warning for an unknown GUID; errors further on are traced or
    ''' thrown regardless.
    ''' </summary>
    Public Sub Checkin(fileguid As String, Optional fs As FileStorage = Nothing, Optional isSilent As Boolean = False)
        If Me.m_cachedfiles.ContainsKey(fileguid) = False Then
            If isSilent = False Then MessageBox.ShowWarning("Der Eincheck-Vorgang war nicht erfolgreich." & vbNewLine & "Möglicherweise wurde diese Datei bereits eingecheckt oder der Auscheckvorgang wurde abgebrochen", "Warnung", Nothing)
            Exit Sub
        End If

        Dim fscf As FileStorageCacheFile = Me.m_cachedfiles.Item(fileguid)

        ' With the local file missing, only a trace is written: the entry stays in the index and
        ' the storage checkout state is left unchanged.
        If My.Computer.FileSystem.FileExists(fscf.FileCachedPath) = False Then
            'Wenn der Pfad nicht die Datei referenziert, ist wohl was 
            'unternommen worden.
            CERPTracing.GetInstance.Trace("FileStorageCacheManager: Die lokale gecachte Datei '" & fscf.FileCachedPath & "', die eingecheckt werden soll, konnte im lokalen Cache nicht gefunden werden. Möglicherweise wurde sie bereits durch einen anderen Vorgang eingecheckt.", LibSystem.CERPTracing.TraceLevels.Error, 1)
        Else
            'Prozesssperre prüfen
            Dim processes As List(Of Process) = ProcessManager.WhoIsLocking(fscf.FileCachedPath)
            Dim counter As Integer = 0
            ' Retries at most 3 times at 160 ms, about 0.5 s in all, giving a closing program time
            ' to release the file before giving up.
            Do Until processes.Count = 0 Or counter >= 3
                counter += 1
                Threading.Thread.Sleep(160)
                processes = ProcessManager.WhoIsLocking(fscf.FileCachedPath)
            Loop

            If processes.Count = 0 Then
                'Filestorage objekt erstellen		
                Dim filestoragelocal_created As Boolean = False
                ' Without a storage from the caller, one is built from the fields saved in the
                ' cache entry with an internal library location. The flag ensures only such a
                ' self-created instance is disposed in Finally.
                If fs Is Nothing Then
                    fs = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, fscf.ObjectType, fscf.ObjectID, "", fscf.PartitionKey, fscf.ModuleName, fscf.FileStorageKey)
                    With fs
                        .ServerLocation = Nothing
                        .BaseLocation = Nothing
                        .ObjectReadableName = ""
                        .LibraryLocation = New FileStorageLocation("internal", "")
                        .RootFolder.Clone()
                    End With
                    filestoragelocal_created = True
                End If

                Try
                'Datei comparen
                If GetMD5HashFromFile(fscf.FileCachedPath, fscf.FileHash) <> fscf.FileHash Then
                    Dim binaryContent() As Byte
                    binaryContent = System.IO.File.ReadAllBytes(fscf.FileCachedPath)
                    fs.SaveItem(fscf.FileGuid, binaryContent)
                End If


                'Datei aus Cache löschen
                Me.RemoveFileFromCache(fscf)
                fs.SetFileCheckoutState(fscf.FileGuid, False)

                ' Tells the rest of the application that this storage changed so open views can
                ' refresh.
                CERPApplication.Instance.SendApplicationMessage(ApplicationMessage.MessageTypes.MSG_FILESTORAGE_UPDATE, fscf.PartitionKey, fscf.ObjectType, fscf.ObjectID, fscf.ModuleName, fscf.FileStorageKey)

                Finally
                    If filestoragelocal_created Then fs.Dispose()
                End Try
            Else
                Debug.Assert(False)
                ' counter reports how many extra lock checks were made, at most 3.
                Throw New InvalidOperationException("Die Datei '" & fscf.FileCachedPath & "' ist aktuell noch in einer Anwendung geöffnet und kann daher nicht eingecheckt werden (Zusatzversuche: " & counter.ToString & ").")
            End If
        End If
    End Sub


    Protected Sub ThreadOpenFile(ofp As Object)
        Dim file As FileStorageCacheFile = DirectCast(ofp, OpenFileParams).File

        Dim p As Process
        Dim processes As List(Of Process) = ProcessManager.WhoIsLocking(file.FileCachedPath)
        'Falls die Datei bereits geöffnet ist
        If processes.Count > 0 Then
            p = processes(0)
            ProcessManager.ActivateRunningProcess(p.Id)
        Else
            Try
                ' An empty verb uses the file type's default action.
                p = ProcessManager.StartProcessWithShellExecute(file.FileCachedPath, DirectCast(ofp, OpenFileParams).Verb)
            Catch ex As Exception
                ErrorHandlerMaster.ShowError(ex, ErrorHandlerMaster.ErrorDisplayModes.ThrowMsgBox, "Die Datei konnte nicht geöffnet werden.", "Fehler")
                Exit Sub
            End Try
        End If

        Dim fileOpened As Boolean = False
        ' Each 100 ms poll without a lock adds one to tick, and the loop ends once tick exceeds
        ' 50. Starting at 25, a file never seen locked gives up after 26 polls, about 2.6 s. After
        ' a lock, tick resets to 45, so 6 unlocked polls, about 0.6 s, end the wait, while a held
        ' lock keeps it waiting indefinitely.
        Dim tick As Integer = 25
        Dim received_cancel As Boolean = False
        Do Until received_cancel = True
            System.Threading.Thread.Sleep(100)

            Dim processes_check As List(Of Process) = ProcessManager.WhoIsLocking(file.FileCachedPath)
            If processes_check.Count = 0 Then
                tick += 1
                If tick > 50 Then
                    received_cancel = True
                End If
            Else
                fileOpened = True
                tick = 45
                Continue Do
            End If
        Loop

        'Wenn die Datei nie als geöffnet erkannt wurde, wird gewartet,
        'bis der Prozess beendet wurde
        If fileOpened = False AndAlso p IsNot Nothing Then
            received_cancel = False
            Do Until received_cancel = True
                received_cancel = p.HasExited
                System.Threading.Thread.Sleep(100)
            Loop
            fileOpened = True
        End If


        'Checkin, wenn Dokument geöffnet war und kein Cancel kam
        If My.Computer.FileSystem.FileExists(file.FileCachedPath) And fileOpened And file.SuppressAutoCheckin = False Then
            Try
                Me.Checkin(file.FileGuid, Nothing)
            Catch ex As Exception
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die Datei konnte nicht eingecheckt werden.", "Fehler", True)
            End Try
        End If
        file.SuppressAutoCheckin = False
    End Sub


    Public Sub CancelCheckout(fileguid As String, Optional fs As FileStorage = Nothing)
        ' The list is held for the whole walk: a document closed meanwhile checks in on its own
        ' thread and would rebuild the list under the enumeration.
        SyncLock m_cachedfiles
        ' Reloading first makes the walk see the index as currently stored, including removals
        ' made by other threads.
        Me.ReloadCacheFile()

        ' Entries are visited in key order. Only the target file being locked stops the loop
        ' with an exception. Content is never saved back here, so local
        ' changes are discarded.
        For Each fscf_check As FileStorageCacheFile In Me.m_cachedfiles.Values
            ' Every entry is lock-checked as it is visited; a locked entry that is not the target
            ' is simply passed over.
            Dim processes As List(Of Process) = ProcessManager.WhoIsLocking(fscf_check.FileCachedPath)
            If processes.Count = 0 Then
                'Datei nicht geöffnet
                If fscf_check.FileGuid = fileguid Then
                    'und gesuchte Datei gefunden
                    'Filestorage objekt erstellen		
                    Dim filestoragelocal_created As Boolean = False
                    If fs Is Nothing Then
                        fs = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, fscf_check.ObjectType, fscf_check.ObjectID, "", fscf_check.PartitionKey, fscf_check.ModuleName, fscf_check.FileStorageKey)
                        With fs
                            .ServerLocation = Nothing
                            .BaseLocation = Nothing
                            .ObjectReadableName = ""
                            ' Unlike Checkin, the library location is taken from the configured
                            ' object mappings.
                            .LibraryLocation = fs.GetConfiguredLibraryLocation(CERPApplication.Instance.ValueList("filestorageobjectmappings"))
                            .RootFolder.Clone()
                        End With
                        filestoragelocal_created = True
                    End If

                    Try
                    'Datei aus Cache löschen
                    Me.RemoveFileFromCache(fscf_check)
                    fs.SetFileCheckoutState(fscf_check.FileGuid, False)

                    Finally
                        If filestoragelocal_created Then fs.Dispose()
                    End Try
                    ' RemoveFileFromCache has just rebuilt the list being enumerated, so leaving
                    ' the loop at once keeps the stale enumerator from being advanced.
                    Exit For
                Else
                    'Nicht die richtige Datei
                    Continue For
                End If
            ElseIf fscf_check.FileGuid = fileguid Then
                Throw New InvalidOperationException("Die Datei '" & fscf_check.FileCachedPath & "' ist aktuell noch in einer Anwendung geöffnet. Der Auscheck-Vorgang kann daher nicht abgebrochen werden.")
            End If
        Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' No reload and no lock; SortedList.Item throws KeyNotFoundException for a GUID that is not
    ''' cached.
    ''' </summary>
    Public Function GetCachedFile(fileguid As String) As FileStorageCacheFile
        Return Me.m_cachedfiles.Item(fileguid)
    End Function

    ''' <summary>
    ''' Filters act as wildcards when empty: "" for the strings, 0 for the ID, DBNull for module
    ''' name and storage key. For example, ("", "doc", 0, DBNull, DBNull) returns every entry of
    ''' object type "doc".
    ''' </summary>
    Public Function GetCachedFiles(partitionkey As String, ObjectType As String, ObjectID As Integer, modulename As Object, filestoragekey As Object) As List(Of FileStorageCacheFile)
        SyncLock m_cachedfiles
        Me.ReloadCacheFile()

        Dim retList As New List(Of FileStorageCacheFile)
        For Each fscf As FileStorageCacheFile In Me.m_cachedfiles.Values
            ' Module name and storage key are object values, so they are compared as text.
            If (partitionkey = "" Or fscf.PartitionKey = partitionkey) And
                (ObjectType = "" Or fscf.ObjectType = ObjectType) And
                (ObjectID = 0 Or fscf.ObjectID = ObjectID) And
                (IsDBNull(modulename) Or fscf.ModuleName.ToString = modulename.ToString()) And
                (IsDBNull(filestoragekey) Or fscf.FileStorageKey.ToString = filestoragekey.ToString()) Then
                retList.Add(fscf)
            End If
        Next

        ' The result is a new list, so callers can walk it after the lock is released without
        ' being affected by later reloads.
        Return retList
        End SyncLock
    End Function

    Public Sub ShowCacheManagerWindow(partitionkey As String, Optional objecttype As String = "", Optional objectid As Integer = 0, Optional modulename As Object = Nothing, Optional filestoragekey As Object = Nothing)
        Dim fscmw As New WinFileStorageCacheManager
        fscmw.CacheManager = Me
        fscmw.Partitionkey = partitionkey
        fscmw.ObjectType = objecttype
        fscmw.ObjectID = objectid
        ' Converting Nothing to DBNull turns an omitted module name or storage key into the
        ' wildcard the window's filtering expects.
        fscmw.ModuleName = If(modulename Is Nothing, DBNull.Value, modulename)
        fscmw.FilestorageKey = If(filestoragekey Is Nothing, DBNull.Value, filestoragekey)

        Dim panelText As String = ""
        ' "object" names a single object, any other non-empty key is looked up as a partition
        ' name, and an empty key means all checked-out files.
        If partitionkey = "object" Then
            panelText = "Ihre ausgecheckten Dateien von '" & CERPApplication.Instance.ContentDatabase.Object_GetName(objectid, objecttype, Nothing) & "'"
        ElseIf partitionkey.Length > 0 Then
            Using dso = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_valuelist_filestoragepartitions", Nothing, "Datenobjekt")
                ' Single quotes are doubled so the key cannot end the quoted value in the row
                ' filter expression.
                Dim row As DataRow = dso.GetFirstTableRow("partitionkey='" & partitionkey.Replace("'", "''") & "'")
                If row IsNot Nothing Then
                    panelText = "Ihre ausgecheckten Dateien von '" & row.Item("partitionname").ToString & "'"
                Else
                    panelText = "Ausgecheckte Dateien von unbekannter Partition"
                End If
            End Using
        Else
            panelText = "Alle für Sie ausgecheckten Dateien"
        End If
        fscmw.PanelContent.Text = panelText

        fscmw.ShowDialog()
    End Sub

#Region "Cache-Operations"
    ''' <summary>
    ''' Any failure to load, or a missing "cache" root, ends with a new empty index replacing the
    ''' old one. The folders of entries dropped that way stay on disk.
    ''' </summary>
    Protected Sub ReloadCacheFile()
        ' The checkin of a closed document runs on its own thread: the list and the XML are
        ' changed only while holding the list.
        SyncLock m_cachedfiles
        Dim validFile As Boolean = False
        If My.Computer.FileSystem.FileExists(m_path_cachecontents) Then
            Try
                m_cachecontents = New XmlDocument
                m_cachecontents.Load(m_path_cachecontents)
                If m_cachecontents.SelectSingleNode("cache") Is Nothing Then
                    Throw New BadCacheFileFormatException
                Else
                    validFile = True
                End If
            Catch btfe As BadCacheFileFormatException
                CERPTracing.GetInstance.Trace(Me.ClassName & ": Die Cachedatei hat nicht das erwartete Format. Es wird versucht, die Cachedatei neu zu erstellen.", LibSystem.CERPTracing.TraceLevels.Warning, 1)
            Catch fnfe As FileNotFoundException
                CERPTracing.GetInstance.Trace(Me.ClassName & ": Die Cachedatei ist nicht vorhanden. Es wird versucht, die Cachedatei zu erstellen.", LibSystem.CERPTracing.TraceLevels.Debug, 1)
            Catch ex As Exception
                CERPTracing.GetInstance.Trace(Me.ClassName & ": Es ist ein Fehler aufgetreten. - " & ex.Message, LibSystem.CERPTracing.TraceLevels.Debug, 1)
            End Try
        End If

        ' Also reached when cache.xml does not exist at all, so the index file is always present
        ' afterwards.
        If validFile = False Then
            Me.CreateCacheFile()
        End If

        ' The list is always rebuilt from the XML, so it never holds entries the index lacks.
        Me.UpdateCachedFilesList()
        End SyncLock
    End Sub
    Protected Sub UpdateCachedFilesList()
        Me.m_cachedfiles.Clear()

        ' Relies on the "cache/files" node, which CreateCacheFile provides for every index it
        ' creates.
        Dim xmlnl_files As XmlNodeList = m_cachecontents.SelectSingleNode("cache/files").ChildNodes
        For Each xmln As XmlNode In xmlnl_files
            Dim fscf As New FileStorageCacheFile(xmln)
            ' SortedList.Add throws on a duplicate key; with repeated GUIDs in the XML, the first
            ' element wins.
            If Not Me.m_cachedfiles.ContainsKey(fscf.FileGuid) Then
                Me.m_cachedfiles.Add(fscf.FileGuid, fscf)
            End If
        Next
    End Sub

    Protected Sub SaveCacheFile()
        ' Nothing is written before an index has been loaded or created.
        If Not m_cachecontents Is Nothing Then
            m_cachecontents.Save(Me.m_path_cachecontents)
        End If
    End Sub

    Protected Sub AddFileToCache(f As FileStorageCacheFile)
        SyncLock m_cachedfiles
        Dim xmlnp_files As XmlNode = m_cachecontents.SelectSingleNode("cache/files")
        ' The GUID is stored both as an attribute, which RemoveFileFromCache matches on, and as a
        ' child element below.
        Dim xmln_new As XmlNode = CreateNode(xmlnp_files, "file", "")
        Dim xmla As XmlAttribute = m_cachecontents.CreateAttribute("fileguid")
        xmla.InnerText = f.FileGuid
        xmln_new.Attributes.Append(xmla)

        CreateNode(xmln_new, "filename", f.FileName)
        CreateNode(xmln_new, "filecachedpath", f.FileCachedPath)
        CreateNode(xmln_new, "filehash", f.FileHash)
        CreateNode(xmln_new, "fileguid", f.FileGuid)
        CreateNode(xmln_new, "partitionkey", f.PartitionKey)
        CreateNode(xmln_new, "objecttype", f.ObjectType)
        CreateNode(xmln_new, "objectid", f.ObjectID.ToString)
        CreateNode(xmln_new, "modulename", f.ModuleName.ToString)
        CreateNode(xmln_new, "filestoragekey", f.FileStorageKey.ToString)

        Me.SaveCacheFile()
        ' Reloading after the save makes the list contain the new entry exactly as it reads back
        ' from the XML.
        Me.ReloadCacheFile()
        End SyncLock
    End Sub

    Protected Sub RemoveFileFromCache(f As FileStorageCacheFile)
        ' The whole random checkout folder is deleted, including any extra files a program left
        ' beside the document.
        Dim folderpath As String = My.Computer.FileSystem.GetFileInfo(f.FileCachedPath).DirectoryName
        If My.Computer.FileSystem.DirectoryExists(folderpath) Then My.Computer.FileSystem.DeleteDirectory(folderpath, FileIO.DeleteDirectoryOption.DeleteAllContents)

        SyncLock m_cachedfiles
        Dim xmlnp_files As XmlNode = m_cachecontents.SelectSingleNode("cache/files")
        Dim xmlnp_file_delete As XmlNode = Nothing
        ' Entries are matched on the fileguid attribute, and only the first match is removed.
        For Each xmlnc As XmlNode In xmlnp_files.SelectNodes("file")
            If xmlnc.Attributes("fileguid").InnerText = f.FileGuid Then
                xmlnp_file_delete = xmlnc
                Exit For
            End If
        Next
        If Not xmlnp_file_delete Is Nothing Then
            xmlnp_files.RemoveChild(xmlnp_file_delete)
        End If

        Me.SaveCacheFile()
        Me.ReloadCacheFile()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Elements are created with an empty namespace and returned so that further children can be
    ''' nested under them.
    ''' </summary>
    Protected Function CreateNode(xmlparent As XmlNode, name As String, content As String) As XmlNode
        Dim xmln_new As XmlNode = m_cachecontents.CreateNode(XmlNodeType.Element, name, "")
        xmln_new.InnerText = content
        xmlparent.AppendChild(xmln_new)
        Return xmln_new
    End Function

    Protected Sub CreateCacheFile()
        Me.m_cachecontents = New XmlDocument
        ' Minimal skeleton; the empty "files" element is what UpdateCachedFilesList and
        ' AddFileToCache select.
        m_cachecontents.LoadXml("<cache><files></files></cache>")
        m_cachecontents.Save(Me.m_path_cachecontents)
    End Sub

    ''' <summary>
    ''' BitConverter gives the 16 hash bytes as "AB-CD-…"; removing the hyphens leaves 32 uppercase
    ''' hex characters. Only a missing file falls back to assumedhash, and other I/O errors reach
    ''' the caller.
    ''' </summary>
    Protected Function GetMD5HashFromFile(ByVal fileName As String, ByVal assumedhash As String) As String
        Using md5 As MD5 = MD5.Create()
            Try
                Using stream As FileStream = File.OpenRead(fileName)
                    Return System.BitConverter.ToString(md5.ComputeHash(stream)).Replace("-", String.Empty)
                End Using
                'wenn die datei nicht mehr oder noch nicht gefunden wird, dann die 
                'aktuelle hash aus der xml entnehmen und übergeben
            Catch ex As FileNotFoundException
                Return assumedhash
            End Try
        End Using
    End Function
#End Region

    ''' <summary>
    ''' Argument for ThreadOpenFile, passed through Thread.Start as an Object.
    ''' </summary>
    Public Class OpenFileParams
        Public Property File As FileStorageCacheFile
        Public Property Verb As String
    End Class

    ''' <summary>
    ''' Powers of two, 1, 2, 4 and 8, so the modes can be combined with Or and tested with And.
    ''' </summary>
    <Flags>
    Public Enum CheckoutModes As Int32
        ActionCheckout = 2 ^ 0
        ActionOpen = 2 ^ 1
        FlagSilent = 2 ^ 2
        ActionEdit = 2 ^ 3
    End Enum

End Class

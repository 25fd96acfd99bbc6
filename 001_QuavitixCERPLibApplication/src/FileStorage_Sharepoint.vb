Imports System.Data.OleDb
Imports System.Net.Mail

Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Queries
Imports Quavitix.CERP.LibDatabase.Sql

Imports Quavitix.CERP.LibControls.Controls
Imports Quavitix.CERP.LibDatabase.CERPTables

Imports System.Collections.Generic
Imports System.Linq
Imports Quavitix.CERP.LibDatabase.CERPEnumerations

''' <summary>
''' Document storage for one business record, kept in a shared-document library. The root
''' folder, listings and metadata come from the SharePoint add-in. File operations work on file
''' system paths built from GetAbsoluteFileOperationsUrl plus each item's Location.Url.
''' </summary>
Public Class FileStorage_SharePoint
    Inherits FileStorage

    ' =======================================================================================
    ' Class-Members
    ' =======================================================================================

    Protected m_RootFolder As FileStorageFolder                     ' Der von AddIn geholte Rootfolder
    Protected m_CurrentFolder As FileStorageFolder
    Protected WithEvents m_ribbon As FileStorage_SharePoint_Ribbon

    ' =======================================================================================
    ' Class-Properties
    ' =======================================================================================

    Public Overrides ReadOnly Property DisplayType As FileStorageDisplayTypes

    Public Overrides ReadOnly Property FileStorageType As FileStorageTypes

    Public Overrides ReadOnly Property Ribbon As Janus.Windows.Ribbon.Ribbon

    Public Overrides ReadOnly Property CanShellFileOperations() As Boolean

    Public Overrides ReadOnly Property CanFolders() As Boolean

    Public Overrides ReadOnly Property RootFolder As FileStorageFolder
        Get


            If m_RootFolder Is Nothing Then                         ' Beim ersten Aufruf wird der Rootfolder noch nicht gesetzt sein
                m_RootFolder = GetRootFolder()                      ' Also wird der Rootfolder vom AddIn geholt
                ' The flag is cleared before InitializeFolderStructure runs, so the folder
                ' structure is set up only once, on the call that first creates the root.
                ' Because m_RootFolder is already assigned, a RootFolder read inside
                ' InitializeFolderStructure returns the cached folder instead of fetching it
                ' again.
                If m_RootFolder.IsJustCreated Then                  ' Wenn der Ordner gerade neu angelegt wurde
                    m_RootFolder.IsJustCreated = False
                    InitializeFolderStructure()
                End If
            End If
            Return m_RootFolder                                     ' Rückgabe des Rootfolders
        End Get
    End Property

    Public Overrides Property CurrentFolder As FileStorageFolder
        Get
            ' This falls back to the m_RootFolder field, not the RootFolder property, so it
            ' never fetches the root. If RootFolder has not been read yet, this returns
            ' Nothing.
            If m_CurrentFolder Is Nothing = True Then               ' Wenn der CurrentFolder noch nicht bestimmt wurde
                m_CurrentFolder = m_RootFolder                      ' RootFolder festlegen
            End If
            Return m_CurrentFolder
        End Get
        Set(ByVal value As FileStorageFolder)
            m_CurrentFolder = value
        End Set
    End Property

    ' =======================================================================================
    ' Methods
    ' =======================================================================================

    ''' <summary>
    ''' Konstruktor für Filestorage_SharePoint
    ''' </summary>
    ''' <param name="objecttype"></param>
    ''' <param name="objectid"></param>
    ''' <param name="objectmappingkey"></param>
    ''' <param name="partitionkey"></param>
    ''' <param name="modulename"></param>
    ''' <param name="filestoragekey"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal objecttype As String, ByVal objectid As Integer, ByVal objectmappingkey As String, ByVal partitionkey As String, ByVal modulename As Object, ByVal filestoragekey As Object)
        MyBase.New(objecttype, objectid, objectmappingkey, partitionkey, modulename, filestoragekey)

        ' The ribbon must exist before Ribbon is assigned from it. Its CommandClicked event is
        ' routed to ExecuteCommand through WithEvents.
        m_ribbon = New FileStorage_SharePoint_Ribbon

        ' These read-only properties can only be assigned here in the constructor.
        DisplayType = FileStorage.FileStorageDisplayTypes.FilesAndFolders
        FileStorageType = FileStorage.FileStorageTypes.SharePoint
        Ribbon = m_ribbon.Ribbon
        CanShellFileOperations = True
        CanFolders = True
    End Sub

    ''' <summary>
    ''' Checkt, ob für das Objekt ein Rootfolder vorhanden ist
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function CheckRootFolderExists() As Boolean
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()
        Return sds.CheckRootFolderExists(Me, ObjectType, ObjectID)
    End Function
    ''' <summary>
    ''' Liefert das FileStorageFolder aufgrund der URL (z.B. für Userlist.aspx=/lists/userlist)
    ''' </summary>
    ''' <param name="folderurl">Der Verzeichnispfad als URL, so, wie er als c.Location.Url in der FileStorage steht</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetFolder(ByVal folderurl As String) As FileStorageFolder
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        Return sds.GetFolder(Me, folderurl, 1)

    End Function


    Protected Overrides Sub OnUpdateFolders()
        ' Reading RootFolder here may fetch the root, and initialize its structure, on first
        ' use.
        If Me.RootFolder Is Nothing = True Then
            Throw New InvalidOperationException("Kein Rootfolder")
        End If

        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        ' Dataset neu erstellen
        ' -> kein CLear() da beim Clear die Scheme-Info gelöscht wird
        Memory.DisposeObject(Me.Folders)
        Me.Folders = New DataSet

        ' Neuen Folderstructure-Datatable einfügen
        Folders.Tables.Add(sds.GetFolders(Me))
    End Sub

    ''' <summary>
    ''' Nachladen der Dateiliste des aktuellen Ordners
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnUpdateCurrentFiles()
        If CurrentFolder Is Nothing Then Throw New InvalidOperationException("Kein CurrentFolder")

        ' Dataset neu erstellen
        ' -> kein CLear() da beim Clear die Scheme-Info gelöscht wird
        Memory.DisposeObject(Me.CurrentFiles)
        Me.CurrentFiles = New DataSet

        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        ' ACHTUNG: Den neuen Datatable zum Dataset PASSIEREN!! SONST GEHT DIE DATATABLE-SCHEMA VERLOREN!!! (Passiert bei Dataset.Assign)
        ' -> Einfach den internen Table übergeben ohne Umweg über Datatable-Variable (diese Methode, vs. Dataset.Assign(Datatable) verwendet den Table nur)
        ' ACHTUNG: Dann ist Datatable = nothing, GEfahr!
        CurrentFiles.Tables.Add(sds.GetFilesOfFolder(Me, CurrentFolder))
    End Sub

    Protected Overrides Sub OnUpdateAllFiles()

        ' Dataset neu erstellen
        ' -> kein CLear() da beim Clear die Scheme-Info gelöscht wird
        Memory.DisposeObject(Me.AllFiles)
        Me.AllFiles = New DataSet

        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        ' ACHTUNG: Den neuen Datatable zum Dataset PASSIEREN!! SONST GEHT DIE DATATABLE-SCHEMA VERLOREN!!! (Passiert bei Dataset.Assign)
        ' -> Einfach den internen Table übergeben ohne Umweg über Datatable-Variable (diese Methode, vs. Dataset.Assign(Datatable) verwendet den Table nur)
        ' ACHTUNG: Dann ist Datatable = nothing, GEfahr!
        AllFiles.Tables.Add(sds.GetAllFiles(Me))
    End Sub

    ''' <summary>
    ''' Öffnen der markierten Dateien bzw. Wechseln in einen selektierten Ordner
    ''' </summary>
    ''' <param name="fs">Die zum öffnen vorgesehenen FileStorageItems</param>
    ''' <param name="forceEdit">Erzwingt rw-Flag (nicht verwendet für Sharepoint)</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnOpenItems(ByVal fs() As FileStorageItem, ByVal forceEdit As Boolean)

        ' Each item path is this absolute base plus the item's Location.Url. For example, base
        ' + "/Docs/a.pdf".
        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        For Each f In fs

            ' Opening a folder only switches CurrentFolder. When several folders are selected,
            ' the last one wins.
            If TypeOf f Is FileStorageFolder Then                           ' Öffnen eines Ordners
                Me.CurrentFolder = f
            Else                                                            ' Öffnen einer Datei
                Dim fullname As String = FolderUrl & f.Location.Url

                Try
                    ProcessManager.StartProcess(fullname)
                Catch ex As Exception
                    ' Errors are shown per file, so the remaining selected items are still
                    ' opened.
                    ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die Datei '" & fullname & "' konnte nicht geöffnet werden." + ControlChars.NewLine & ex.Message, "Fehler", True)
                End Try

            End If

        Next
    End Sub

    Protected Overrides Function OnOpenItemCopy(fsi As FileStorageItem, Optional revisionid As Integer = 0) As LibSystem.TempFile
        ' Only the current revision can be copied. Any other revisionid throws before anything
        ' is copied.
        If revisionid <> 0 Then
            Throw New InvalidOperationException("Das Öffnen einer nicht aktuellen Revision wird nicht unterstützt")
        End If

        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        Dim dir_temp As String = TempDirs.CreateLocalTempDir()

        Dim f As FileStorageFile = fsi
        Dim fullname As String = FolderUrl & f.Location.Url

        ' The temp file takes the source file's name, so the copy keeps its name and
        ' extension.
        Dim tmp_file As New TempFile("", My.Computer.FileSystem.GetFileInfo(fullname).Name, "")

        ' CopyFile below is called without overwrite, so whatever sits at the temp path must
        ' be removed first.
        My.Computer.FileSystem.DeleteFile(tmp_file.Path)

        My.Computer.FileSystem.CopyFile(fullname, tmp_file.Path)

        Return tmp_file
    End Function

    Protected Overrides Sub OnOpenItems(ByVal uniqueids() As String, ByVal forceEdit As Boolean)
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()
        Dim dt As DataTable = sds.GetAllFiles(Me)

        Dim items As New List(Of FileStorageItem)
        For Each uid In uniqueids                                                           ' Alle zu öffnenden uniqueids durchgehen
            ' Same quoting rule as the filter: "a'b" becomes "uniqueid='a''b'". An id with no
            ' matching row adds nothing.
            For Each dr As DataRow In dt.Select("uniqueid='" & If(uid, "").Replace("'", "''") & "'")   ' Alle Rows zum uniqueid aus dem Datatable filtern
                items.Add(FileStorageItem.CreateItem(Me, dr))                               ' FileStorageItem zur Rowd erzeugen und der zu öffnenden Liste hinzufügen
            Next
        Next
        OpenItems(items.ToArray(), forceEdit)                                               ' Die Dateien öffnen
    End Sub

    ''' <summary>
    ''' Löschen der markierten Dateien bzw. Ordner
    ''' </summary>
    ''' <param name="fs">Die zum löschen vorgesehenen FileStorageItems</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnDeleteItems(ByVal fs() As FileStorageItem)
        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        For Each f In fs
            Dim fullname As String = FolderUrl & f.Location.Url

            Try
                ' Whether the item is a folder is read from the file system attributes of the
                ' path, not from the item's type.
                Dim isfolder As Boolean = ((IO.File.GetAttributes(fullname) And IO.FileAttributes.Directory) = IO.FileAttributes.Directory)
                If isfolder Then
                    ' The current folder is reset to a freshly fetched root before any folder
                    ' is deleted. This keeps CurrentFolder from pointing into a removed
                    ' directory, and it happens even when the deleted folder is not the
                    ' current one.
                    m_CurrentFolder = GetRootFolder()
                    ' A folder is removed together with all of its contents.
                    My.Computer.FileSystem.DeleteDirectory(fullname, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Else
                    My.Computer.FileSystem.DeleteFile(fullname)
                End If

                ' The metadata procedure runs only for files, only when it is configured, and
                ' only after the physical delete succeeded. An exception from the delete skips
                ' it.
                If TypeOf f Is FileStorageFile AndAlso Me.m_deleteMetadataProcedure <> "" Then
                    Dim param As Object() = {
                       f.UniqueId
                    }

                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_deleteMetadataProcedure, param, CERPSqlDatabase.ConnectionModes.FromPool)
                End If

            Catch ex As Exception
                ' Failures are shown per item and do not stop the loop, so the remaining items
                ' are still deleted.
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Das Element '" & fullname & "' konnte nicht gelöscht werden." + ControlChars.NewLine & ex.Message, "Fehler", True)
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Anlegen eines neuen Ordners
    ''' </summary>
    ''' <param name="foldername">Der Name des neu anzulegenden Ordners</param>
    ''' <param name="fldr">Der Ordner, in dem der neue Ordner angelegt werden soll (Default=CurrentFolder)</param>
    ''' <remarks></remarks>
    Protected Overrides Function OnCreateFolder(ByVal foldername As String, Optional fldr As FileStorageFolder = Nothing, Optional onlyCreateIfNotExists As Boolean = False, Optional FlagSystem As Boolean = False) As String
        ' Returns the new folder's path relative to the storage, with backslashes. For
        ' example, folder url "/Docs" and foldername "Neu" give "\Docs\Neu". If that exists,
        ' the result is "\Docs\Neu (1)", then "\Docs\Neu (2)", and so on.
        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        Dim foldername_wo_file As String = ""

        If fldr IsNot Nothing Then                                                          ' Ordnernamen bestimmen
            FolderUrl &= fldr.Location.Url
            foldername_wo_file &= fldr.Location.Url
        Else
            FolderUrl &= CurrentFolder.Location.Url
            foldername_wo_file &= CurrentFolder.Location.Url
        End If
        ' The url uses "/", while the file system calls below need "\".
        FolderUrl = FolderUrl.Replace("/", "\")
        foldername_wo_file = foldername_wo_file.Replace("/", "\")

        FolderUrl = My.Computer.FileSystem.CombinePath(FolderUrl, foldername)                                          ' Namen des neuen Ordners bestimmen
        foldername_wo_file &= "\" & foldername

        ' Both names advance together, so the returned relative path always matches the
        ' directory that was created.
        Dim tmpName As String = FolderUrl                                                   ' Nur für Wartenden Namen benötigt
        Dim tmpNameWoFile As String = foldername_wo_file                                    ' Nur für Wartenden Namen benötigt
        Dim i As Integer = 1
        Do While My.Computer.FileSystem.DirectoryExists(tmpName)                            ' Solange ein Ordner mit dem Namen existiert
            ' With onlyCreateIfNotExists set, an existing name returns Nothing and nothing is
            ' created.
            If onlyCreateIfNotExists Then Return Nothing

            tmpName = FolderUrl & " (" & i.ToString & ")"                                   ' Neuen Ordnernamen bestimmen
            tmpNameWoFile = foldername_wo_file & " (" & i.ToString & ")"                    ' Neuen Ordnernamen bestimmen
            i += 1
        Loop
        My.Computer.FileSystem.CreateDirectory(tmpName)                                     ' Neuen Ordner anlegen

        Return tmpNameWoFile
    End Function

    ''' <summary>
    ''' Anlegen einer neuen Datei
    ''' </summary>
    ''' <param name="filename">Der Name der Datei</param>
    ''' <param name="fldr">Der Ordner, in dem die neue Datei angelegt werden soll (Default=CurrentFolder)</param>
    ''' <remarks></remarks>
    Protected Overrides Function OnCreateFile(ByVal filename As String, Optional fldr As FileStorageFolder = Nothing) As FileStorageItem
        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        If fldr IsNot Nothing Then                                                          ' Dateinamen bestimmen
            FolderUrl &= fldr.Location.Url
        Else
            FolderUrl &= CurrentFolder.Location.Url
        End If
        FolderUrl = FolderUrl.Replace("/", "\")
        FolderUrl = My.Computer.FileSystem.CombinePath(FolderUrl, filename)

        Dim tmpName As String = FolderUrl                                                   ' Nur für Wartenden Namen benötigt
        Dim i As Integer = 1
        Do While My.Computer.FileSystem.FileExists(tmpName)                                 ' Bei allen Files die nicht den aktuellen Namen tragen
            Dim sext As String = ""
            If IO.Path.GetFileName(FolderUrl).Contains(".") Then
                sext = FolderUrl.Substring(FolderUrl.LastIndexOf("."))
            End If
            ' For example, if "a.txt" exists, the next tries are "a (1).txt", then "a
            ' (2).txt".
            tmpName = FolderUrl.Substring(0, FolderUrl.Length - sext.Length) & " (" & i.ToString & ")" & sext
            i += 1
        Loop
        ' File.Create returns an open stream. Disposing it closes the handle, so the new empty
        ' file is not left locked.
        IO.File.Create(tmpName).Dispose()                                         ' Neue Datei anlegen

        ' Always returns Nothing, so callers cannot get the new item from this result.
        Return Nothing
    End Function


    ''' <summary>
    ''' Kopieren von Dateien ins FileStorage
    ''' </summary>
    ''' <param name="fs">Die zu kopierenden Dateien</param>
    ''' <param name="fldr">Der Ordner, in den die Dateien kopiert werden sollen (Default=CurrentFolder)</param>
    ''' <remarks></remarks>
    Protected Overrides Function OnAddFiles(ByVal fs() As String, Optional fldr As FileStorageFolder = Nothing) As Boolean
        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        If fldr IsNot Nothing Then                                                          ' Ordnernamen bestimmen
            FolderUrl &= fldr.Location.Url
        Else
            FolderUrl &= CurrentFolder.Location.Url
        End If

        ' Kopieren der Dateien und evtl Eintrag des Pfads
        Return FileHelper.CopyFiles(fs, FolderUrl)                                         ' Kopieren der Dateien 
    End Function

    Protected Overrides Function OnRenameFile(sourcePath As String, targetPath As String) As Boolean
        Return FileHelper.RenameFile(sourcePath, targetPath)
    End Function


    Protected Overrides Function OnAddSingleFile(sourcefile As String, newname As String, ByVal fs_metadata As FileStorageFile, ByVal mode As AddSingleFileModes, ByVal fldr As FileStorageFolder) As FileStorageFile
        Dim FolderUrl = Me.GetAbsoluteFileOperationsUrl
        Dim foldername_wo_file As String = ""
        Dim folder_url As String = ""
        ' Without fldr the file goes to the root folder, not to CurrentFolder as in the other
        ' create methods.
        If fldr Is Nothing Then
            folder_url = RootFolder.Location.Url
            FolderUrl &= RootFolder.Location.Url
            foldername_wo_file &= RootFolder.Location.Url
        Else
            folder_url = fldr.Location.Url
            FolderUrl &= fldr.Location.Url
            foldername_wo_file &= fldr.Location.Url
        End If

        ' An empty or whitespace-only newname falls back to the source file's own name.
        If newname.Trim.Length = 0 Then
            Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sourcefile)
            newname = fi.Name
        End If


        Dim the_new_full_path As String = My.Computer.FileSystem.CombinePath(FolderUrl, newname)
        ' The relative path uses "/" and adds one only when the folder url has no trailing
        ' slash. For example, "/Docs" and "a.pdf" give "/Docs/a.pdf".
        Dim the_new_folder_wo_file_path As String = foldername_wo_file & If(foldername_wo_file.EndsWith("/"), "", "/") & newname
        Dim the_new_filename As String = newname

        Select Case mode
            Case AddSingleFileModes.OverwriteIfExists

                My.Computer.FileSystem.CopyFile(sourcefile, the_new_full_path, True)

            Case AddSingleFileModes.RenameIfExists
                ' Haben wir das Dokument schon? Warten wir solange, bis wir ein unbenutztes finden
                Dim i As Integer = 1
                ' Suffixes are numbered before the extension until a free name is found. If
                ' "a.pdf" exists, the next tries are "a (1).pdf", then "a (2).pdf". The
                ' absolute path and the relative path are updated together.
                Do While My.Computer.FileSystem.FileExists(the_new_full_path)                                 ' Bei allen Files die nicht den aktuellen Namen tragen
                    Dim sext As String = ""
                    If newname.Contains(".") Then sext = newname.Substring(newname.LastIndexOf("."))
                    the_new_filename = newname.Substring(0, newname.Length - sext.Length) + " (" & i.ToString & ")" & sext
                    the_new_full_path = My.Computer.FileSystem.CombinePath(FolderUrl, the_new_filename)
                    the_new_folder_wo_file_path = foldername_wo_file & If(foldername_wo_file.EndsWith("/"), "", "/") & the_new_filename

                    i += 1
                Loop

                ' In this mode the target directory is created if it is missing, before the
                ' copy.
                If IO.Directory.Exists(FolderUrl.Replace("/", "\")) = False Then
                    My.Computer.FileSystem.CreateDirectory(FolderUrl.Replace("/", "\"))
                End If

                My.Computer.FileSystem.CopyFile(sourcefile, the_new_full_path)

        End Select

        Dim new_added_filestorage_file As FileStorageFile = Nothing
        If Not fs_metadata Is Nothing Then

            Dim sd As IAddInFileStorageSharePoint = GetSharePointAddIn()

            ' Falls m_Metadata gesetzt ist, hier die Metadaten setzen
            sd.SetFileMetaData(Me, the_new_folder_wo_file_path, fs_metadata, True)

            new_added_filestorage_file = fs_metadata.Clone
        Else
            ' Wenn keine Metadaten vorhanden, neues FileStorageFile anlegen
            new_added_filestorage_file = New FileStorageFile(Me)
        End If

        ' FileStorage setzen, sonst bleibt FileStorage vom Rootfolder gesetzt
        new_added_filestorage_file.FileStorage = Me
        ' The location points at the name actually written, including any "(n)" suffix.
        new_added_filestorage_file.Location = New FileStorageLocation(folder_url & "/" & the_new_filename, "")

        Return new_added_filestorage_file
    End Function

    Protected Overrides Function OnGetItemSize(ByVal fsi As FileStorageItem) As Long
        If TypeOf fsi Is FileStorageFile Then                                               ' Datei
            Return My.Computer.FileSystem.GetFileInfo(fsi.GetFullFileOperationsPath).Length
        Else                                                                                ' Ordner
            ' A folder's size is the recursive sum of the lengths of all nested files. An
            ' empty folder gives 0.
            Return GetDirectorySize(fsi.GetFullFileOperationsPath)
        End If

    End Function

    Private Function GetDirectorySize(ByVal directory As String) As Long
        Dim RetVal As Long = 0
        For Each nme In My.Computer.FileSystem.GetFiles(directory)
            RetVal += My.Computer.FileSystem.GetFileInfo(nme).Length
        Next
        For Each nmd In My.Computer.FileSystem.GetDirectories(directory)
            RetVal += GetDirectorySize(nmd)
        Next
        Return RetVal
    End Function

    Protected Overrides Function OnGetItemLocation(ByVal fsi As FileStorageItem) As String
        ' Returns the containing directory. For a folder, this is its parent.
        Return My.Computer.FileSystem.GetFileInfo(fsi.GetFullFileOperationsPath).Directory.FullName
    End Function

    ''' <summary>
    ''' Das DispoCalc SharePoint AddIn zurückgeben
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSharePointAddIn() As IAddInFileStorageSharePoint

        ' The first loaded add-in implementing the interface is used. Every operation here
        ' goes through this, so all of them throw InvalidOperationException when no such
        ' add-in is loaded.
        For Each adi As AddInMaster In CERPApplication.Addins
            If TypeOf adi Is IAddInFileStorageSharePoint Then
                Return adi
            End If
        Next

        Throw New InvalidOperationException("Das DispoCalc SharePoint AddIn wurde nicht geladen")

    End Function

    ''' <summary>
    ''' Holen des Rootfolders
    ''' </summary>
    ''' <returns>Der Rootfolder</returns>
    ''' <remarks></remarks>
    Private Function GetRootFolder() As FileStorageFolder

        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        ' An empty or blank readable name falls back to type and id. For example, ObjectType
        ' "Customer" and ObjectID 42 give "Customer 42".
        Return sds.GetRootFolder(Me, Me.ObjectType, Me.ObjectID, If(Me.ObjectReadableName.Trim().Length = 0, Me.ObjectType & " " & Me.ObjectID, Me.ObjectReadableName))
    End Function


    ''' <summary>
    ''' Liest die Daten (Dateien und Ordner) zum angegebenen Ordner ein
    ''' </summary>
    ''' <param name="fsquery">Der aktuelle Filter, die Suchanfrage enthält (Folders,Files,Where,(Order By)</param>
    ''' <remarks></remarks>
    Protected Overrides Function OnGetItems(ByVal fsquery As FileStorageQuery, Optional useLodedData As Boolean = False, Optional sorter As String = "") As List(Of FileStorageItem)
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        Dim lst_fsi As New List(Of FileStorageItem)

        ' When useLodedData is True, the AllFiles cache is filtered with the query's SQL and
        ' the sorter, so AllFiles must already be loaded through UpdateAllFiles.
        If useLodedData = False Then
            ' An AddIn übergeben
            For Each dr As DataRow In sds.GetItems(Me, fsquery).Select
                ' Jedes gefundene Item in Liste fügen
                lst_fsi.Add(FileStorageItem.CreateItem(Me, dr))
            Next
        Else
            For Each dr As DataRow In AllFiles.Tables(0).Select(fsquery.SQLQuery, sorter)
                ' Jedes gefundene Item in Liste fügen
                lst_fsi.Add(FileStorageItem.CreateItem(Me, dr))
            Next
        End If


        Return lst_fsi
    End Function

    Protected Overrides Function OnGetItemByUniqueId(ByVal uniqueid As String, Optional useLoadedData As Boolean = False) As FileStorageItem
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()
        ' The full file list is reloaded unless the caller asks for the cached data. Only the
        ' first matching row is returned, and Nothing is returned when no row matches.
        If useLoadedData = False Then Me.UpdateAllFiles()
        ' Single quotes are doubled for the DataTable filter syntax, and Nothing is treated as
        ' an empty string. For example, "a'b" becomes "uniqueid='a''b'".
        Dim qry_uniqueid As New FileStorageQuery("", "uniqueid='" & If(uniqueid, "").Replace("'", "''") & "'")
        For Each dr As DataRow In AllFiles.Tables(0).Select(qry_uniqueid.SQLQuery, "")
            Return FileStorageItem.CreateItem(Me, dr)
        Next
        Return Nothing
    End Function

    Protected Overrides Sub OnSaveItemsProperties(ByVal fsis() As FileStorageItem, ByVal metadata As FileStorage.MetadataSave)
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()


        ' Das AddIn liest nun das FileStorageFile aus, wenn es einen Unterschied zwischen den aktuellen, 
        ' gespeicherten SharePoint-Eigenschaften und den übergebenen fsfpl gibt.
        ' Nur wenn das gefunden wird, wird das Stream aktualisiert
        For Each fsi As FileStorageItem In fsis
            ' Only files are saved. Folders in fsis are skipped.
            If TypeOf fsi Is FileStorageFile Then
                sds.SetFileMetaData(Me, fsi.Location.Url, CType(fsi, FileStorageFile), False)

                ' The parameter order must match the configured procedure's signature. The
                ' same order is used in OnRenameItem.
                If Me.m_updateMetadataProcedure <> "" Then
                    Dim param As Object() = {
                        fsi.UniqueId,
                        fsi.Name,
                        CType(fsi, FileStorageFile).FollowUpDate,
                        Me.PartitionKey,
                        Me.ObjectType,
                        Me.ObjectID,
                        Me.ModuleName,
                        Me.FilestorageKey,
                        CType(fsi, FileStorageFile).ValidUntil,
                        CType(fsi, FileStorageFile).Return4File
                    }

                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_updateMetadataProcedure, param, CERPSqlDatabase.ConnectionModes.FromPool)
                End If

            End If
        Next
    End Sub

    Protected Overrides Function OnRenameItem(ByVal fsi As FileStorageItem, ByVal newname As String) As Boolean
        ' Rename
        If TypeOf fsi Is FileStorageFolder Then
            Try
                ' RenameDirectory and RenameFile take a bare name. A newname containing a path
                ' separator raises ArgumentException and ends up in the catch.
                My.Computer.FileSystem.RenameDirectory(fsi.GetFullFileOperationsPath, newname)
            Catch ex As Exception
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Der Ordner '" & fsi.Name & "' konnte nicht umbenannt werden.", "Fehler", True)
                Return False
            End Try
        Else
            Try
                My.Computer.FileSystem.RenameFile(fsi.GetFullFileOperationsPath, newname)

                ' Only file renames update the database. The new name is sent, and the other
                ' values are unchanged.
                If Me.m_updateMetadataProcedure <> "" Then
                    Dim param As Object() = {
                        fsi.UniqueId,
                        newname,
                        CType(fsi, FileStorageFile).FollowUpDate,
                        Me.PartitionKey,
                        Me.ObjectType,
                        Me.ObjectID,
                        Me.ModuleName,
                        Me.FilestorageKey,
                        CType(fsi, FileStorageFile).ValidUntil,
                        CType(fsi, FileStorageFile).Return4File
                    }

                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_updateMetadataProcedure, param, CERPSqlDatabase.ConnectionModes.FromPool)
                End If

            Catch ex As Exception
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die Datei '" & fsi.Name & "' konnte nicht umbenannt werden.", "Fehler", True)
                Return False
            End Try
        End If
        Return True


    End Function

    Public Overrides Sub OnCopyItems(ByVal sources As List(Of FileStorageItem), ByVal target As FileStorageFolder, ByVal isCopy As Boolean)
        Dim liste As New List(Of String)
        For Each fsi As FileStorageItem In sources
            liste.Add(fsi.GetFullFileOperationsPath)
        Next


        If isCopy Then
            FileHelper.CopyItems(liste, target.GetFullFileOperationsPath)
        Else
            FileHelper.MoveItems(liste, target.GetFullFileOperationsPath)
        End If


        ' Lets the UI process pending messages after the shell copy or move.
        System.Windows.Forms.Application.DoEvents()

    End Sub


    Protected Overrides Sub OnMigrateFiles(targetfs As FileStorage, targetfolder As FileStorageFolder)
        ' Migration walks the whole tree recursively, starting at the root.
        OnMigrateFilesInternal(RootFolder, targetfs, targetfolder)
    End Sub


    Private Sub OnMigrateFilesInternal(sourcefolder As FileStorageFolder, targetfs As FileStorage, targetfolder As FileStorageFolder)
        Dim sds As IAddInFileStorageSharePoint = GetSharePointAddIn()

        ' Die Dateiliste laden
        Dim alldatafordirectory As DataTable = sds.GetFilesOfFolder(Me, sourcefolder)

        ' Die Dateiliste einlesen
        For Each r As DataRow In alldatafordirectory.Select()
            If Conv.ToString(r("type"), "") = "folder" Then
                ' Rekursiver Aufruf, Erstellen neuen Ordner im Zielfilestorage
                Dim newsourcefolder As FileStorageFolder = Me.GetFolder(Conv.ToString(r("path"), ""))

                ' The path returned by the target storage is resolved back to a folder before
                ' recursing into it.
                Dim newtargetfolder As String = targetfs.CreateFolder(newsourcefolder.Name, targetfolder, False, False)
                Dim targetfolder2 As FileStorageFolder = targetfs.GetFolder(newtargetfolder)
                OnMigrateFilesInternal(newsourcefolder, targetfs, targetfolder2)
            Else
                ' Create FileStorageFile from RowData above
                Dim fsf As FileStorageFile = FileStorageItem.CreateItem(Me, r)
                ' Every file goes through a local temp copy before it is added to the target
                ' storage. RenameIfExists keeps files that already exist in the target. The
                ' source files are not deleted here.
                Dim tf As TempFile = OnOpenItemCopy(fsf, 0)

                ' Add File to TargetFilestorage
                targetfs.AddSingleFile(tf.Path, tf.Name, Nothing, AddSingleFileModes.RenameIfExists, targetfolder)
            End If

        Next

    End Sub

    Public Overrides Sub ExecuteCommand(ByVal cmd As String)
        ' Commands are compared in lower case. Unknown commands go to the base class.
        Select Case cmd.ToLower()
            Case "filestoragesharepointopenlibrary"
                ' The library command opens GetFullPath, while the explorer command below
                ' opens the file-operations path.
                ProcessManager.StartProcess(Me.CurrentFolder.GetFullPath)
                Return
            Case "filestoragesharepointopenexplorer"
                ProcessManager.StartProcess(Me.CurrentFolder.GetFullFileOperationsPath)
                Return
            Case Else
                MyBase.ExecuteCommand(cmd)
        End Select
    End Sub

    Protected Overrides Function OnGetItemFriendlyPath(fsi As FileStorageItem) As String
        ' For example, "/Docs/a.pdf" becomes "Docs\a.pdf".
        Dim pfad As String = fsi.Location.Url.Replace("/", "\")
        If pfad.StartsWith("\") Then pfad = pfad.Substring(1)
        Return pfad
    End Function


    Public Overrides Sub RenameRootFolder(newname As String)
        Dim new_name As String = newname
        Dim cnt As Integer = 0
        Dim current_url As String = Me.CurrentFolder.Location.Url
        Dim root_url As String = Me.RootFolder.Location.Url
        ' Whether the current folder is the root must be captured before the rename, because
        ' the root url changes afterwards.
        Dim is_currentfolder_root As Boolean = current_url = root_url
        ' A free name is chosen under the absolute base path: newname, then "newname (1)",
        ' "newname (2)", and so on.
        While My.Computer.FileSystem.DirectoryExists(Me.GetAbsoluteFileOperationsUrl() & "\" & new_name)
            cnt += 1
            new_name = newname & " (" & cnt.ToString & ")"
        End While
        My.Computer.FileSystem.RenameDirectory(Me.RootFolder.GetFullFileOperationsPath, new_name)
        ' The root is fetched again from the add-in so that m_RootFolder reflects the new
        ' name.
        Me.m_RootFolder = Me.GetRootFolder()
        ' CurrentFolder follows the new root only if it was at the root and the root url
        ' actually changed.
        If is_currentfolder_root AndAlso Me.m_RootFolder.Location.Url <> root_url Then
            Me.CurrentFolder = Me.RootFolder.Clone
        End If
    End Sub

    Private Sub m_ribbon_CommandClicked(cmd As String) Handles m_ribbon.CommandClicked
        ExecuteCommand(cmd)
    End Sub

End Class

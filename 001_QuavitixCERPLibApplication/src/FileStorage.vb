' Provides the base class for a document store attached to a business object. A factory picks a
' concrete store by FileStorageTypes, copies the shared stored-procedure names into the new
' instance and looks up a readable partition name in the content database. Nearly every public
' operation is a thin wrapper that forwards to a protected overridable On* hook, and in this class
' that hook either throws NotImplementedException or does nothing, so the real behaviour comes
' from the subclass. A few parts are concrete here: shell-verb printing for stores with
' CanShellFileOperations, URL assembly from the server, base and library locations, modal dialogs
' for follow-up, validity, properties and options, and a WinForms timer that drives OnTimerTick.
' Update must run before IsInitialized reports True, and Dispose stops the timer and releases the
' cached DataSets.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.Ribbon
Public Class FileStorage
    Implements IDisposable

    ''' <summary>
    ''' Process-wide default procedure names. CreateFileStorage copies all eight into each new
    ''' instance, so changing a default afterwards leaves stores that already exist untouched.
    ''' </summary>
    Shared Property UpdateMetadataProcedureDefault As String = ""
    Shared Property DeleteMetadataProcedureDefault As String = ""
    Shared Property UpdateMetadataReturnStateProcedureDefault As String = ""
    Shared Property UpdateMetadataFollowUpDateProcedureDefault As String = ""
    Shared Property SelectItemProcedureDefault As String = ""
    Shared Property UpdateItemProcedureDefault As String = ""
    Shared Property RenameItemProcedureDefault As String = ""
    Shared Property DeleteItemProcedureDefault As String = ""

    Public ReadOnly Property ObjectType As String
    Public ReadOnly Property ObjectMappingKey As String

    ''' <summary>
    ''' Wenn "modulename" gesetzt ist, hat diese Eigenschaft keine Bedeutung mehr
    ''' </summary>
    ''' <returns></returns>
    Public Property PartitionKey As String = "object"


    ''' <summary>
    ''' Falls nur ein Ausschnitt aus dem Baum angezeigt werden soll, kann durch
    ''' Angebe des Keys am Folderlevel (System.Windows.Forms.TreeNode.Key) der jeweilige
    ''' Filestoragefolder bestimmt werden. Ex. Wenn der key "modulename.objectid" dann werden ALLE Files in der Filestorage mit
    ''' diesem Modul und diesem Objectid angezeigt.
    ''' </summary>
    ''' <returns></returns>
    Public Property FilestorageKey As Object = DBNull.Value
    ''' <summary>
    ''' DBNull.Value, not Nothing, marks an unset module or key. The factory converts an omitted
    ''' argument to DBNull.Value before passing it to the constructor.
    ''' </summary>
    Public Property ModuleName As Object = DBNull.Value

    ''' <summary>
    ''' FilestorageID bei Multi File Cabinet Filestorages, sonst DBNull.Value. 
    ''' </summary>
    Public Property ObjectID As Integer
    ''' <summary>
    ''' Set by CreateFileStorage from the partitionname column of the matching partition row. It
    ''' stays Nothing when no row matches the partition key.
    ''' </summary>
    Public Property ObjectReadableName As String
    ''' <summary>
    ''' These cached result sets are disposed and set to Nothing by DisposeData, so they must not be
    ''' used after Dispose.
    ''' </summary>
    Public Property Folders As DataSet
    Public Property CurrentFiles As DataSet
    Public Property AllFiles As DataSet
    ''' <summary>
    ''' The GetAbsolute* methods combine the three locations in the order server, base, library and
    ''' skip any that is Nothing.
    ''' </summary>
    Public Property ServerLocation As FileStorageLocation
    Public Property BaseLocation As FileStorageLocation
    Public Property LibraryLocation As FileStorageLocation

    Public Property OldRootFolderName As String

    Public Property AllowUserFileOperations As Boolean = True

    ''' <summary>
    ''' Bit flags combined with Or, where Standard (0) sets no bit. The composite members are
    ''' unions: NoOpenOrCheckOut is 2 Or 4 = 6 and NoNewFiles is 16 Or 32 Or 64 = 112. So (flags And
    ''' NoNewFiles) &lt;&gt; 0 is true when any of the three bits is set, while comparing the result
    ''' with = NoNewFiles requires all three.
    ''' </summary>
    <Flags()>
    Enum UserFileOperationFlagsEnum
        Standard = 0
        NoMetadata = 1
        NoOpen = 2
        NoCheckOut = 4
        NoOpenOrCheckOut = NoOpen Or NoCheckOut

        NoSend = 8
        NoNewAddFiles = 16
        NoNewCreateFiles = 32
        NoNewTemplates = 64
        NoNewFiles = NoNewAddFiles Or NoNewCreateFiles Or NoNewTemplates

        NoRename = 128
        NoDelete = 256

        ''' <summary>
        ''' These two values sit above the restriction bits and can be combined with them. For
        ''' example, NoRename Or ReplaceNewTextDocumentWithNewArticle gives 128 + 2048 = 2176.
        ''' </summary>
        ReplaceNewTextDocumentWithNewTextblock = 1024
        ReplaceNewTextDocumentWithNewArticle = 2048

    End Enum

    ''' <summary>
    ''' File Operationen (Delete/Rename), die von Benutzern durchgeführt werden können.
    ''' </summary>
    ''' <returns></returns>
    Public Property UserFileOperationFlags As UserFileOperationFlagsEnum = UserFileOperationFlagsEnum.Standard

    Public Property ContainerObject As ObjectGenericBase = Nothing
    Public ReadOnly Property ChangedRootFolder As FileStorageFolder
        Get
            Return m_changedrootfolder
        End Get
    End Property

    ''' <summary>
    ''' Raised by ExecuteCommand, which passes the command string through unchanged.
    ''' </summary>
    Public Event OnExecuteCommand(cmd As String)
    Protected m_currentcheckedoutfiles As Integer = -1

    ''' <summary>
    ''' Anzahl der CheckedOut Dateien, welche vom User edititert wurden aber nicht eingecheckt sind.
    ''' </summary>
    ''' <value>-1= wurde noch nie abgefragt. Wert wird initial mit dem ersten Abruf von CalcCheckedOutFiles/ mit UpdateRibbonDateiablage beim initialisieren gesetzt. Kann über m_currentcheckedoutfiles abgefragt werden.</value>
    ''' <returns></returns>
    ''' <remarks>Wird mit UpdateRibbonDateiablage aktualisiert. </remarks>
    Public ReadOnly Property CurrentCheckedOutFiles As Integer
        Get
            Return m_currentcheckedoutfiles
        End Get
    End Property

    ''' <summary>
    ''' Declared WithEvents, so assigning a new Timer to this field hooks m_timer_Tick to it through
    ''' its Handles clause and detaches the previous instance.
    ''' </summary>
    Protected WithEvents m_timer As System.Windows.Forms.Timer
    Public Overridable ReadOnly Property Ribbon As Janus.Windows.Ribbon.Ribbon

    ''' <summary>
    ''' This base version returns Nothing, so subclasses must supply the real folder. Update and
    ''' Initialize both read this property before loading anything.
    ''' </summary>
    Public Overridable ReadOnly Property RootFolder As FileStorageFolder
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' The base getter returns Nothing and the setter ignores the value, so only an override gives
    ''' this property any meaning.
    ''' </summary>
    Public Overridable Property CurrentFolder As FileStorageFolder
        Get
            Return Nothing
        End Get
        Set(value As FileStorageFolder)

        End Set
    End Property

    ''' <summary>
    ''' Only Update sets this to True, after folders and current files have loaded; Initialize
    ''' leaves it unchanged.
    ''' </summary>
    Protected m_isinitialized As Boolean = False
    Public ReadOnly Property IsInitialized As Boolean
        Get
            Return m_isinitialized
        End Get
    End Property

    ''' <summary>
    ''' The capability switches default to Unknown or False, and subclasses override them.
    ''' OnPrintFile and OnPrintFileCustom check CanShellFileOperations before touching the file
    ''' system.
    ''' </summary>
    Public Overridable ReadOnly Property DisplayType As FileStorageDisplayTypes = FileStorageDisplayTypes.Unknown
    ''' <summary>
    ''' Nothing converts to the enum value 0, which matches no declared member. Until a subclass
    ''' overrides this property, its ToString yields "0" in the row filters of
    ''' GetConfiguredBaseLocation and GetConfiguredLibraryLocation.
    ''' </summary>
    Public Overridable ReadOnly Property FileStorageType As FileStorageTypes = Nothing
    Public Overridable ReadOnly Property CanCheckout As Boolean = False
    Public Overridable ReadOnly Property CanRevisions As Boolean = False
    Public Overridable ReadOnly Property IsRevisioning As Boolean = False
    Public Overridable ReadOnly Property CanShellFileOperations As Boolean = False
    Public Overridable ReadOnly Property CanHandleThumbnails As Boolean = False
    Public Overridable ReadOnly Property CanHandleMetadataComments As Boolean = False
    Public Overridable ReadOnly Property CanCreateDocumentsWithoutTenmplate As Boolean = False
    Public Overridable ReadOnly Property CanHandleFileAttributes As Boolean = False
    Public Overridable ReadOnly Property CanFolders As Boolean = False
    Public Overridable ReadOnly Property CanFolderRights As Boolean = False
    Public Overridable ReadOnly Property CanManageOwnUserForFiles As Boolean = False

    ''' <summary>
    ''' An ordinary enum, not flags: OverwriteIfExists_SuppressVersioning (3) is a mode of its own.
    ''' RenameIfExists (2) is the default mode in AddSingleFile and CreateSingleFile.
    ''' </summary>
    Public Enum AddSingleFileModes
        OverwriteIfExists = 1
        OverwriteIfExists_SuppressVersioning = 3
        RenameIfExists = 2
    End Enum

    Public Enum FileStorageDisplayTypes
        Unknown
        Legacy
        FilesAndFolders
    End Enum

    ''' <summary>
    ''' Explicit values start at 1. CreateFileStorage maps Legacy, SharePoint and SQLInternal to
    ''' concrete classes and throws NotImplementedException for FileTables and for any other value.
    ''' </summary>
    Public Enum FileStorageTypes
        Legacy = 1
        SharePoint = 2
        FileTables = 3
        SQLInternal = 4
    End Enum

    ''' <summary>
    ''' Selects which metadata SaveItemsProperties writes. All is a separate bit (1024), not the
    ''' union of the others, so ReturnState Or FollowUpDate = 3 does not contain All. The public
    ''' wrapper defaults to All.
    ''' </summary>
    <Flags()>
    Public Enum MetadataSave
        ReturnState = 1
        FollowUpDate = 2
        ValidUntil = 4
        Options = 8
        All = 1024
    End Enum

    ''' <summary>
    ''' Builds the concrete store for t and passes modulename and filestoragekey as DBNull.Value
    ''' when they are omitted. It then copies the eight shared procedure defaults into the instance
    ''' fields and resolves the readable partition name. Unsupported types throw inside the Select,
    ''' so result is never Nothing after it.
    ''' </summary>
    Public Shared Function CreateFileStorage(t As FileStorageTypes, objecttype As String, objectid As Integer, objectmappingkey As String, Optional ByVal partitionkey As String = "object", Optional modulename As Object = Nothing, Optional filestoragekey As Object = Nothing) As FileStorage
        Dim result As FileStorage = Nothing
        Select Case t
            Case FileStorageTypes.Legacy
                result = New FileStorage_Legacy(objecttype, objectid, objectmappingkey, partitionkey, If(modulename Is Nothing, DBNull.Value, modulename), If(filestoragekey Is Nothing, DBNull.Value, filestoragekey))
            Case FileStorageTypes.SharePoint
                result = New FileStorage_SharePoint(objecttype, objectid, objectmappingkey, partitionkey, If(modulename Is Nothing, DBNull.Value, modulename), If(filestoragekey Is Nothing, DBNull.Value, filestoragekey))
            Case FileStorageTypes.SQLInternal
                result = New FileStorage_SQLInternal(objecttype, objectid, objectmappingkey, partitionkey, If(modulename Is Nothing, DBNull.Value, modulename), If(filestoragekey Is Nothing, DBNull.Value, filestoragekey))
            Case FileStorageTypes.FileTables
                ' FileTables has its own case but throws the same exception as Case Else.
                Throw New NotImplementedException("Diese Art der FileStorage steht noch nicht zur Verfügung")
            Case Else
                Throw New NotImplementedException("Diese Art der FileStorage steht noch nicht zur Verfügung")
        End Select

        ' These instance fields are what the subclasses work with, so each store keeps the
        ' procedure names that were current when it was created.
        result.m_updateMetadataProcedure = UpdateMetadataProcedureDefault
        result.m_deleteMetadataProcedure = DeleteMetadataProcedureDefault
        result.m_updateMetadataReturnstateProcedure = UpdateMetadataReturnStateProcedureDefault
        result.m_updateMetadataFollowUpDateProcedure = UpdateMetadataFollowUpDateProcedureDefault
        result.m_selectItemProcedure = SelectItemProcedureDefault
        result.m_updateItemProcedure = UpdateItemProcedureDefault
        result.m_renameItemProcedure = RenameItemProcedureDefault
        result.m_deleteItemProcedure = DeleteItemProcedureDefault

        'Laden des Strings für interne Filestorage
        Using vl As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("exec cerp_userconf.xsel_valuelist_filestoragepartitions", Nothing, "Datenobjekt", Nothing, False, "", False, False)
            ' Single quotes in partitionkey are doubled for the row filter, so a key o'x becomes
            ' partitionkey='o''x'. If several rows match, only the first is used.
            Dim pr As DataRow = vl.GetFirstTableRow("partitionkey='" & Replace(partitionkey, "'", "''") & "'")
            If Not pr Is Nothing Then
                result.ObjectReadableName = pr("partitionname").ToString
            End If
        End Using
        Return result

    End Function

    ''' <summary>
    ''' Backing field for ChangedRootFolder. This class never assigns it; only subclasses can.
    ''' </summary>
    Protected m_changedrootfolder As FileStorageFolder = Nothing
    ''' <summary>
    ''' Per-instance procedure names, overwritten by CreateFileStorage from the shared defaults.
    ''' They stay empty for instances created directly through New.
    ''' </summary>
    Protected m_updateMetadataReturnstateProcedure As String = ""
    Protected m_updateMetadataFollowUpDateProcedure As String = ""
    Protected m_updateMetadataProcedure As String = ""
    Protected m_deleteMetadataProcedure As String = ""
    Protected m_selectItemProcedure As String = ""
    Protected m_updateItemProcedure As String = ""
    Protected m_renameItemProcedure As String = ""
    Protected m_deleteItemProcedure As String = ""

    ''' <summary>
    ''' Stores only the identifying values; locations, procedures and the readable name come from
    ''' the factory or from subclasses. Unlike the factory, it does not convert Nothing to
    ''' DBNull.Value.
    ''' </summary>
    Public Sub New(objecttype As String, objectid As Integer, objectmappingkey As String, partitionkey As String, modulename As Object, filestoragekey As Object)
        Me._ObjectType = objecttype
        Me.ObjectID = objectid
        Me._ObjectMappingKey = objectmappingkey
        Me.PartitionKey = partitionkey
        Me.ModuleName = modulename
        Me.FilestorageKey = filestoragekey
    End Sub

    ''' <summary>
    ''' Den Timer starten welche Files des Schnellzugriffs aktualisiert. Der Timer ist nur mit
    ''' Pause zu starten, wenn die Daneinablage tatsächlich angezeigt wird
    ''' </summary>
    Public Sub ResumeFilestorageRibbonUpdate()
        ' Stopping and disposing the existing timer first keeps a single timer ticking when Resume
        ' is called more than once.
        If m_timer IsNot Nothing Then
            m_timer.Stop()
            m_timer.Dispose()
        End If
        ' Assigning to the WithEvents field attaches m_timer_Tick, so OnTimerTick runs every 250
        ' ms on the UI thread.
        m_timer = New System.Windows.Forms.Timer With {.Interval = 250}
        m_timer.Start()
        ' Runs one refresh immediately instead of waiting for the first 250 ms tick.
        Me.OnTimerTick()
    End Sub

    ''' <summary>
    ''' Den Timer stoppen, welche Files des Schnellzugriffs aktualisiert. Der Timer soll immer, wenn die
    ''' Dateiablage nicht angezeigt wird, gestoppt sein.
    ''' </summary>
    Public Sub SuspendFilestorageRibbonUpdate()
        ' The field keeps its reference after disposal; the next Resume replaces the instance held
        ' here.
        If m_timer IsNot Nothing Then
            m_timer.Stop()
            m_timer.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Initialisiert die Filestorage. Die Ordner- und Dateistrukturen werden entsprechend
    ''' in Folders und CurrentFiles abgelagert.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize(Optional updateFolders As Boolean = False, Optional updateAllFiles As Boolean = False)
        ' Reads RootFolder through its overridden getter before the optional reloads; the result
        ' of Clone is discarded.
        Me.RootFolder.Clone()

        ' When both flags are set, folders load before all files. With both False, only the root
        ' folder access happens.
        If updateFolders Then Me.UpdateFolders()
        If updateAllFiles Then Me.UpdateAllFiles()
    End Sub


    Public Overridable Function CheckRootFolderExists() As Boolean
        Return False
    End Function

    Public Overridable Sub ExecuteCommand(cmd As String)
        RaiseEvent OnExecuteCommand(cmd)
    End Sub


    Public Sub Update()
        ' Reading RootFolder into an unused variable forces the overridden getter to run before
        ' the folder and file lists are loaded.
        Dim dummy As FileStorageFolder = Me.RootFolder
        UpdateFolders()
        UpdateCurrentFiles()
        ' The store is marked initialized only after both loads have returned without an
        ' exception.
        Me.m_isinitialized = True
    End Sub

    Public Sub UpdateFolders()
        OnUpdateFolders()
    End Sub

    Public Sub UpdateCurrentFiles()
        OnUpdateCurrentFiles()
    End Sub

    Public Sub UpdateAllFiles()
        OnUpdateAllFiles()
    End Sub

    ''' <summary>
    ''' Return the size of a file. With DB based stores, also the size of the
    ''' file in the DB is returned
    ''' </summary>
    ''' <param name="fsi"></param>
    ''' <returns></returns>
    Public Function GetItemSize(fsi As FileStorageItem) As Long
        ' Like most wrappers below, this forwards to its On* hook, which throws
        ' NotImplementedException unless a subclass overrides it.
        Return OnGetItemSize(fsi)
    End Function
    Public Function GetItemLocation(fsi As FileStorageItem) As String
        Return OnGetItemLocation(fsi)
    End Function

    ''' <summary>
    ''' Returns a "Friendly" URL. This is only intended to show where the current folder is located
    ''' </summary>
    ''' <param name="fsi"></param>
    ''' <returns></returns>
    Friend Function GetItemFriendlyPath(fsi As FileStorageItem) As String
        Return OnGetItemFriendlyPath(fsi)
    End Function
    ''' <summary>
    ''' This base version throws; stores that can resolve a URL to an item override it.
    ''' </summary>
    Public Overridable Function GetFolder(folderurl As String) As FileStorageFolder
        Throw New NotImplementedException
    End Function
    Public Overridable Function GetFile(fileurl As String) As FileStorageFile
        Throw New NotImplementedException
    End Function

    Public Function CreateFolder(foldername As String, Optional fldr As FileStorageFolder = Nothing, Optional onlyCreateIfNotExists As Boolean = False, Optional FlagSystem As Boolean = False) As String
        Return OnCreateFolder(foldername, fldr, onlyCreateIfNotExists, FlagSystem)
    End Function

    Public Function CreateFile(filename As String, Optional fldr As FileStorageFolder = Nothing) As FileStorageItem
        Return OnCreateFile(filename, fldr)
    End Function

    Public Function AddFiles(fs As String(), Optional fldr As FileStorageFolder = Nothing) As Boolean
        Return OnAddFiles(fs, fldr)
    End Function

    Public Function RenameFile(sourcePath As String, targetPath As String) As Boolean
        Return OnRenameFile(sourcePath, targetPath)
    End Function

    Public Sub SetApproveState(fileurl As String, state As FileStorageItem.ApprovalStates)
        OnSetApproveState(fileurl, state)
    End Sub

    Public Overridable Sub RenameRootFolder(newname As String)
    End Sub


    Public Sub MigrateFiles(targetfs As FileStorage, Optional targetfolder As FileStorageFolder = Nothing)
        Me.OnMigrateFiles(targetfs, targetfolder)
    End Sub


    Public Sub SetSendStatus(fsf As FileStorageFile, mode As SendStatusModes, value As Boolean)
        OnSetSendStatus(fsf, mode, value)
    End Sub
    Public Function GetSendStatus(fsf As FileStorageFile) As DataRow
        Return OnGetSendStatus(fsf)
    End Function
    ''' <summary>
    ''' Fetches the status row from OnGetSendStatus and reads the column for the mode: EMail reads
    ''' issend_email, Postal reads issend_postal and Basware reads issend_basware, each converted
    ''' with False as the fallback. Any other mode value returns False, but the row is still fetched
    ''' first.
    ''' </summary>
    Public Function GetSendStatus(fsf As FileStorageFile, mode As SendStatusModes) As Boolean
        Dim dr = OnGetSendStatus(fsf)
        Select Case mode
            Case SendStatusModes.EMail
                Return Conv.ToBool(dr("issend_email"), False)
            Case SendStatusModes.Postal
                Return Conv.ToBool(dr("issend_postal"), False)
            Case SendStatusModes.Basware
                Return Conv.ToBool(dr("issend_basware"), False)
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Add File to Filestorage. Specify the add mode to resolve name-dublicates.
    ''' </summary>
    ''' <param name="fs"></param>
    ''' <param name="newname"></param>
    ''' <returns></returns>
    Public Function AddSingleFile(fs As String, newname As String, Optional ByVal fs_metadata As FileStorageFile = Nothing, Optional mode As AddSingleFileModes = AddSingleFileModes.RenameIfExists, Optional fldr As FileStorageFolder = Nothing) As FileStorageFile
        Return OnAddSingleFile(fs, newname, fs_metadata, mode, fldr)
    End Function

    ''' <summary>
    ''' Adds a new single file unter the name newname. If the name does exists, the
    ''' handling depends on the given mode.
    ''' Returns the new file
    ''' </summary>
    ''' <param name="newname"></param>
    ''' <returns></returns>
    Public Function CreateSingleFile(Optional newname As String = "Neue Textdatei.txt", Optional fs_metadata As FileStorageFile = Nothing, Optional mode As AddSingleFileModes = AddSingleFileModes.RenameIfExists, Optional fldr As FileStorageFolder = Nothing) As FileStorageFile
        ' A temporary file serves as the source content, and newname, not the temp file's name,
        ' becomes the stored name. The temp file is disposed when the Using block ends, right
        ' after OnAddSingleFile returns, so the store must take the data before returning.
        Using tmp As New TempFile("", "Neue Textdatei.txt", "")
            Return OnAddSingleFile(tmp.Path, newname, fs_metadata, mode, fldr)
        End Using
    End Function

    Public Sub DeleteItems(fs As FileStorageItem())
        Me.OnDeleteItems(fs)
    End Sub

    Public Sub SealFile(fsf As FileStorageFile)
        Me.OnSealFile(fsf)

    End Sub
    Public Sub OpenItems(fs As FileStorageItem(), Optional forceEdit As Boolean = False)
        OnOpenItems(fs, forceEdit)
    End Sub
    Public Sub OpenItems(uniqueids As String(), Optional forceEdit As Boolean = False)
        Me.OnOpenItems(uniqueids, forceEdit)
    End Sub
    Public Sub OpenItemsCopy(fs As FileStorageItem())
        OnOpenItemsCopy(fs)
    End Sub

    Public Function OpenItemCopy(fsi As FileStorageItem, Optional ByVal revisionid As Integer = 0) As TempFile
        Return OnOpenItemCopy(fsi, revisionid)

    End Function

    Public Sub OpenItemsCopy(uniqueids As String())
        Me.OnOpenItemsCopy(uniqueids)
    End Sub


    Public Sub SaveItem(fsi As FileStorageItem, binaryData As Byte())
        ' Both overloads reach OnSaveItem keyed by the string form of UniqueId. The checkout,
        ' checkin and cancel-checkout wrappers below follow the same pattern.
        OnSaveItem(fsi.UniqueId.ToString, binaryData)
    End Sub

    Public Sub SaveItem(uniqueid As String, binaryData As Byte())
        OnSaveItem(uniqueid, binaryData)
    End Sub

    Public Function ReadItem(uniqueid As String) As Byte()
        Return OnReadItem(uniqueid)
    End Function

    ''' <summary>
    ''' Load information from the extended metadata collection. Returns nothing if the 
    ''' Metadata does not exists
    ''' </summary>
    ''' <param name="fsim"></param>
    ''' <remarks></remarks>
    Public Sub LoadExtendedMetaData(fsim As FileStorageItemExtendedMetadata)
        OnLoadExtendedMetaData(fsim)
    End Sub

    ''' <summary>
    ''' Save information into the extended Metadata collection. 
    ''' </summary>
    ''' <param name="fsim"></param>
    ''' <remarks></remarks>
    Public Sub SaveExtendedMetaData(fsim As FileStorageItemExtendedMetadata)
        OnSaveExtendedMetaData(fsim)
    End Sub

    Public Sub ArchiveFile(fsi As FileStorageFile, archivetype As Archiver.ArchiveTypes)
        Me.OnArchiveFile(fsi, archivetype)
    End Sub


    Public Function CheckoutItem(fsi As FileStorageItem) As FileStorageCacheFile
        Return OnCheckoutItem(fsi.UniqueId.ToString)
    End Function

    Public Function CheckoutItem(fileguid As String) As FileStorageCacheFile
        Return OnCheckoutItem(fileguid)
    End Function

    Public Sub CheckinItem(fsi As FileStorageItem)
        OnCheckinItem(fsi.UniqueId.ToString)
    End Sub

    Public Sub CheckinItem(fileguid As String)
        OnCheckinItem(fileguid)
    End Sub

    Public Sub CancelChecoutItem(fsi As FileStorageItem)
        OnCancelCheckoutItem(fsi.UniqueId.ToString)
    End Sub

    Public Sub CancelChecoutItem(fileguid As String)
        Me.OnCancelCheckoutItem(fileguid)
    End Sub

    Public Function RenameItem(fsi As FileStorageItem, newname As String) As Boolean
        Return Me.OnRenameItem(fsi, newname)
    End Function

    Public Function GetItems(fsquery As FileStorageQuery, Optional useLoadedData As Boolean = False, Optional sorter As String = "") As List(Of FileStorageItem)
        Return OnGetItems(fsquery, useLoadedData, sorter)
    End Function

    Public Function GetItemByUniqueId(uniqueid As String, Optional useLoadedData As Boolean = False) As FileStorageItem
        Return OnGetItemByUniqueId(uniqueid, useLoadedData)
    End Function

    Public Function PrintFile(fsi() As FileStorageFile) As Boolean
        Return Me.OnPrintFile(fsi)
    End Function

    Public Function PrintFileCustom(fsi() As FileStorageFile) As Boolean
        Return Me.OnPrintFileCustom(fsi)
    End Function


    Public Sub SaveItemsProperties(fsis() As FileStorageItem, Optional metadata As MetadataSave = MetadataSave.All)
        Me.OnSaveItemsProperties(fsis, metadata)
    End Sub

    Public Function CheckFileCheckoutState(fileguid As String) As String
        Return Me.OnCheckFileCheckoutState(fileguid)
    End Function

    Public Sub CopyItems(sources As System.Collections.Generic.List(Of FileStorageItem), target As FileStorageFolder, Optional isCopy As Boolean = True)
        Me.OnCopyItems(sources, target, isCopy)
    End Sub


    Public Sub SetFileCheckoutState(fileguid As String, checkoutState As Boolean)
        Me.OnSetFileCheckoutState(fileguid, checkoutState)
    End Sub

    Public Sub SetFollowupDate(fsis() As FileStorageItem, Optional followup As Object = Nothing)
        ' Nothing is normalised to DBNull.Value before it is bound to the dialog's combo box.
        If followup Is Nothing Then followup = DBNull.Value
        Using dlg As New WinFileStorageItemFollowup
            dlg.cmbFollowup.BindableValue = followup
            If dlg.ShowDialog() = DialogResult.OK Then
                ' Every element must actually be a FileStorageFile, because the For Each
                ' conversion throws InvalidCastException on any other FileStorageItem.
                For Each item As FileStorageFile In fsis
                    item.FollowUpDate = dlg.cmbFollowup.BindableValue
                Next
            End If
            ' Runs after the dialog closes, whatever its result, and writes only the FollowUpDate
            ' part of the metadata.
            Me.SaveItemsProperties(fsis, MetadataSave.FollowUpDate)
        End Using

    End Sub

    Public Sub SetValidUntilDate(fsis() As FileStorageItem, Optional followup As Object = Nothing)
        If followup Is Nothing Then followup = DBNull.Value
        Using dlg As New WinFileStorageItemValidUntil
            dlg.cmbValidUntil.BindableValue = followup
            If dlg.ShowDialog() = DialogResult.OK Then
                For Each item As FileStorageFile In fsis
                    item.ValidUntil = dlg.cmbValidUntil.BindableValue
                Next
            End If
            ' As with the follow-up date, the save runs after the dialog closes, whatever its
            ' result, and is limited to the ValidUntil part.
            Me.SaveItemsProperties(fsis, MetadataSave.ValidUntil)
        End Using

    End Sub


    ''' <summary>
    ''' Fills the properties dialog with this store, the content types and the items, and lets
    ''' Initialize load them. It then gives the optional callback a chance to adjust the dialog
    ''' before it is shown. The dialog result is not evaluated here.
    ''' </summary>
    Public Sub SetProperties(fsis() As FileStorageItem, attachmenttypes As SortedList(Of String, String), Optional ByVal SetPropertyWindowDataCallback As SetPropertyWindowDataDelegate = Nothing)
        Using dlg As New WinFileStorageItemProperties()
            dlg.Filestorage = Me
            dlg.AddContentTypes(attachmenttypes)
            dlg.FileStorageItems.AddRange(fsis)
            dlg.Initialize()
            ' The callback runs after Initialize, so it sees the dialog already loaded with the
            ' items.
            If (SetPropertyWindowDataCallback IsNot Nothing) Then
                SetPropertyWindowDataCallback(dlg)
            End If


            If dlg.ShowDialog() = DialogResult.OK Then
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Signature of the callback that SetProperties invokes with the prepared dialog just before
    ''' showing it.
    ''' </summary>
    Public Delegate Sub SetPropertyWindowDataDelegate(dlg As WinFileStorageItemProperties)


    Public Sub SetItemRights(fsi As FileStorageItem)
        Me.OnSetItemRights(fsi)
    End Sub


    ''' <summary>
    ''' Metadata Fenster anzeigen
    ''' </summary>
    ''' <param name="fsi"></param>
    ''' <remarks></remarks>
    Public Sub SetExtendedMetadata(fsi As FileStorageItem)
        ' This method saves nothing itself; the dialog only receives this store and the item, and
        ' its result is ignored.
        Using dlg As New WinFileStorageItemExtendedMetadata
            dlg.Filestorage = Me
            dlg.FileStorageItem = fsi
            If dlg.ShowDialog() = DialogResult.OK Then
            End If
        End Using
    End Sub


    Public Sub SetOptions(fsis() As FileStorageItem, attachmenttypes As SortedList(Of String, String))
        Using dlg As New WinFileStorageItemOptions
            dlg.AddObjectTypes(attachmenttypes)
            dlg.FileStorageItems.AddRange(fsis)
            ' Properties are saved with the default MetadataSave.All only when the user confirms
            ' with OK.
            If dlg.ShowDialog() = DialogResult.OK Then
                Me.SaveItemsProperties(fsis)
            End If
        End Using
    End Sub


    ''' <summary>
    ''' In the base class, this hook and the folder-reload, file-reload, property-save and timer
    ''' hooks do nothing unless overridden, whereas most other On* hooks throw
    ''' NotImplementedException.
    ''' </summary>
    Protected Overridable Sub OnLoadExtendedMetaData(fsim As FileStorageItemExtendedMetadata)
    End Sub

    Protected Overridable Sub OnSaveExtendedMetaData(fsim As FileStorageItemExtendedMetadata)
    End Sub


    Protected Overridable Function OnGetItemSize(fsi As FileStorageItem) As Long
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnGetItemLocation(fsi As FileStorageItem) As String
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnGetItemFriendlyPath(fsi As FileStorageItem) As String
        Throw New NotImplementedException()
    End Function


    Protected Overridable Sub OnUpdateFolders()
    End Sub

    Protected Overridable Sub OnUpdateCurrentFiles()
    End Sub

    Protected Overridable Sub OnUpdateAllFiles()
    End Sub

    Protected Overridable Sub OnMigrateFiles(targetfs As FileStorage, targetfolder As FileStorageFolder)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Function OnRenameFile(sourcePath As String, targetPath As String) As Boolean
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnAddFiles(fs As String(), Optional fldr As FileStorageFolder = Nothing) As Boolean
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnAddSingleFile(fs As String, newname As String, ByVal fs_metadata As FileStorageFile, mode As AddSingleFileModes, fldr As FileStorageFolder) As FileStorageFile
        Throw New NotImplementedException()
    End Function

    Protected Overridable Sub OnOpenItems(fs As FileStorageItem(), forceEdit As Boolean)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnOpenItems(uniqueids As String(), forceEdit As Boolean)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnSaveItem(uniqueid As String, binaryData As Byte())
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Function OnCheckoutItem(fileguid As String) As FileStorageCacheFile
        Throw New NotImplementedException()
    End Function

    Protected Overridable Sub OnCheckinItem(fileguid As String)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnSetItemRights(fsi As FileStorageItem)
        Throw New NotImplementedException()
    End Sub


    ''' <summary>
    ''' Each value selects one of the issend_* columns read by GetSendStatus(fsf, mode).
    ''' </summary>
    Enum SendStatusModes
        EMail = 1
        Postal = 2
        Basware = 3
    End Enum

    ''' <summary>
    ''' This hook and OnGetSendStatus are declared without Protected, so they default to Public and
    ''' can be called directly from outside.
    ''' </summary>
    Overridable Sub OnSetSendStatus(fsf As FileStorageFile, mode As SendStatusModes, value As Boolean)
        Throw New NotImplementedException()
    End Sub

    Overridable Function OnGetSendStatus(fsf As FileStorageFile) As System.Data.DataRow
        Throw New NotImplementedException()
    End Function

    Protected Overridable Sub OnCancelCheckoutItem(fileguid As String)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnSetApproveState(fileurl As String, state As FileStorageItem.ApprovalStates)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Function OnCheckFileCheckoutState(fileguid As String) As String
        Throw New NotImplementedException()
    End Function

    Protected Overridable Sub OnSetFileCheckoutState(fileguid As String, checkoutState As Boolean)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnOpenItemsCopy(fs As FileStorageItem())
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Function OnOpenItemCopy(fsi As FileStorageItem, Optional ByVal revisionid As Integer = 0) As TempFile
        Throw New NotImplementedException()
    End Function


    Protected Overridable Sub OnArchiveFile(fsi As FileStorageItem, archivetype As Archiver.ArchiveTypes)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnOpenItemsCopy(uniqueids As String())
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnDeleteItems(fs As FileStorageItem())
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Sub OnSealFile(fsf As FileStorageFile)
        Throw New NotImplementedException()
    End Sub

    Protected Overridable Function OnReadItem(uniqueid As String) As Byte()
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnCreateFolder(foldername As String, Optional fldr As FileStorageFolder = Nothing, Optional onlyCreateIfNotExists As Boolean = False, Optional FlagSystem As Boolean = False) As String
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnCreateFile(filename As String, Optional fldr As FileStorageFolder = Nothing) As FileStorageItem
        Throw New NotImplementedException()
    End Function

    Protected Overridable Sub OnSaveItemsProperties(fsis() As FileStorageItem, metadata As MetadataSave)
    End Sub

    Protected Overridable Function OnRenameItem(fsi As FileStorageItem, newname As String) As Boolean
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Public, unlike most hooks, and reached through CopyItems with its isCopy flag passed on
    ''' unchanged.
    ''' </summary>
    Public Overridable Sub OnCopyItems(sources As List(Of FileStorageItem), target As FileStorageFolder, isCopy As Boolean)
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Prints each file through the shell 'print' verb of its registered handler. The path is the
    ''' operations URL, a slash and the item location, with every slash turned into a backslash. For
    ''' example, \\srv\share plus a/b.pdf gives \\srv\share\a\b.pdf.
    ''' </summary>
    Protected Overridable Function OnPrintFile(fsis As FileStorageFile()) As Boolean
        If Me.CanShellFileOperations Then
            Dim opurl As String = Me.GetAbsoluteFileOperationsUrl
            For Each fsi In fsis

                Dim furl As String = (opurl + "/" + fsi.Location.Url).Replace("/", "\")
                Dim isPrint As Boolean = False
                Try
                    ' A file missing at the computed path is skipped without any message.
                    If IO.File.Exists(furl) Then
                        'Check for Method Print
                        Dim psi As ProcessStartInfo = New ProcessStartInfo(furl)
                        ' Verbs lists the shell verbs registered for the file's extension. Each
                        ' entry is lowercased before the comparison, so 'Print' also matches.
                        For Each a As String In psi.Verbs
                            If a.ToLower = "print" Then
                                isPrint = True
                                Exit For
                            End If
                        Next
                        If isPrint Then
                            psi.Verb = "print"
                            psi.CreateNoWindow = True
                            psi.WindowStyle = ProcessWindowStyle.Minimized
                            ' Starts the handler minimised and does not wait for it to finish.
                            Process.Start(psi)
                        Else
                            MessageBox.ShowWarning("Die Datei '" + furl + "' kann nicht gedruckt werden, da kein Standarddruckverfahren für sie definiert ist.", "Warnung", Nothing)
                        End If
                    End If
                Catch ex As Exception
                    ' An error on one file is shown as a soft exception, and the loop moves on to
                    ' the next file.
                    CERPException.ShowSoftException("Dateiablage", "Die Datei konnte nicht gedruckt werden." + vbNewLine + ex.Message, ex)
                End Try
                'end print
            Next
            ' Returns True once the loop ends, even when individual files were skipped or failed.
            Return True
        Else
            ' Stores without shell access cannot print this way and must override the hook.
            Throw New InvalidOperationException("Die Druckfunktion für Filestorages ohne direkte ShellFileOperation-Möglichkeiten sind nicht implementiert")
        End If
    End Function

    ''' <summary>
    ''' Follows the same flow as OnPrintFile but uses the 'printto' verb and a printer name derived
    ''' from each file's PrinterMapping.
    ''' </summary>
    Protected Overridable Function OnPrintFileCustom(fsis As FileStorageFile()) As Boolean
        If Me.CanShellFileOperations Then
            Dim opurl As String = Me.GetAbsoluteFileOperationsUrl
            For Each fsi In fsis

                Dim furl As String = (opurl + "/" + fsi.Location.Url).Replace("/", "\")
                Dim isPrint As Boolean = False
                Try
                    If IO.File.Exists(furl) Then
                        'Check for Method Print
                        Dim psi As ProcessStartInfo = New ProcessStartInfo(furl)
                        Dim prtn As String
                        For Each a As String In psi.Verbs
                            If a.ToLower = "printto" Then
                                isPrint = True
                                Exit For
                            End If
                        Next
                        ' Conv.ToString is given an empty string as its fallback here.
                        prtn = Conv.ToString(fsi.PrinterMapping, "")
                        ' The mapping name is looked up in the printermappings registry section
                        ' and passed both as the key and as the third argument.
                        prtn = CERPRegistry.GetValue("printermappings", prtn, prtn, Nothing).ToString
                        If isPrint Then
                            psi.Verb = "printto"
                            psi.CreateNoWindow = True
                            psi.WindowStyle = ProcessWindowStyle.Hidden
                            ' Each doubled quote in the literal yields one quote character, so HP
                            ' Laser becomes "HP Laser" and stays a single argument despite the
                            ' space.
                            psi.Arguments = """" & prtn & """"
                            Process.Start(psi)
                        Else
                            MessageBox.ShowWarning("Die Datei '" + furl + "' kann nicht gedruckt werden, da kein Druckverfahren für sie für den Drucker '" & prtn & "' definiert ist.", "Warnung", Nothing)
                        End If
                    End If
                Catch ex As Exception
                    CERPException.ShowSoftException("Dateiablage", "Die Datei konnte nicht gedruckt werden." + vbNewLine + ex.Message, ex)
                End Try
                'end print
            Next
            Return True
        Else
            Throw New InvalidOperationException("Die Druckfunktion für Filestorages ohne direkte ShellFileOperation-Möglichkeiten sind nicht implementiert")
        End If
    End Function

    ''' <summary>
    ''' Collects whichever of the server, base and library URLs are set, in that order, and lets
    ''' FileStorageLocation.MakeUrl join them.
    ''' </summary>
    Public Function GetAbsoluteUrl() As String
        Dim absurls As New List(Of String)
        If Not ServerLocation Is Nothing Then absurls.Add(Me.ServerLocation.Url)
        If Not BaseLocation Is Nothing Then absurls.Add(Me.BaseLocation.Url)
        If Not LibraryLocation Is Nothing Then absurls.Add(Me.LibraryLocation.Url)
        Return FileStorageLocation.MakeUrl(absurls, True)
    End Function

    ''' <summary>
    ''' Applies the same chain to FileOperationsUrl, then converts slashes to backslashes so the
    ''' print hooks can pass the result to System.IO and Process.Start.
    ''' </summary>
    Public Function GetAbsoluteFileOperationsUrl() As String
        Dim absurls As New List(Of String)
        If Not ServerLocation Is Nothing Then absurls.Add(Me.ServerLocation.FileOperationsUrl)
        If Not BaseLocation Is Nothing Then absurls.Add(Me.BaseLocation.FileOperationsUrl)
        If Not LibraryLocation Is Nothing Then absurls.Add(Me.LibraryLocation.FileOperationsUrl)
        Return FileStorageLocation.MakeUrl(absurls, True).Replace("/", "\")
    End Function

    Public Overridable Function GetAbsoluteFileOperationsUrl4Attachments() As String
        Throw New NotImplementedException()
    End Function

    Public Overridable Sub ChangeRoot(fldr As FileStorageFolder)
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Stops at the base location: it joins the server and base URLs without the library part.
    ''' </summary>
    Public Function GetAbsoluteBaseUrl() As String
        Dim absurls As New List(Of String)
        If Not ServerLocation Is Nothing Then absurls.Add(Me.ServerLocation.Url)
        If Not BaseLocation Is Nothing Then absurls.Add(Me.BaseLocation.Url)
        Return FileStorageLocation.MakeUrl(absurls, True)
    End Function

    ''' <summary>
    ''' Only the server URL goes through MakeUrl here.
    ''' </summary>
    Public Function GetServerUrl() As String
        Dim absurls As New List(Of String)
        If Not ServerLocation Is Nothing Then absurls.Add(Me.ServerLocation.Url)
        Return FileStorageLocation.MakeUrl(absurls, True)
    End Function

    Protected Overridable Function OnGetItems(fsquery As FileStorageQuery, Optional useLoadedData As Boolean = False, Optional sorter As String = "") As List(Of FileStorageItem)
        Throw New NotImplementedException()
    End Function

    Protected Overridable Function OnGetItemByUniqueId(uniqueid As String, Optional useLoadedData As Boolean = False) As FileStorageItem
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Raised by InitializeFolderStructure with this store's object type and id, so handlers can
    ''' create the default folders.
    ''' </summary>
    Public Event OnInitializeFolderStructure(objecttype As String, objectid As Integer)
    ''' <summary>
    ''' Legt alle default Folder an
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitializeFolderStructure()
        RaiseEvent OnInitializeFolderStructure(Me.ObjectType, Me.ObjectID)
    End Sub

    ''' <summary>
    ''' Finds the configuration row for this store's type and mapping key, for example
    ''' filestoragetype='sharepoint' and mappingkey='abc' for a SharePoint store, with quotes in the
    ''' key doubled. Without a match it returns a location with empty URLs rather than Nothing.
    ''' </summary>
    Public Overridable Function GetConfiguredBaseLocation(vl As CERPSqlDataObject) As FileStorageLocation
        Dim dr_rootfname As DataRow = vl.GetFirstTableRow("filestoragetype='" + Me.FileStorageType.ToString.ToLower + "' and mappingkey='" + Replace(Me.ObjectMappingKey, "'", "''") + "'")
        If dr_rootfname IsNot Nothing Then
            Return New FileStorageLocation(Conv.ToString(dr_rootfname("baselocationurl"), ""), "")
        Else
            Return New FileStorageLocation("", "")
        End If
    End Function

    ''' <summary>
    ''' Uses the same filter as GetConfiguredBaseLocation but reads librarylocationurl instead.
    ''' </summary>
    Public Overridable Function GetConfiguredLibraryLocation(vl As CERPSqlDataObject) As FileStorageLocation
        Dim dr_rootfname As DataRow = vl.GetFirstTableRow("filestoragetype='" + Me.FileStorageType.ToString.ToLower + "' and mappingkey='" + Replace(Me.ObjectMappingKey, "'", "''") + "'")
        If dr_rootfname IsNot Nothing Then
            Return New FileStorageLocation(Conv.ToString(dr_rootfname("librarylocationurl"), ""), "")
        Else
            Return New FileStorageLocation("", "")
        End If
    End Function

    ''' <summary>
    ''' Forwards each tick to OnTimerTick, which subclasses override for the ribbon refresh; the
    ''' base version does nothing.
    ''' </summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        OnTimerTick()
    End Sub

    Protected Overridable Sub OnTimerTick()
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Guards against repeated disposal, so a second Dispose call skips DisposeData.
    ''' </summary>
    Private disposedValue As Boolean ' So ermitteln Sie überflüssige Aufrufe

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                DisposeData()
            End If
        End If
        ' Set outside the disposing check, so a Dispose(False) call also marks the object as
        ' disposed.
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in Dispose(disposing As Boolean) weiter oben ein.
        Dispose(True)
    End Sub

    Private Sub DisposeData()

        ' The timer is stopped before disposal so that no further Tick reaches a store whose data
        ' sets are being released.
        If m_timer IsNot Nothing Then
            m_timer.Stop()
            Memory.DisposeObject(m_timer)
        End If
        Memory.DisposeObject(Me.CurrentFiles)
        Memory.DisposeObject(Me.AllFiles)
        Memory.DisposeObject(Me.Folders)
        ' Clearing the properties after disposal means later callers see Nothing rather than
        ' disposed DataSets.
        Me.AllFiles = Nothing
        Me.CurrentFiles = Nothing
        Me.Folders = Nothing

    End Sub

#End Region


    ''' <summary>
    ''' Works for TEMP-Attachments (DB, Filesystem)
    ''' </summary>
    ''' <param name="tempfiles">Copy files to be opened to chosen location. On return of this Variable
    ''' contains the TempFile object which points to the actual file tof the opened attachment copy.
    ''' </param>
    ''' <returns>True if files were actually opened</returns>
    Public Overridable Function OpenItemsCopyUI(ByRef tempfiles As List(Of TempFile), Optional ByVal multipleSelect As Boolean = False, Optional owner As Form = Nothing) As Boolean
        ' Overridable and public, unlike the On* hooks; this base version only throws
        ' NotImplementedException.
        Throw New NotImplementedException
    End Function
End Class

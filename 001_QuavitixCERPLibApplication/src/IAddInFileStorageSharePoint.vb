''' <summary>
''' Contract for SharePoint-backed file storage, in which every call takes the FileStorage it works
''' on. Root folders are looked up per object type and id, with a title supplied for a new folder.
''' Folders, files and query results come back as DataTable rows. Metadata from a FileStorageFile is
''' written to a file addressed by URL, optionally flagged as a CERP document.
''' </summary>
Public Interface IAddInFileStorageSharePoint
    Function GetSharePointInfo(ByVal fs As FileStorage) As String

    Function GetRootFolder(ByVal fs As FileStorage, ByVal objecttype As String, ByVal objectid As Integer, ByVal newfoldertitle As String) As FileStorageFolder
    Function CheckRootFolderExists(ByVal fs As FileStorage, ByVal objecttype As String, ByVal objectid As Integer) As Boolean
    Function GetFolder(ByVal fs As FileStorage, ByVal folderurl As String, ByVal a As Integer) As FileStorageFolder
    Function GetFolders(ByVal fs As FileStorage) As DataTable
    Function GetFilesOfFolder(ByVal fs As FileStorage, ByVal fldr As FileStorageFolder) As DataTable
    Function GetAllFiles(ByVal fs As FileStorage) As DataTable
    Function GetItems(ByVal fs As FileStorage, ByVal fquery As FileStorageQuery) As DataTable

    Sub SetFileMetaData(ByVal fs As FileStorage, ByVal fileurl As String, ByVal fs_metadata As FileStorageFile, Optional ByVal isCERPDocument As Boolean = False)
End Interface

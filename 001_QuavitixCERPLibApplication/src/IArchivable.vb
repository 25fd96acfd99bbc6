' Contract for objects that fill metadata into an ArchiveFile and supply their document, written
' under a target file name, and their attachments as TempFiles.
Imports Quavitix.CERP.LibSystem

Public Interface IArchivable
    Sub ArchiveGetMetadata(ByVal archive As ArchiveFile)
    Function ArchiveGetDocument(ByVal archive As ArchiveFile, ByVal targetfilename As String) As TempFile
    Function ArchiveGetAttachments() As List(Of TempFile)
End Interface

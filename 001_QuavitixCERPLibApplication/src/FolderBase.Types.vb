Partial Public Class FolderBase

    ''' <summary>
    ''' The state of a folder's background read, reported through AsyncFolderReadCallback.
    ''' </summary>
    Public Enum FolderStatus
        StartReading = 1
        EndReading = 2
        DatabaseError = 3
    End Enum

End Class

''' <summary>
''' Where a folder is shown: in the application's navigation, in a container of its own, or not at all.
''' </summary>
Public Enum FolderUsageModes
    NotShown = 0
    ApplicationNavigation = 1
    CustomContainer = 2
End Enum

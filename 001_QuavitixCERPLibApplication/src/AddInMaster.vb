''' <summary>
''' Base class of the application's add-ins: each add-in provides folder classes and commands
''' through IAddInInterface.
''' </summary>
Public MustInherit Class AddInMaster

    Public MustOverride ReadOnly Property Host() As IAddInHostInterface

    ''' <summary>
    ''' Folder classes of the add-in, each "FolderClass" or "Editor:FolderClass".
    ''' </summary>
    Public MustOverride Function GetFolderClasses() As List(Of String)

End Class

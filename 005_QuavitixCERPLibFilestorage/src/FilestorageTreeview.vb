''' <summary>
''' Tree of the provider's folders. Selecting a node makes it the provider's current folder and
''' reloads the other tools (those of the hosting container, or the provider's registered ones).
''' </summary>
Public Class FilestorageTreeview
    Inherits TreeView
    Implements IFilestorageControl

    Protected m_filestoragedataprovider As FilestorageDataProvider
    Protected m_isloading As Boolean = False

    Property FilestorageDataProvider As FilestorageDataProvider
        Get
            Return m_filestoragedataprovider
        End Get
        Set(ByVal value As FilestorageDataProvider)
            m_filestoragedataprovider = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the nodes unless IsNoTreeChange, then selects the current folder.
    ''' </summary>
    Public Sub ReloadData(Optional ByVal IsNoTreeChange As Boolean = False) Implements IFilestorageControl.ReloadData
        If m_filestoragedataprovider Is Nothing Then Return
        m_isloading = True
        Try
            If Not IsNoTreeChange OrElse Nodes.Count = 0 Then
                Nodes.Clear()
                AddNodes(Nodes, "")
                ExpandAll()
            End If
            Dim n() As TreeNode = Nodes.Find(m_filestoragedataprovider.FolderGuidCurrent, True)
            If n.Length > 0 Then SelectedNode = n(0)
        Finally
            m_isloading = False
        End Try
    End Sub

    Protected Sub AddNodes(ByVal target As TreeNodeCollection, ByVal parentGuid As String)
        For Each f As FilestorageDataProvider.FilestorageElement In m_filestoragedataprovider.Folders.FindAll(Function(x) x.ParentGUID = parentGuid)
            AddNodes(target.Add(f.GUID, If(f.Name = "<root>", "<Hauptverzeichnis>", f.Name)).Nodes, f.GUID)
        Next
    End Sub

    Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
        MyBase.OnAfterSelect(e)
        If m_isloading OrElse m_filestoragedataprovider Is Nothing OrElse e.Node Is Nothing Then Return
        FilestorageBrowser.ShowFolder(Me, m_filestoragedataprovider, e.Node.Name)
    End Sub
End Class

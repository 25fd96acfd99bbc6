Imports Janus.Windows.UI.CommandBars

''' <summary>
''' List of the current folder's subfolders and files. A double-click opens a folder or a file;
''' the context menu creates folders, adds files and sends the checked (or selected) files.
''' </summary>
Public Class FilestorageBrowser
    Inherits ListView
    Implements IFilestorageControl

    ''' <summary>
    ''' Set directly or by FilestorageDataProvider.RegisterControl; while it is Nothing, ReloadData
    ''' leaves the list empty and the right-click menu and double-click do nothing.
    ''' </summary>
    Protected m_filestoragedataprovider As FilestorageDataProvider
    Protected WithEvents m_ctx As New UIContextMenu

    Property FilestorageDataProvider As FilestorageDataProvider
        Get
            Return m_filestoragedataprovider
        End Get
        Set(ByVal value As FilestorageDataProvider)
            m_filestoragedataprovider = value
        End Set
    End Property
    Property AllowInsertFolder As Boolean = True
    Property HasContextMenu As Boolean = True
    Property UseDocumentManagerToCreateFile As Boolean = False
    Property AssociatedFilestorageBreadcrumb As FilestorageBreadcrumb
    Property AssociatedFilestorageTreeview As FilestorageTreeview
    ''' <summary>
    ''' The ListView's own CheckBoxes setting; when it is on, "Senden" sends the checked items
    ''' instead of the selected ones.
    ''' </summary>
    Property HasCheckBox As Boolean
        Get
            Return CheckBoxes
        End Get
        Set(ByVal value As Boolean)
            CheckBoxes = value
        End Set
    End Property

    Public Sub New()
        View = View.Details
        FullRowSelect = True
        Columns.Add("Name", 250)
        Columns.Add("Typ", 150)
    End Sub

    ''' <summary>
    ''' Makes guid the provider's current folder and reloads the tools of the container that
    ''' holds sender, or else the provider's registered controls.
    ''' </summary>
    Friend Shared Sub ShowFolder(ByVal sender As Control, ByVal fsdp As FilestorageDataProvider, ByVal guid As String)
        fsdp.FolderGuidCurrent = guid
        ' A host that implements IFilestorageControl reloads all its tools together; otherwise the
        ' provider reloads every control registered with it.
        Dim c As IFilestorageControl = TryCast(sender.Parent, IFilestorageControl)
        If c IsNot Nothing Then
            c.ReloadData(True)
        Else
            fsdp.ReloadData(True)
        End If
    End Sub

    Public Sub ReloadData(Optional ByVal IsNoTreeChange As Boolean = False) Implements IFilestorageControl.ReloadData
        Items.Clear()
        If m_filestoragedataprovider Is Nothing Then Return
        Dim p As FilestorageDataProvider = m_filestoragedataprovider
        ' Only the direct subfolders of the current folder are listed; the element in Tag is what
        ' lets a double-click tell a folder row from a file row.
        For Each f As FilestorageDataProvider.FilestorageElement In p.Folders.FindAll(Function(x) x.ParentGUID = p.FolderGuidCurrent)
            Items.Add(New ListViewItem(New String() {f.Name, "Ordner"}) With {.Tag = f})
        Next
        ' Each stored file lies in its own pointer folder below the folder's directory.
        Dim dir As String = p.GetFolderDirectory(p.FolderGuidCurrent)
        If IO.Directory.Exists(dir) Then
            ' AllDirectories reaches into the pointer folders, so a file stored as dir\3\offer.pdf
            ' appears as "offer.pdf", and its full path becomes the Tag that opening and sending
            ' use.
            For Each fn As String In IO.Directory.GetFiles(dir, "*", IO.SearchOption.AllDirectories)
                Items.Add(New ListViewItem(New String() {IO.Path.GetFileName(fn), CERPFileTypeIcons.GetDefaultTypeDescription(IO.Path.GetExtension(fn))}) With {.Tag = fn})
            Next
        End If
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        If SelectedItems.Count = 0 OrElse m_filestoragedataprovider Is Nothing Then Return
        Dim f As FilestorageDataProvider.FilestorageElement = TryCast(SelectedItems(0).Tag, FilestorageDataProvider.FilestorageElement)
        If f IsNot Nothing Then
            ShowFolder(Me, m_filestoragedataprovider, f.GUID)
        Else
            ' A file row's Tag is its full path, so the file opens in the program the shell
            ' associates with it.
            Process.Start(SelectedItems(0).Tag.ToString)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button <> MouseButtons.Right OrElse Not HasContextMenu OrElse m_filestoragedataprovider Is Nothing Then Return
        ' The menu is rebuilt on each right-click, so a change to AllowInsertFolder takes effect
        ' at once and the host can add its own commands before it shows.
        m_ctx.Commands.Clear()
        If AllowInsertFolder Then m_ctx.Commands.Add(New UICommand("folder_add", "Neuer Ordner"))
        m_ctx.Commands.Add(New UICommand("file_add", "Datei hinzufügen"))
        m_ctx.Commands.Add(New UICommand("file_send", "Senden"))
        Dim c As FilestorageObjectContainer = TryCast(Parent, FilestorageObjectContainer)
        If c IsNot Nothing Then c.RaiseOnBeforeContextMenuShow(m_ctx)
        m_ctx.Show(Me, e.Location)
    End Sub

    Private Sub m_ctx_CommandClick(ByVal sender As Object, ByVal e As CommandEventArgs) Handles m_ctx.CommandClick
        Dim p As FilestorageDataProvider = m_filestoragedataprovider
        Dim c As FilestorageObjectContainer = TryCast(Parent, FilestorageObjectContainer)
        Select Case e.Command.Key
            Case "folder_add"
                Using dlg As New WinFilestorageCreateFolder
                    ' The provider's default property with False gives the displayed path, e.g.
                    ' "<Hauptverzeichnis>\Sales" when no root symbolic name is set.
                    dlg.lblCurrentPath.Text = p(False)
                    If dlg.ShowDialog(Me) = DialogResult.OK AndAlso dlg.txtNewFolderName.Text.Trim <> "" Then
                        p.CreateFolder(p.FolderGuidCurrent, dlg.txtNewFolderName.Text.Trim)
                    End If
                End Using
            Case "file_add"
                Using dlg As New OpenFileDialog
                    If dlg.ShowDialog(Me) = DialogResult.OK Then
                        ' With an empty subPath and prefix, the pointer folder lands directly in
                        ' the current folder's directory, named 1, 2, 3 … or by a GUID, and the
                        ' file keeps its original name inside it.
                        FilestorageUtil.CreateNextFilepointer(p.GetFolderDirectory(p.FolderGuidCurrent), dlg.FileName, IO.Path.GetFileName(dlg.FileName), IO.Path.GetFileName(dlg.FileName), "", p.FilestorageStructureType, "", True)
                    End If
                End Using
            Case "file_send"
                Dim l As New List(Of FileStorageFile)
                For Each it As ListViewItem In If(CheckBoxes, CType(CheckedItems, IList), SelectedItems)
                    ' Only rows whose Tag is a path string are file rows; folder rows are skipped,
                    ' so a selection holding only folders sends an empty list.
                    If TypeOf it.Tag Is String Then l.Add(New FileStorageFile(it.Tag, FileStorageFile.FileStorageFileTypes.filestorage, IO.Path.GetExtension(it.Text).TrimStart("."c), it.Text))
                Next
                If c IsNot Nothing Then c.RaiseSendEMail(l)
            Case Else
                ' Keys that are not built in come from commands the host added through
                ' RaiseOnBeforeContextMenuShow.
                If c IsNot Nothing Then c.RaiseUnhandledCommand()
        End Select
        ' Every command ends in a reload, so a new folder or file shows up at once in this list
        ' and the other tools.
        If c IsNot Nothing Then c.ReloadData(False) Else p.ReloadData(False)
    End Sub
End Class

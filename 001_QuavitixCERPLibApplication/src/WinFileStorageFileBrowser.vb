''' <summary>
''' Dialog zum Durchsuchen einer Dateiablage: zeigt Ordner und Dateien als Baum
''' (FileStorageFileTreeView). Im Modus FileSelector liefert er die gewählten Dateien, ein
''' Doppelklick auf eine Datei öffnet sie im Modus Browser.
''' </summary>
Public Class WinFileStorageFileBrowser
    Inherits LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    Public Enum FileBrowserModes
        FileSelector = 1
        FolderSelector = 2
        Browser = 3
    End Enum

    ''' <summary>
    ''' In Browser mode the tree's "openfile" command opens the item in the storage, and the dialog
    ''' stays open.
    ''' </summary>
    Public Property Mode As FileBrowserModes = FileBrowserModes.Browser
    Public Property MultipleSelection As Boolean = False
    Public Property FileStorage As FileStorage

    Protected WithEvents m_tree As FileStorageFileTreeView

    ''' <summary>
    ''' Only readable after OnLoadInternal has created m_tree. Before that, m_tree is Nothing and
    ''' reading this throws.
    ''' </summary>
    Public ReadOnly Property SelectedFilesGuid As List(Of String)
        Get
            Return m_tree.SelectedFilesGuid
        End Get
    End Property

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        Me.Text = "Dateiablage"
        ' The tree is only given a selector mode. Browser maps to FileSelector, so browsing shows
        ' files the same way file selection does.
        m_tree = New FileStorageFileTreeView With {.FileStorage = Me.FileStorage, .MultipleSelection = Me.MultipleSelection,
            .Mode = If(Me.Mode = FileBrowserModes.FolderSelector, FileBrowserModes.FolderSelector, FileBrowserModes.FileSelector)}
        m_tree.Location = New Point(8, 8)
        ' Leaves an 8-pixel margin on each side and above the OK button. The anchors on all sides
        ' make the tree follow later resizing.
        m_tree.Size = New Size(Me.PanelContentContainer.ClientSize.Width - 16, Me.cmdOk.Top - 16)
        m_tree.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        Me.PanelContentContainer.Controls.Add(m_tree)
    End Sub

    Private Sub m_tree_ExecuteCommand(sender As FileStorageFileTreeView, cmd As String) Handles m_tree.ExecuteCommand
        ' Commands from the tree other than "openfile" are ignored here.
        If cmd <> "openfile" Then Return
        If Me.Mode = FileBrowserModes.Browser Then
            Me.FileStorage.OpenItems(New String() {sender.CurrentItemGuid})
        Else
            ' In both selector modes, opening an item confirms the dialog; the caller then reads
            ' SelectedFilesGuid.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class

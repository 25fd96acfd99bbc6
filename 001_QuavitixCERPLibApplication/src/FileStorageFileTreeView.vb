' Shows the folders and files of a FileStorage as a tree in a Janus GridEX, bound once in OnLoad
' to the first table of AllFiles. Each row's parentpath column links it to the row whose path
' holds the same value. A row with a null parentpath is drawn as the root folder under
' RootFolderName. FileStorage, Mode and MultipleSelection must be set before the control loads,
' because OnLoad reads them only then. Callers read the chosen items through CurrentItemGuid and
' SelectedFilesGuid, and double-clicking a record that is not a folder raises ExecuteCommand with
' "openfile".
Imports Quavitix.CERP.LibSystem

Public Class FileStorageFileTreeView

    ''' <summary>
    ''' View the grid is bound to; outside FileSelector mode it holds only rows whose type is
    ''' 'folder'.
    ''' </summary>
    Private m_dv As DataView

    Public Property FileStorage As FileStorage
    Public Property RootFolderName As String = "Basisordner"
    Public Property Mode As WinFileStorageFileBrowser.FileBrowserModes = WinFileStorageFileBrowser.FileBrowserModes.FileSelector
    Public Property MultipleSelection As Boolean = False
    Public Event ExecuteCommand(sender As FileStorageFileTreeView, cmd As String)

    Public ReadOnly Property CurrentItemGuid As String
        Get
            ' Gives an empty string, not Nothing, when no row is current.
            If gridFiles.GetRow Is Nothing Then Return ""
            Return Conv.ToString(gridFiles.GetRow.Cells("uniqueid").Value, "")
        End Get
    End Property

    Public ReadOnly Property SelectedFilesGuid As List(Of String)
        Get
            Dim ret As New List(Of String)
            For Each row As Janus.Windows.GridEX.GridEXRow In gridFiles.GetSelectedRecords
                ' Folder rows are skipped, so outside FileSelector mode, where only folders are
                ' loaded, this list is always empty.
                If Conv.ToString(row.Cells("type").Value, "") <> "folder" Then
                    ret.Add(Conv.ToString(row.Cells("uniqueid").Value, ""))
                End If
            Next
            Return ret
        End Get
    End Property


    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        With gridFiles
            .AddHiddenColumn("uniqueid")

            .AddHiddenColumn("path")
            .AddHiddenColumn("parentpath")
            .AddHiddenColumn("type")

            .AddColumn("name", "Name", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            .RootTable.SortKeys.Add("name")

            .Hierarchical = True
            .RootTable.HierarchicalMode = Janus.Windows.GridEX.HierarchicalMode.SelfReferencing

            ' A row whose parentpath matches no row's path is shown at top level instead of being
            ' left out of the tree.
            .RootTable.SelfReferencingSettings.TreatOrphanRowsAsRoot = True
            .RootTable.SelfReferencingSettings.ChildDataMember = "parentpath"
            .RootTable.SelfReferencingSettings.ParentDataMember = "path"

            .RootTable.RowHeight = 23
            ' MultipleSelection is read only here, so changing it after load leaves the selection
            ' mode as it was.
            .SelectionMode = If(MultipleSelection, Janus.Windows.GridEX.SelectionMode.MultipleSelection, Janus.Windows.GridEX.SelectionMode.One)

            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoItemsToDisplay) = "Keine Elemente vorhanden"
            If Mode = WinFileStorageFileBrowser.FileBrowserModes.FileSelector Then
                m_dv = New DataView(Me.FileStorage.AllFiles.Tables(0), "", "", DataViewRowState.CurrentRows)
            Else
                m_dv = New DataView(Me.FileStorage.AllFiles.Tables(0), "type='folder'", "", DataViewRowState.CurrentRows)
            End If
            .SetDataBinding(m_dv, "")

            .BindingContext = New BindingContext()
            ' Expands the first row so the tree opens one level deep; with an empty table GetRow
            ' is Nothing and nothing is expanded.
            .MoveFirst()
            If .GetRow IsNot Nothing Then
                .GetRow.Expanded = True
            End If

        End With

    End Sub


    Private Sub gridFiles_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridFiles.FormattingRow
        If e.Row.RowType <> Janus.Windows.GridEX.RowType.Record Then Return

        Dim isRoot As Boolean = False
        ' A null parentpath marks the root row: its shown text becomes RootFolderName and, as a
        ' folder, it gets the multi-folder icon below.
        If IsDBNull(e.Row.Cells("parentpath").Value) Then
            e.Row.Cells("name").Text = RootFolderName
            isRoot = True
        End If

        ' Lower-cased and trimmed, so a value such as "Folder " still matches; rows of any other
        ' type get no image.
        Select Case Conv.ToString(e.Row.Cells("type").Value, "").ToLower.Trim

            Case "folder"
                e.Row.Cells("name").Image = If(isRoot, My.Resources.png_16_folders, My.Resources.png_16_folder_closed)

            Case "file"
                e.Row.Cells("name").Image = My.Resources.png_16_file_generic_small

        End Select

    End Sub

    Private Sub gridFiles_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridFiles.RowDoubleClick
        If gridFiles.GetRow Is Nothing Then Return
        If gridFiles.GetRow.RowType <> Janus.Windows.GridEX.RowType.Record Then Exit Sub
        ' Double-clicking a folder raises no command.
        If Conv.ToString(gridFiles.GetRow.Cells("type").Value, "").Trim.ToLower = "folder" Then Return


        RaiseEvent ExecuteCommand(Me, "openfile")

    End Sub

End Class

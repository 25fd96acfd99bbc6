Imports Quavitix.CERP.LibControls
Imports Janus.Windows.GridEX

''' <summary>
''' The page of FolderNavigation: the folders of the navigation tree in a grid, with the commands
''' that insert, copy, edit, delete and move them (carried out by FolderNavigation.ExecuteCommand).
''' </summary>
Public Class FolderNavigationControl
    Inherits UserControl

    Public WithEvents gridFolders As New CERPGridEX
    ''' <summary>
    ''' Ten icons in a fixed order. A row's folder_icon value is the index into this list, so
    ''' reordering or inserting images changes the icon of every stored folder.
    ''' </summary>
    Public ImagesNavFolders As New ImageList
    Public Property FolderNavigation As FolderNavigation
    ''' <summary>
    ''' Re-raised from the grid's FormattingRow, so the owner can format rows without reaching into
    ''' gridFolders.
    ''' </summary>
    Public Event FormattingRow As EventHandler(Of RowLoadEventArgs)

    Public Sub New()
        ' the folder icons, by their number in folder_icon
        For Each img As Image In {My.Resources.png_16_folder_closed, My.Resources.png_16_folder_Closed_blue, My.Resources.png_16_folder_closed_system1, My.Resources.png_16_folder_book, My.Resources.png_16_folder_box, My.Resources.png_16_folder_details, My.Resources.png_16_folder_item, My.Resources.png_16_folder_product_list, My.Resources.png_16_folders, My.Resources.png_16_folders_man_blue}
            ImagesNavFolders.Images.Add(img)
        Next

        With gridFolders
            .Dock = DockStyle.Fill
            ' The two key columns stay in the grid, hidden, because the self-referencing tree
            ' below links rows through them.
            .AddHiddenColumn("id")
            .AddHiddenColumn("folder_parentid")
            ' the folders as a tree: each row under the row whose id is its folder_parentid
            .Hierarchical = True
            .RootTable.SelfReferencingSettings.ChildDataMember = "folder_parentid"
            .RootTable.SelfReferencingSettings.ParentDataMember = "id"
            ' AddColumn returns the new column, so the title column is also the one that carries
            ' the tree's expand buttons.
            .RootTable.SelfReferencingSettings.ExpandColumn = .AddColumn("folder_title", "Ordner", 250)
            .AddColumn("folder_key", "Schlüssel", 150)
            .AddColumn("folder_class", "Klasse", 200)
            .AddColumn("folder_filter", "Filter", 200)
            .AddColumn("folder_schema", "Rechte", 200)
            .AddColumn("folder_description", "Beschreibung", 300)
            .AddColumn("sorter", "Sortierung", 70)
            ' Rows are ordered by sorter within each level of the tree.
            .RootTable.SortKeys.Add("sorter")
        End With

        Dim bar As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        For Each cmd As String() In {({"folder_insert", "Neuer Ordner"}), ({"folder_copy", "Kopieren"}), ({"folder_edit", "Bearbeiten"}), ({"folder_delete", "Löschen"}), ({"move_up", "Nach oben"}), ({"move_down", "Nach unten"})}
            Dim key As String = cmd(0)
            ' The lambda reads the FolderNavigation property when the button is clicked. The
            ' property may therefore be set after construction, but it must be set before any
            ' click. key is a per-iteration local, so each button keeps its own command.
            bar.Items.Add(cmd(1), Nothing, Sub() FolderNavigation.ExecuteCommand(key))
        Next

        ' The filled grid is added before the top bar because WinForms docks later-added controls
        ' first. The bar takes its strip, and the grid fills the rest instead of lying beneath the
        ' bar.
        Controls.Add(gridFolders)
        Controls.Add(bar)
    End Sub

    Private Sub gridFolders_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridFolders.FormattingRow
        RaiseEvent FormattingRow(sender, e)
    End Sub

    Private Sub gridFolders_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles gridFolders.RowDoubleClick
        ' A double-click does the same as the Bearbeiten button.
        FolderNavigation.ExecuteCommand("folder_edit")
    End Sub
End Class

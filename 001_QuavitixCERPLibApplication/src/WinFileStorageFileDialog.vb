' Implements a modal open/save dialog over a FileStorage, with a folder tree on the left, the
' selected folder's contents on the right, a filename box and an extension filter combo. On load,
' OnLoadInternal sets up both grids, fills the filter combo from entries added through AddFilter,
' refreshes the storage and binds the tree. UpdateFolders then calls UpdateFiles to list the
' current folder. The shared flag m_disableupdate keeps selection events raised during rebinding
' from triggering a nested UpdateFiles. On OK, OnFormClosing resolves the typed name to a
' FileStorageItem in SelectedFile, or cancels the close.
Imports System.ComponentModel
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Public Class WinFileStorageFileDialog
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    Public Enum DialogModes
        FileOpen = 1
        FileSave = 2
    End Enum
    ''' <summary>
    ''' Leaves FileStorage unset, so it must be assigned before the form loads, or OnLoadInternal
    ''' throws.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' The mode only changes the window text and the closing checks; FileOpen is used when none is
    ''' given.
    ''' </summary>
    Public Sub New(fs As FileStorage, Optional mode As DialogModes = DialogModes.FileOpen)
        MyBase.New()

        Me.InitializeComponent()

        m_mode = mode

        Me.FileStorage = fs
    End Sub
#Region "Properties"
    Public Property FileStorage As FileStorage
    ''' <summary>
    ''' Shown as the name of the tree row whose parentpath is DBNull.
    ''' </summary>
    Public Property RootName As String = "Stammordner"
    Public Property Filename As String = ""
    Public Property DialogTitle As String = "Dateiauswahl"
    ''' <summary>
    ''' Read once while the gridFiles columns are built, so it only controls the Datei-ID column's
    ''' visibility if set before load. The context-menu entry checks it on every right-click.
    ''' </summary>
    Public Property ShowFileGUID As Boolean = False
    ''' <summary>
    ''' Given without a leading dot, because FileSave mode inserts the dot itself.
    ''' </summary>
    Public Property DefaultExtension As String = ""
    Public ReadOnly Property SelectedFile As FileStorageItem
        Get
            Return m_selectedfile
        End Get
    End Property

#End Region
#Region "Variables"
    ''' <summary>
    ''' True while a grid is being rebound; the SelectionChanged and filter handlers return early
    ''' while it is set.
    ''' </summary>
    Private m_disableupdate As Boolean = False
    Private m_png_16_folder_closed As Image
    Private m_png_16_folder_closed_system As Image
    Private m_png_16_folders As Image
    Private m_png_16_file_generic_small As Image
    Private m_dv_folder As DataView
    Private m_dv_files As DataView
    Private m_selectedfile As FileStorageItem

    Private m_mode As DialogModes = DialogModes.FileOpen
    ''' <summary>
    ''' Key is a three-digit insertion index followed by the comma-separated extensions, and the
    ''' value is the display text. The prefix makes the SortedList return filters in the order they
    ''' were added.
    ''' </summary>
    Private m_filter As New SortedList(Of String, String)
#End Region
#Region "Events"
    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)

        Call CERPAppearance.Set(Me.CommandManager, False)
    End Sub
    ''' <summary>
    ''' Every AddFilter call must come before this runs, because the combo is filled here only once.
    ''' </summary>
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        If Me.FileStorage Is Nothing Then Throw New InvalidOperationException("Keine Filestorage für Dateiauswahldialog angegeben")
        If TypeOf (Me.FileStorage) Is FileStorage_Legacy Then Throw New InvalidOperationException("Die Legacy-Filestorage unterstützt diesen Dateiauswahldialog nicht")

        Me.DialogCaption.Text = Me.DialogTitle

        Select Case m_mode
            Case DialogModes.FileOpen
                Me.Text = "Datei öffnen"
            Case DialogModes.FileSave
                Me.Text = "Datei speichern unter"
        End Select

        m_png_16_folder_closed = My.Resources.png_16_folder_closed
        m_png_16_folder_closed_system = My.Resources.png_16_folder_closed_system1
        m_png_16_folders = My.Resources.png_16_folders
        m_png_16_file_generic_small = My.Resources.png_16_file_generic_small

        Dim col As GridEXColumn

        With Me.gridFolderView
            .RootTable.Columns.Clear()
            .GridLines = GridLines.Horizontal
            .FilterMode = FilterMode.None

            .AddHiddenColumn("spid")
            .AddHiddenColumn("guid")
            .AddHiddenColumn("id")

            col = .AddColumn("name", "Ordner", 100, GetType(String), True, True, False, InheritableBoolean.True, ColumnType.ImageAndText, CERPGridEXBase.colformattypes.None, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            col.Image = My.Resources.png_16_folder_closed
            col.CompareTarget = ColumnCompareTarget.Text

            .AddHiddenColumn("path")
            .AddHiddenColumn("parentpath")
            .AddHiddenColumn("type")
            .AddHiddenColumn("flag_system")
            .AddHiddenColumn("flag_readonly")

            .RootTable.SortKeys.Add("name")
            .Hierarchical = True

            .RootTable.HierarchicalMode = HierarchicalMode.SelfReferencing

            .RootTable.SelfReferencingSettings.TreatOrphanRowsAsRoot = True
            .RootTable.SelfReferencingSettings.ChildDataMember = "parentpath"
            .RootTable.SelfReferencingSettings.ParentDataMember = "path"

            .RootTable.RowHeight = 23

            .SelectionMode = SelectionMode.None

            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.ListNoItems) = "Keine Ordner vorhanden"
        End With

        With Me.gridFiles
            .AddHiddenColumn("path")
            .AddHiddenColumn("parentpath")
            .AddHiddenColumn("type")
            .AddHiddenColumn("filebasetype")

            col = .AddColumn("name", "Name", 100, GetType(String), True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.None, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            col.AllowSort = False

            .AddColumn("uniqueid", "Datei-ID", 100, GetType(String), ShowFileGUID, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.None, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)

            .RootTable.SortKeys.Add("filebasetype", SortOrder.Descending)
            .RootTable.SortKeys.Add("name", SortOrder.Ascending)

            .RootTable.RowHeight = 23

            .SelectionMode = SelectionMode.None
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.ListNoItems) = "Keine Elemente vorhanden"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.FilterBarMessage) = "Hier tippen, um nach Dateien in dieser Liste zu suchen"
        End With


        ' Each combo item stores the prefixed key as its value; UpdateFiles strips the prefix
        ' again.
        For Each k As String In Me.m_filter.Keys
            Me.cmbFilter.Items.Add(m_filter(k), k)
        Next

        If Me.cmbFilter.Items.Count = 0 Then
            ' The fallback uses the same key format, so after the prefix is cut off only "*" is
            ' left, which matches everything.
            Me.cmbFilter.Items.Add("Alle Dateien (*.*)", "000*")
        End If

        Me.cmbFilter.SelectedIndex = 0

        ' The combo is filled and selected before UpdateFolders runs, so the UpdateFiles call it
        ' makes can read SelectedValue.
        Call UpdateFileName()

        ' Both storage tables are reloaded before binding, so the grids show current data and not
        ' a cached state.
        Me.FileStorage.UpdateFolders()
        Me.FileStorage.UpdateAllFiles()
        Call UpdateFolders()
    End Sub
    ''' <summary>
    ''' Example: on an empty list, AddFilter("Bilder", "png,jpg") stores the key "000png,jpg". A
    ''' second call with the same text is ignored and does not use up an index.
    ''' </summary>
    Public Sub AddFilter(text As String, extension As String)
        Dim i As Integer = m_filter.Count
        Dim key = i.ToString("000")
        If Not m_filter.ContainsValue(text) Then
            m_filter.Add(key + extension, text)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the folder tree from Folders.Tables(0), opens the first row, then lists that
    ''' folder's files. If the storage has no folder data yet, it returns without changing anything.
    ''' </summary>
    Protected Sub UpdateFolders()

        If Me.FileStorage Is Nothing Then Throw New InvalidOperationException("Keine FileStorage angebunden")
        If Me.FileStorage.Folders Is Nothing Then Exit Sub

        ' Binding and MoveFirst raise SelectionChanged. The flag keeps those events from running
        ' UpdateFiles, which is called once, explicitly, at the end.
        m_disableupdate = True

        ControlHelper.SuspendDrawing(gridFolderView.Handle)

        ' The previous view is disposed before it is replaced, so each rebind does not leave an
        ' orphaned DataView behind.
        Memory.DisposeObject(m_dv_folder)

        m_dv_folder = New DataView(Me.FileStorage.Folders.Tables(0), "", "name", DataViewRowState.CurrentRows)
        Me.gridFolderView.SetDataBinding(m_dv_folder, "")

        ' A fresh BindingContext stops the new view from sharing its position with the old
        ' binding.
        gridFolderView.BindingContext = New BindingContext

        gridFolderView.MoveFirst()

        If gridFolderView.GetDataRows.Count > 0 Then
            ' Expands the first record so the level under the root is visible right after loading.
            gridFolderView.GetDataRows(0).Expanded = True
        End If

        gridFolderView.EnsureVisible()

        m_disableupdate = False

        ControlHelper.ResumeDrawing(gridFolderView.Handle, False)

        gridFolderView.Refresh()

        Call UpdateFiles()

    End Sub
    ''' <summary>
    ''' Lists the children of the folder selected in the tree, filtered by the selected extensions.
    ''' Subfolders always pass the filter, so the user can still navigate. With no tree row
    ''' selected, the list is cleared.
    ''' </summary>
    Protected Sub UpdateFiles()
        If gridFolderView.GetRow Is Nothing Then
            m_dv_files = Nothing
            Me.gridFiles.SetDataBinding(Nothing, Nothing)
            Exit Sub
        End If

        m_disableupdate = True

        ' Reads the tree row's id, passing 0 as the fallback value.
        Dim pid As Integer = Conv.ToInteger(gridFolderView.GetRow.Cells("id").Value, 0)
        Dim sf As New StringJoiner(Nothing)

        Dim filterext As String = Conv.ToString(cmbFilter.SelectedValue, "")
        ' Drops the three-digit ordering prefix. For example, "000png,jpg" becomes "png,jpg" and
        ' "000*" becomes "*".
        filterext = filterext.Substring(3)
        Dim filters = filterext.Split(","c)
        For Each fi In filters
            If fi = "*" Then
                sf.Add("(1=1)")
            Else
                ' There is no wildcard in the pattern, so this matches the exact filetype, such as
                ' ".png".
                sf.Add("(filetype like '." + fi + "')")
            End If
        Next

        ' For folder id 5 and the filter "png,jpg", this gives (parentid=5) and ((filetype like
        ' '.png') or (filetype like '.jpg') or (filebasetype='folder')).
        Dim select_clause = "(parentid=" + pid.ToString + ") and (" + sf.GetString(" or ") + " or (filebasetype='folder'))"

        ' Sorting by filebasetype descending puts "folder" rows before "file" rows, and name then
        ' orders within each group.
        m_dv_files = New DataView(Me.FileStorage.AllFiles.Tables(0), select_clause, "filebasetype desc, name", DataViewRowState.CurrentRows)
        Me.gridFiles.SetDataBinding(m_dv_files, "")

        Me.gridFiles.Row = -3

        m_disableupdate = False
    End Sub
    Protected Sub UpdateFileName()
        Me.txtFilename.Text = Me.Filename
    End Sub

    Private Sub gridFolderView_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridFolderView.FormattingRow
        If e.Row.RowType = RowType.Record Then
            Dim isroot As Boolean = False
            ' DBNull parentpath marks the root of the storage, which is shown under RootName
            ' instead of its stored name.
            If IsDBNull(e.Row.Cells("parentpath").Value) Then
                e.Row.Cells("name").Text = Me.RootName
            End If
        End If
    End Sub
    Private Sub gridFiles_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridFiles.FormattingRow
        If e.Row.RowType = RowType.Record Then

            Dim isroot As Boolean = False
            ' Rows without a parent get the fixed label "Basisordner". isroot picks the
            ' multi-folder icon in the switch below.
            If IsDBNull(e.Row.Cells("parentpath").Value) Then
                e.Row.Cells("name").Text = "Basisordner"
                isroot = True
            End If

            ' The type value is trimmed and lowercased first, so case and padding do not affect
            ' the icon choice.
            Select Case Conv.ToString(e.Row.Cells("type").Value, "").ToLower.Trim
                Case "folder"
                    e.Row.Cells("name").Image = If(isroot, m_png_16_folders, m_png_16_folder_closed)
                    ' Folders have no file ID to show, so the cell text is blanked even when the
                    ' column is visible.
                    e.Row.Cells("uniqueid").Text = ""
                Case "file"
                    e.Row.Cells("name").Image = m_png_16_file_generic_small
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Double-clicking a tree row only toggles expansion; the selection change itself is what
    ''' updates the file list.
    ''' </summary>
    Private Sub gridFolderView_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles gridFolderView.RowDoubleClick
        With gridFolderView.GetRow
            .Expanded = Not .Expanded
        End With

    End Sub
    Private Sub gridFolderView_SelectionChanged(sender As Object, e As EventArgs) Handles gridFolderView.SelectionChanged
        If m_disableupdate Then Exit Sub
        Call UpdateFiles()
    End Sub


    Private Sub cmbFilter_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFilter.SelectedValueChanged
        If m_isloading Then Exit Sub
        If m_disableupdate Then Exit Sub
        Call UpdateFiles()
    End Sub

    ''' <summary>
    ''' Selecting a file copies its name into Filename and the textbox. Selecting a folder leaves
    ''' the typed name as it is.
    ''' </summary>
    Private Sub gridFiles_SelectionChanged(sender As Object, e As EventArgs) Handles gridFiles.SelectionChanged
        If m_disableupdate Then Exit Sub
        If m_isloading Then Exit Sub

        If gridFiles.GetRow Is Nothing Then
        Else
            Dim t As String = Conv.ToString(Me.gridFiles.GetRow.Cells("filebasetype").Value, "")
            Select Case t
                Case "folder"
                Case Else
                    Me.Filename = Conv.ToString(Me.gridFiles.GetRow.Cells("name").Value, "")
                    Call UpdateFileName()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Runs on every close; the lookups below only happen when the result is OK. Setting e.Cancel
    ''' keeps the dialog open so the user can correct the choice.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        Me.Filename = txtFilename.Text
        ' An empty name becomes "Unbekannt", so the lookups below never search for an empty
        ' filename.
        If Me.Filename = "" Then Me.Filename = "Unbekannt"

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Select Case m_mode
                Case DialogModes.FileOpen
                    Dim ptid As Integer = Conv.ToInteger(Me.gridFolderView.GetRow.Cells("id").Value, 0)
                    Dim ptguid As String = Conv.ToString(Me.gridFolderView.GetRow.Cells("guid").Value, "")

                    Dim rows() As DataRow
                    ' Single quotes are doubled because the name is placed inside a quoted literal
                    ' of a DataTable.Select expression.
                    rows = Me.FileStorage.AllFiles.Tables(0).Select("filebasetype='file' and filename='" + Me.Filename.Replace("'", "''") + "' and parentid=" + ptid.ToString)
                    If rows.Length = 0 Then
                        MessageBox.ShowWarning("Die Datei '" + Me.Filename + "' kann nicht gefunden werden." + vbNewLine + "Bitte wählen Sie eine gültige Datei aus.", "Warnung", Nothing)
                        e.Cancel = True
                        Exit Sub
                    Else
                        m_selectedfile = Me.FileStorage.GetItemByUniqueId(rows(0)("guid").ToString, False)
                    End If
                ' In save mode the result is either an existing file the user agreed to overwrite,
                ' or a new file created in the selected folder.
                Case DialogModes.FileSave
                    If DefaultExtension.Length > 0 Then
                        ' The extension is added only when the name has no dot. For example,
                        ' "Bericht" with "pdf" becomes "Bericht.pdf", while "Bericht.v2" is kept
                        ' as it is.
                        If Me.Filename.Contains(".") = False Then
                            Me.Filename = Me.Filename + "." + DefaultExtension
                        End If
                    End If

                    Dim ptid As Integer = Conv.ToInteger(Me.gridFolderView.GetRow.Cells("id").Value, 0)
                    Dim ptguid As String = Conv.ToString(Me.gridFolderView.GetRow.Cells("guid").Value, "")

                    Dim rows() As DataRow
                    rows = Me.FileStorage.AllFiles.Tables(0).Select("filebasetype='file' and filename='" + Me.Filename.Replace("'", "''") + "' and parentid=" + ptid.ToString)

                    If rows.Length > 0 Then
                        Dim r = MessageBox.ShowWarningYesNo("Die Datei '" + Me.Filename + "' existiert bereits." + vbNewLine + "Möchten Sie diese Datei wirklich überschreiben?", "Warnung", Nothing)
                        If r <> Windows.Forms.DialogResult.Yes Then
                            e.Cancel = True
                            Exit Sub
                        Else
                            m_selectedfile = Me.FileStorage.GetItemByUniqueId(rows(0)("guid").ToString, False)

                        End If

                    Else
                        ' The target folder is looked up by the GUID of the selected tree row, not
                        ' by its numeric id.
                        m_selectedfile = Me.FileStorage.CreateFile(Me.Filename, Me.FileStorage.GetFolder(ptguid))
                    End If
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Enables OK only while the filename box has text.
    ''' </summary>
    Private Sub M_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        If Me.txtFilename.Text = "" Then
            cmdOk.Enabled = False
        Else
            cmdOk.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a folder in the list selects the tree row whose guid matches the folder's
    ''' uniqueid. The tree's selection change then reloads the list, so this works like opening the
    ''' folder.
    ''' </summary>
    Private Sub gridFiles_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles gridFiles.RowDoubleClick
        Dim t As String = Conv.ToString(Me.gridFiles.GetRow.Cells("filebasetype").Value, "")
        Select Case t
            Case "folder"
                Dim newfolderuid As String = Conv.ToString(Me.gridFiles.GetRow.Cells("uniqueid").Value, "")
                Me.gridFolderView.Find(Me.gridFolderView.RootTable.Columns("guid"), ConditionOperator.Equal, newfolderuid, -1, 1)
            Case Else
                ' Lets pending messages, such as the selection change that copies the name into
                ' txtFilename, be processed before OK is triggered.
                Application.DoEvents()
                Me.cmdOk.PerformClick()
        End Select

    End Sub
#End Region
    '** Kontextmenu: Dateiliste

    Private Sub gridFiles_MouseUp(sender As Object, e As MouseEventArgs) Handles gridFiles.MouseUp
        ' The menu opens only when the click is over a record. The GUID entry is shown only when
        ' ShowFileGUID is set.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If gridFiles.IsRecord Then
                If Me.ShowFileGUID Then
                    Me.ctxFiles.Commands("copy_fileguid").Visible = Janus.Windows.UI.InheritableBoolean.True
                Else
                    Me.ctxFiles.Commands("copy_fileguid").Visible = Janus.Windows.UI.InheritableBoolean.False
                End If

                ctxFiles.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Die Commands werden als IDs in der CommandsCollection eingesetzt... wichtig!
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ' The key is lowercased, so ExecuteCommand has to compare against lowercase command names.
        Call ExecuteCommand(e.Command.Key.ToLower)
    End Sub
    ''' <summary>
    ''' copy_fileguid puts the uniqueid of the current file row on the clipboard, but only when the
    ''' current row is a record.
    ''' </summary>
    Protected Sub ExecuteCommand(cmd As String)
        Select Case cmd
            Case "copy_fileguid"
                If gridFiles.IsRecord Then
                    Dim fileguid As String = Conv.ToString(gridFiles.GetRow.Cells("uniqueid").Value, "")
                    Clipboard.SetText(fileguid)
                End If
        End Select

    End Sub
End Class

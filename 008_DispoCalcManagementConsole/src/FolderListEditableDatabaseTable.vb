' Shows one database table, named by the folder parameter "table", in an editable grid whose
' columns are shaped by the XML in the "tableconf" parameter. OnCreateControls loads only the
' table's schema and builds one grid column per data column. For each configured column it writes
' a kind into the Tag ("yesno", "color-int", "lookup", "texteditor", "htmleditor" or
' "filelist:<key>") and may append ";noedit" or ";edittext" flags. That Tag is the state the later
' handlers share: OnColumnButtonClick opens the matching editor dialog, List_FormattingRow sets
' text and colors per row, and Handler_DrawGridArea paints color swatches. ReadData then loads the
' rows, and ReadDataFinished binds the main grid and both preview grids to the same "list" table.
Imports System.Data
Imports System.Xml
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibApplication
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports Quavitix.CERP.LibSystem


Public Class FolderListEditableDatabaseTable
    Inherits FolderListEditable

    ''' <summary>
    ''' Set by the constructor; when True, OnCreateControls adds an extra string column "filelist"
    ''' to the schema table so the grid gets a column for it.
    ''' </summary>
    Protected m_hasFileList As Boolean = False

    ''' <summary>
    ''' Optional; every use checks it for Nothing, so without a manager "lookup" columns keep their
    ''' stored values and their buttons do nothing.
    ''' </summary>
    Public Property LookupManager As IFolderEditableDatabaseTableLookupManager


    Public Sub New(ByVal Parameters As SortedList,
                   ByVal FolderFilter As String,
                   ByVal hasFileList As Boolean
                   )
        MyBase.New(Parameters, FolderFilter)

        m_hasFileList = hasFileList
    End Sub

    ' FolderBase creates folders reflectively with (Parameters, FolderFilter) only, which finds no optional parameters:
    ' the navigation row's parameter "filelist" asks for the file list column.
    Public Sub New(ByVal Parameters As SortedList, ByVal FolderFilter As String)
        Me.New(Parameters, FolderFilter, Conv.ToBool(Parameters("filelist"), False))
    End Sub


    ''' <summary>
    ''' Rebuilds the grid's column set from the table schema and the tableconf XML; the XML must be
    ''' well-formed or LoadXml throws.
    ''' </summary>
    Protected Overrides Sub OnCreateControls()
        MyBase.OnCreateControls()
        
        Dim tablename As String
        Dim tablesettings As String

        Dim doc As XmlDocument
        Dim colinfo As DataColumn
        Dim gridcol As GridEXColumn

        ' The table name here, and the row filter in ReadData, go into the SQL text unchanged.
        tablename = If(m_Parameters.Item("table") Is Nothing, "", m_Parameters.Item("table").ToString)
        tablesettings = GetParameterValueAsString("tableconf", "")
        ' An empty setting becomes an empty root element, so every node lookup below finds nothing
        ' and each column keeps its defaults.
        If tablesettings = "" Then tablesettings = "<tableconf></tableconf>"

        doc = New XmlDocument
        doc.LoadXml(tablesettings)

        Memory.DisposeObject(m_ds_master)
        ' The condition 1=2 returns no rows, only the column layout, and the result table is named
        ' "list", the name the loop below and the bindings in ReadDataFinished use.
        m_ds_master = GetDatabase.GetData("select * from " & tablename & " where 1=2", {"list"})

        ' Called after the schema load and before any grid column is built.
        If LookupManager IsNot Nothing Then
            LookupManager.ReloadValueLists(Me, GetDatabase)
        End If


        If m_hasFileList = True Then
            ' The added column has no counterpart in the database and is only a grid column; it
            ' gets file-list behavior only if tableconf has a column entry named "filelist" with
            ' format ###filelist.
            m_ds_master.Dataset.Tables(0).Columns.Add("filelist", GetType(String))
        End If

        With m_List
            .RootTable.Columns.Clear()

            .SelectedFormatStyle.ForeColor = Color.Empty
            .SelectedInactiveFormatStyle.ForeColor = Color.Empty
            .AllowRemoveColumns = InheritableBoolean.False

            'Schleife für die Spalten
            For Each colinfo In m_ds_master.Dataset.Tables("list").Columns
                Dim cname, ns As String

                ns = colinfo.Caption
                cname = colinfo.Caption.ToLower
                ns = ns.Substring(0, 1).ToUpper & ns.Substring(1)
                If ns = "Id" Then ns = "ID"

                ' Every column starts as a non-editable, unformatted text column of width 100; the
                ' settings that follow override these defaults, and tableconf settings come last,
                ' so they win.
                gridcol = .AddColumnEx(colinfo.Caption, ns,
                             100, "", True, True, False,
                             InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.unformatted,
                             EditType.NoEdit, FilterEditType.Default, InheritableBoolean.True, InheritableBoolean.True, InheritableBoolean.True, True)

                '---------------------------------------------------
                'Änderungen an Spalten vornehmen
                If ns = "ID" Then
                    ' Any casing of "id" lands here: the key column is grey, fixed at width 100
                    ' and not editable, while every other column starts as a text box.
                    gridcol.EditType = EditType.NoEdit
                    gridcol.CellStyle = New GridEXFormatStyle
                    gridcol.CellStyle.ForeColor = SystemColors.GrayText
                    gridcol.Width = 100
                    gridcol.AllowSize = False
                Else
                    gridcol.EditType = EditType.TextBox
                End If


                'allownew / allowdelete
                If Not doc.SelectSingleNode("tableconf/allownew") Is Nothing Then
                    ' allownew and allowdelete are document-wide settings read inside the column
                    ' loop, so they are re-read for each column and take effect only if the table
                    ' has at least one column; text that is not a boolean counts as False.
                    m_allownew = Conv.ToBool(doc.SelectSingleNode("tableconf/allownew").InnerText, False)
                    If m_allownew = False Then .AllowAddNew = InheritableBoolean.False
                End If
                If Not doc.SelectSingleNode("tableconf/allowdelete") Is Nothing Then
                    m_allowdelete = Conv.ToBool(doc.SelectSingleNode("tableconf/allowdelete").InnerText, False)
                    If m_allowdelete = False Then .AllowDelete = InheritableBoolean.False
                End If


                'Zusatzeneinstellungen für diese Spalte ermitteln
                If Not doc.SelectNodes("tableconf/columns") Is Nothing Then
                    Dim cconfnode As XmlNode
                    ' Entries are matched to the data column by their "name" child, compared
                    ' case-insensitively; each entry must have that child, and the Exit For at the
                    ' end applies only the first matching entry.
                    For Each cconfnode In doc.SelectNodes("tableconf/columns/column")
                        If cconfnode.SelectSingleNode("name").InnerText.ToLower = colinfo.Caption.ToLower Then
                            Dim colformat, colformats As String

                            'Formatänderungen ----------------------------------
                            If Not cconfnode.SelectSingleNode("format") Is Nothing Then
                                colformat = cconfnode.SelectSingleNode("format").InnerText
                                colformats = ""
                                If Not cconfnode.SelectSingleNode("formats") Is Nothing Then
                                    colformats = cconfnode.SelectSingleNode("formats").InnerText
                                End If
                                ' Values starting with ### choose a special column kind recorded
                                ' in Tag; ###date uses the short date pattern "d", and any other
                                ' value is used as the column's format string as given.
                                Select Case colformat.ToLower
                                    Case "###yesno"
                                        gridcol.HasValueList = True
                                        ' A stored 0 shows as "Nein" and a 1 as "Ja"; an empty
                                        ' value is rendered as "Nein" by List_FormattingRow.
                                        gridcol.ValueList.Add(0, "Nein")
                                        gridcol.ValueList.Add(1, "Ja")
                                        gridcol.EditType = EditType.DropDownList
                                        gridcol.FilterEditType = FilterEditType.Dropdown
                                        gridcol.Tag = "yesno"
                                    Case "###color-int"
                                        gridcol.Tag = "color-int"
                                        ' Edited only through the ellipsis button, which opens a
                                        ' color dialog in OnColumnButtonClick; the cell body is
                                        ' owner-drawn by Handler_DrawGridArea.
                                        gridcol.ButtonDisplayMode = CellButtonDisplayMode.WhenEditing
                                        gridcol.ButtonStyle = ButtonStyle.Ellipsis
                                        gridcol.EditType = EditType.NoEdit
                                        gridcol.OwnerDrawnMode = ColumnOwnerDrawnMode.GridArea
                                    Case "###lookup"
                                        gridcol.Tag = "lookup"
                                        ' The shown text is supplied by LookupManager.LookupValue
                                        ' while rows are formatted, and the column compares by
                                        ' that text rather than by the stored value.
                                        gridcol.CompareTarget = ColumnCompareTarget.Text
                                        gridcol.ButtonDisplayMode = CellButtonDisplayMode.WhenEditing
                                        gridcol.ButtonStyle = ButtonStyle.Ellipsis
                                        gridcol.EditType = EditType.NoEdit
                                    Case "###lookup_static"
                                        gridcol.CompareTarget = ColumnCompareTarget.Text
                                        gridcol.EditType = EditType.DropDownList
                                        gridcol.HasValueList = True
                                        ' formats holds key=display pairs separated by semicolons;
                                        ' for example, "a=Alpha; b = Beta;" maps a to Alpha and b
                                        ' to Beta after trimming, and the blank piece after the
                                        ' last semicolon is skipped. Each non-blank piece needs an
                                        ' "=" or item(1) is out of range.
                                        Dim items As String() = colformats.Split(";"c)
                                        For Each str As String In items
                                            If str.Trim.Length > 0 Then
                                                Dim item As String() = str.Split("="c)
                                                gridcol.ValueList.Add(item(0).Trim, item(1).Trim)
                                            End If
                                        Next
                                    Case "###texteditor"
                                        ' Text and HTML columns are edited in a dialog opened by
                                        ' the button, not in the cell.
                                        gridcol.Tag = "texteditor"
                                        gridcol.ButtonDisplayMode = CellButtonDisplayMode.WhenEditing
                                        gridcol.ButtonStyle = ButtonStyle.Ellipsis
                                        gridcol.EditType = EditType.NoEdit
                                    Case "###htmleditor"
                                        gridcol.Tag = "htmleditor"
                                        gridcol.ButtonDisplayMode = CellButtonDisplayMode.WhenEditing
                                        gridcol.ColumnType = ColumnType.Text
                                        gridcol.ButtonStyle = ButtonStyle.Ellipsis
                                        gridcol.EditType = EditType.NoEdit
                                    Case "###filelist"
                                        ' The entry's filestorage/partitionkey node is required
                                        ' here; its text is kept after the colon, giving, for
                                        ' example, "filelist:docs".
                                        gridcol.Tag = "filelist:" & cconfnode.SelectSingleNode("filestorage/partitionkey").InnerText
                                        gridcol.ButtonDisplayMode = CellButtonDisplayMode.WhenEditing
                                        gridcol.ColumnType = ColumnType.Text
                                        gridcol.ButtonStyle = ButtonStyle.Ellipsis
                                        gridcol.EditType = EditType.NoEdit
                                    Case "###date"
                                        gridcol.FormatString = "d"
                                    Case Else
                                        gridcol.FormatString = colformat
                                End Select
                            End If


                            'Bearbeitung unterbinden ----------------------------------
                            If Not cconfnode.SelectSingleNode("readonly") Is Nothing Then
                                ' Besides locking the cell, appends ";noedit" to any kind already
                                ' in Tag, so "yesno" becomes "yesno;noedit", and a column with no
                                ' kind gets just ";noedit".
                                If Conv.ToBool(cconfnode.SelectSingleNode("readonly").InnerText, False) Then
                                    gridcol.EditType = EditType.NoEdit
                                    gridcol.Tag = Conv.ToString(gridcol.Tag, "") & ";noedit"
                                End If
                            End If


                            'Systemeinstellung ----------------------------------
                            If Not cconfnode.SelectSingleNode("system") Is Nothing Then
                                ' A system column is hidden and left out of the field chooser.
                                If Conv.ToBool(cconfnode.SelectSingleNode("system").InnerText, False) Then
                                    gridcol.Visible = False
                                    gridcol.ShowInFieldChooser = False
                                End If
                            End If


                            'Visible ----------------------------------
                            If Not cconfnode.SelectSingleNode("visible") Is Nothing Then
                                ' Applied after the system setting, so an explicit visible node
                                ' overrides it; text that is not a boolean hides the column.
                                gridcol.Visible = Conv.ToBool(cconfnode.SelectSingleNode("visible").InnerText, False)
                            End If

                            'Align ----------------------------------
                            If Not cconfnode.SelectSingleNode("align") Is Nothing Then
                                ' Only the exact lowercase words near, center and far are
                                ' recognized, and they set cell and header alignment together; any
                                ' other text leaves alignment unchanged.
                                Select Case Conv.ToString(cconfnode.SelectSingleNode("align").InnerText, "")
                                    Case "near"
                                        gridcol.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
                                        gridcol.HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Near
                                    Case "center"
                                        gridcol.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
                                        gridcol.HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                                    Case "far"
                                        gridcol.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                                        gridcol.HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Far
                                End Select
                            End If

                            'Width ----------------------------------
                            If Not cconfnode.SelectSingleNode("width") Is Nothing Then
                                ' Text that is not an integer gives width 0.
                                gridcol.Width = Conv.ToInteger(cconfnode.SelectSingleNode("width").InnerText, 0)
                                gridcol.AllowSize = False ' Wenn man eine Breite vorgibt, wird davon ausgegangen, dass die Breite nicht verändert werden soll, noch dazu ist es Speicherplatzschonender.
                            End If

                            'Sortieren ----------------------------------
                            If Not cconfnode.SelectSingleNode("sort") Is Nothing Then
                                ' Only the node's presence counts and its text is ignored; the
                                ' sort key uses the lowercased caption, and keys are added in
                                ' data-column order.
                                .RootTable.SortKeys.Add(cname)
                            End If

                            'Caption ----------------------------------
                            If Not cconfnode.SelectSingleNode("caption") Is Nothing Then
                                gridcol.Caption = cconfnode.SelectSingleNode("caption").InnerText
                            End If

                            'Werteliste zuweisen
                            If Not cconfnode.SelectSingleNode("valuelist") Is Nothing Then
                                ' valuelist holds a SQL query that fills the drop-down;
                                ' valuemember and displaymember must be present alongside it and
                                ' name the key column and the shown column of that result.
                                Dim valuelistsql As String = cconfnode.SelectSingleNode("valuelist").InnerText
                                Dim valuemember As String = cconfnode.SelectSingleNode("valuemember").InnerText
                                Dim displaymember As String = cconfnode.SelectSingleNode("displaymember").InnerText

                                gridcol.HasValueList = True
                                gridcol.EditType = EditType.DropDownList
                                gridcol.CompareTarget = ColumnCompareTarget.Text
                                With gridcol.ValueList
                                    ' The query result is disposed as soon as the list is filled
                                    ' and sorted.
                                    Using dsValues As CERPSqlDataObject = GetDatabase.GetData(valuelistsql)
                                        .PopulateValueList(dsValues.Dataset.DefaultViewManager.CreateDataView(dsValues.Dataset.Tables(0)), valuemember, displaymember)
                                        .Sort()
                                    End Using
                                End With
                                gridcol.AutoComplete = False
                                ' Set again after filling, so a column with a value list ends as a
                                ' drop-down list whatever format was chosen above.
                                gridcol.EditType = EditType.DropDownList
                            End If

                            'Allgemeine Flags setzen ----------------------------------
                            If gridcol.EditType = EditType.TextBox Then
                                ' Runs after all other settings, so ";edittext" marks only
                                ' configured columns that are still plain text boxes; columns
                                ' without a tableconf entry never reach this line.
                                gridcol.Tag = Conv.ToString(gridcol.Tag, "") & ";edittext"
                            End If

                            Exit For
                        End If
                    Next cconfnode
                End If
            Next

        End With


        ' m_allownew and m_allowdelete change only through the XML above; without those nodes the
        ' values from the base class decide whether the copy-as-new ribbon button is hidden.
        If m_allownew = False Then
            CType(m_menulist.Ribbon.GetAllCommands().Item("starteditcopynew"), Janus.Windows.Ribbon.ButtonCommand).Visible = False
        End If

        If m_allowdelete = False Then
            ' Deleting is turned off in two places: the ribbon button is disabled and the command
            ' manager's command is hidden.
            CType(m_menulist.Ribbon.GetAllCommands().Item("starteditdelete"), Janus.Windows.Ribbon.ButtonCommand).Enabled = False
            m_menulist.CommandManager.Commands.Item("starteditdelete").Visible = Janus.Windows.UI.InheritableBoolean.False
        End If
    End Sub


    Protected Overrides Sub OnDisposeControls()
        ' The base releases its controls first; then the manager is told to dispose the value
        ' lists for this folder.
        MyBase.OnDisposeControls()

        If Not LookupManager Is Nothing Then
            LookupManager.DisposeValueLists(Me)
        End If
    End Sub


    ''' <summary>
    ''' Loads the table's rows, with rowfilter used as the WHERE clause text; for example, table
    ''' "items" with rowfilter "active=1" gives "select * from items where active=1". The fresh data
    ''' object replaces the schema-only one from OnCreateControls.
    ''' </summary>
    Public Overrides Sub ReadData()
        Dim tablename As String
        Dim rowfilter As String

        MyBase.ReadData()

        tablename = If(m_Parameters.Item("table") Is Nothing, "", m_Parameters.Item("table").ToString)
        rowfilter = If(m_Parameters.Item("rowfilter") Is Nothing, "", "where " & m_Parameters.Item("rowfilter").ToString)

        Memory.DisposeObject(m_ds_master)
        m_ds_master = GetDatabase.GetData("select * from " & tablename & " " & rowfilter, {"list"})

        ' Auto-Inkrement-Parameter für ID-Spalte, falls vorhanden, setzen
        If Not m_ds_master.Dataset.Tables(0) Is Nothing AndAlso m_ds_master.Dataset.Tables(0).Columns.Contains("id") Then SetAutoColumn(m_ds_master.Dataset.Tables(0).Columns("id"))
    End Sub


    ''' <summary>
    ''' Seed and step of -1 number new rows -1, -2, -3 and so on, which keeps rows added in the grid
    ''' apart from any positive IDs loaded from the database.
    ''' </summary>
    Private Sub SetAutoColumn(ByVal col As DataColumn)
        col.AutoIncrementSeed = -1
        col.AutoIncrementStep = -1
        col.AutoIncrement = True
    End Sub


    Public Overrides Sub ReadDataFinished()
        MyBase.ReadDataFinished()

        ' All three grids bind to the same "list" table, and sharing the main grid's
        ' BindingContext makes the preview grids follow its current row.
        m_List.SetDataBinding(m_ds_master.Dataset, "list")

        m_PreviewPanel.GridLeft.SetDataBinding(m_ds_master.Dataset, "list")
        m_PreviewPanel.GridRight.SetDataBinding(m_ds_master.Dataset, "list")

        m_PreviewPanel.GridLeft.BindingContext = m_List.BindingContext
        m_PreviewPanel.GridRight.BindingContext = m_List.BindingContext


        ' With no rows the grid is not moved; SelectPrevious runs after this, keyed on the "id"
        ' column.
        If m_List.RecordCount > 0 Then
            m_List.MoveFirst()
        End If

        SelectPrevious(m_ds_master.Dataset, "list", "id")
    End Sub


    Protected Overrides Sub OnColumnButtonClick(ByVal e As Janus.Windows.GridEX.GridEXColumn)
        MyBase.OnColumnButtonClick(e)

        ' Dispatches on the Tag set in OnCreateControls. Most branches compare the whole Tag, so a
        ' Tag that carries a flag, such as "color-int;noedit" from a readonly entry, opens no
        ' dialog; only the file list branch matches by prefix.
        If Conv.ToString(e.Tag, "") = "color-int" Then
            ' A missing or non-numeric value starts the dialog from ARGB 0, which is transparent
            ' black.
            Dim tmp As Integer = Conv.ToInteger(m_List.GetRow.Cells(e).Value, 0)
            Dim c As Color = Color.FromArgb(tmp)

            Dim cb As New ColorDialog

            cb.Color = c
            cb.FullOpen = True
            cb.AnyColor = True


            If cb.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                c = cb.Color
                ' The new color is stored as its ARGB integer, and BeginEdit and EndEdit wrap the
                ' assignment so the row takes the change.
                m_List.GetRow().BeginEdit()
                m_List.GetRow.Cells(e).Value = c.ToArgb
                m_List.GetRow().EndEdit()
            End If
        ElseIf Conv.ToString(e.Tag, "") = "texteditor" Then
            Dim tmp As String = Conv.ToString(m_List.GetRow.Cells(e).Value, "")
            Dim cb As New WinEditText

            cb.txtText.Text = tmp

            ' Only OK writes the edited text back; the dialog is disposed either way.
            Select Case cb.ShowDialog(My.Application.WinMain)
                Case System.Windows.Forms.DialogResult.OK
                    tmp = cb.txtText.Text
                    m_List.GetRow().BeginEdit()
                    m_List.GetRow.Cells(e).Value = tmp
                    m_List.GetRow().EndEdit()
            End Select
            cb.Dispose()
        ElseIf Conv.ToString(e.Tag, "") = "htmleditor" Then
            Dim tmp As String = Conv.ToString(m_List.GetRow.Cells(e).Value, "")
            Dim cb As New WinEditHTML

            cb.HTMLText = tmp

            Select Case cb.ShowDialog(My.Application.WinMain)
                Case System.Windows.Forms.DialogResult.OK
                    ' The result is read from the editor's BodyHTML, not from the HTMLText
                    ' property that was filled in.
                    tmp = cb.HtmlEditor.BodyHTML
                    m_List.GetRow().BeginEdit()
                    m_List.GetRow.Cells(e).Value = tmp
                    m_List.GetRow().EndEdit()
            End Select
            cb.Dispose()
        ElseIf Conv.ToString(e.Tag, "").StartsWith("filelist:") Then
            ' Only for data rows; the object type comes from an "objecttype" column when the grid
            ' has one and stays empty otherwise, and the storage type is always SQLInternal.
            If m_List.IsRecord Then
                Dim tmp As String = ""
                Dim filestoragetype As FileStorage.FileStorageTypes = FileStorage.FileStorageTypes.SQLInternal
                If m_List.RootTable.Columns.Contains("objecttype") Then tmp = Conv.ToStringLT(m_List.GetRow.Cells("objecttype").Value, "")
                ' The partition key is the text after the first colon of the tag, up to any flags.
                ' For example, "filelist:docs" gives "docs".
                Dim partitionkey As String = Conv.ToString(e.Tag, "").Substring(Conv.ToString(e.Tag, "").IndexOf(":") + 1)
                If partitionkey.Contains(";") Then partitionkey = partitionkey.Substring(0, partitionkey.IndexOf(";"))
                Dim fs As FileStorage_SQLInternal = CType(FileStorage.CreateFileStorage(filestoragetype, tmp, 0, "", partitionkey, Nothing, Nothing), FileStorage_SQLInternal)
                ' The storage is initialized and its files updated before the browser dialog
                ' receives it.
                fs.Initialize(True, False)
                fs.UpdateAllFiles()
                Dim cb As New WinFileStorageFileBrowser
                cb.FileStorage = fs
                cb.ShowDialog()
                cb.Dispose()
            End If
        ElseIf Conv.ToString(e.Tag, "") = "lookup" Then
            If Not LookupManager Is Nothing Then
                LookupManager.SelectValue(Me, m_List.GetRow, e)
                ' Redraws the grid so the value just chosen is shown.
                m_List.Refresh()
            End If
        End If
    End Sub


    Protected Overrides Sub List_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs)
        MyBase.List_FormattingRow(sender, e)

        ' Handles only data rows. Each column's Tag is cut down to its kind before the Select:
        ' "filelist:docs;noedit" first loses ";noedit" and then ":docs", leaving "filelist".
        If e.Row.RowType = RowType.Record Then
            Dim column As GridEXColumn
            For Each column In e.Row.Table.Columns
                Dim tag As String = Conv.ToString(column.Tag, "")
                If tag.Contains(";") Then tag = tag.Substring(0, tag.IndexOf(";"))
                If tag.Contains(":") Then tag = tag.Substring(0, tag.IndexOf(":"))

                Select Case tag
                    'Spaltentyp "color-int"
                    Case "color-int"

                        Dim fs As Janus.Windows.GridEX.GridEXFormatStyle

                        ' Reuses the cell's own style when it has one, so other settings on that
                        ' style are kept.
                        fs = e.Row.Cells(column).FormatStyle
                        If fs Is Nothing Then
                            fs = New GridEXFormatStyle
                        End If

                        If Not IsDBNull(e.Row.Cells(column).Value) Then
                            Dim tmp As Integer = Conv.ToInteger(e.Row.Cells(column).Value, 0)
                            Dim c As Color = Color.FromArgb(tmp)
                            ' The cell background takes the stored color, and the tooltip shows
                            ' the raw integer.
                            fs.BackColor = c

                            e.Row.Cells(column).FormatStyle = fs
                            e.Row.Cells(column).ToolTipText = "Farbcode: " & Conv.ToString(e.Row.Cells(column).Value, "")
                            column.CellToolTip = CellToolTip.Column
                        Else
                            ' An empty value clears the background so a reused style does not keep
                            ' an earlier color.
                            fs.BackColor = Color.Empty
                            e.Row.Cells(column).FormatStyle = fs
                        End If

                        'Spaltentyp "yesno"
                    Case "yesno"
                        ' Only an empty value is handled here and reads "Nein" in grey; 0 and 1
                        ' are shown through the value list.
                        If IsDBNull(e.Row.Cells(column).Value) Then
                            e.Row.Cells(column).Text = "Nein"
                            If e.Row.Cells(column).FormatStyle Is Nothing Then e.Row.Cells(column).FormatStyle = New GridEXFormatStyle
                            e.Row.Cells(column).FormatStyle.ForeColor = SystemColors.GrayText
                        End If

                    Case "htmleditor"
                        ' The HTML is never shown in the grid, only this grey placeholder; the
                        ' content opens through the column button.
                        e.Row.Cells(column).Text = "<HTML-Text>"
                        If e.Row.Cells(column).FormatStyle Is Nothing Then e.Row.Cells(column).FormatStyle = New GridEXFormatStyle
                        e.Row.Cells(column).FormatStyle.ForeColor = SystemColors.GrayText

                    Case "filelist"
                        ' File lists get the same grey placeholder instead of any content.
                        e.Row.Cells(column).Text = "<Dateiliste>"
                        If e.Row.Cells(column).FormatStyle Is Nothing Then e.Row.Cells(column).FormatStyle = New GridEXFormatStyle
                        e.Row.Cells(column).FormatStyle.ForeColor = SystemColors.GrayText

                    Case "lookup"
                        If Not LookupManager Is Nothing Then
                            ' The manager supplies what this cell shows; without a manager the
                            ' stored value is shown.
                            LookupManager.LookupValue(Me, e.Row, column)
                        End If

                    Case Else


                End Select

            Next
        End If

    End Sub


    Protected Overrides Sub Handler_DrawGridArea(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.DrawGridAreaEventArgs)
        MyBase.Handler_DrawGridArea(sender, e)

        ' Paints the body of owner-drawn columns, which OnCreateControls sets only for color-int;
        ' setting Handled keeps the grid from drawing the cell itself.
        If e.GridArea = Janus.Windows.GridEX.OwnerDrawnArea.Body Then
            ' Flags such as ";noedit" after the kind are left out.
            Select Case Conv.ToString(e.Column.Tag, "").Split(";"c)(0)
                Case "color-int"
                    ' An empty value is drawn as grey text, 2 pixels right of and 5 pixels below
                    ' the cell's top-left corner.
                    If IsDBNull(e.Row.Cells(e.Column).Value) Then
                        e.Graphics.DrawString("keine Farbe", My.Application.FontDefault8, Brushes.DarkGray, New Point(e.Bounds.X + 2, e.Bounds.Y + 5))
                        e.Handled = True
                    Else
                        Dim tmp As Integer = Conv.ToInteger(e.Row.Cells(e.Column).Value, 0)
                        Dim c As Color = Color.FromArgb(tmp)
                        ' Alpha is forced to 255 so a stored value with low alpha still shows its
                        ' color; for example, 0 is drawn as opaque black.
                        c = Color.FromArgb(255, c.R, c.G, c.B)
                        Dim bounds As Rectangle = New Rectangle(e.Bounds.Location.X, e.Bounds.Location.Y, e.Bounds.Width, e.Bounds.Height)
                        ' Inflating by -4 shrinks every side by 4 pixels, and the next line takes
                        ' one more pixel from width and height: a 100 by 20 cell at (x, y) gives a
                        ' 91 by 11 swatch at (x+4, y+4).
                        bounds.Inflate(New Size(-4, -4))
                        Dim newbounds As Rectangle = New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)

                        ' The gradient runs from top to bottom, from the color to
                        ' RGBHSL.ModifyBrightness(c, 0.8), and the brush is disposed after
                        ' filling.
                        Using lgb As New System.Drawing.Drawing2D.LinearGradientBrush(New PointF(newbounds.X - 1, newbounds.Y - 1), New PointF(newbounds.X - 1, newbounds.Y + newbounds.Height), c, RGBHSL.ModifyBrightness(c, 0.8))
                            e.Graphics.FillRectangle(lgb, newbounds)
                        End Using


                        e.Handled = True
                    End If
            End Select
        End If
    End Sub
End Class

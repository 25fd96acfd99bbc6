Imports System.Reflection
Imports DispoCalc_Management_Console
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibApplication
Imports Xunit

''' <summary>
''' The column formats of the table editor (FolderListEditableDatabaseTable) on the folders of the navigation tree: each
''' format's editor is opened from its cell, the value chosen there is saved by the folder's save command and read back
''' through a new connection. The console runs as in ConsoleSaveTests (behind the licence check).
''' </summary>
Public Class TableEditorTests
    Implements IDisposable

    Private ReadOnly m_console As New ConsoleSaveTests

    Public Sub Dispose() Implements IDisposable.Dispose
        m_console.Dispose()
    End Sub

    ' The folder of the navigation row, shown in the main window, its grid on the row with that value.
    Private Shared Function ShowRow(folderid As Integer, id As Object, ByRef grid As GridEX, Optional key As String = "id") As FolderBase
        Dim folder As FolderBase = Nothing
        ' The rows are bound after the read has ended. Under Mono a folder now and then shows no rows (its window's
        ' layout throws); it is then chosen once more, as a user would.
        For attempt = 1 To 2
            folder = ConsoleSaveTests.ShowFolder(folderid)
            grid = DirectCast(ConsoleSaveTests.Member(folder, "m_List"), GridEX)
            Dim g = grid
            Pump(Function() g.Find(g.RootTable.Columns(key), ConditionOperator.Equal, id))
            If g.GetRow IsNot Nothing Then Exit For
        Next
        Assert.Equal(id.ToString, grid.GetRow.Cells(key).Value.ToString)
        Return folder
    End Function

    ' The object rights (their flag and files) on a denied right of their own.
    Private Shared Function ShowObjectRight(ByRef grid As GridEX) As FolderBase
        ConsoleSaveTests.ReadBack("delete from cerp_admin.cerpuser_objectrights where objecttype = @id; insert into cerp_admin.cerpuser_objectrights (userid, objecttype, deny_delete) values (3, @id, 1)", "training")
        Return ShowRow(2102, "training", grid, "objecttype")
    End Function

    ' The grid's cell of that column in the current row, made the current cell.
    Private Shared Function Cell(grid As GridEX, key As String) As DataGridView
        Dim dgv = DirectCast(GetType(GridEX).GetField("Dgv", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grid), DataGridView)
        dgv.CurrentCell = dgv(key, grid.Row)
        Return dgv
    End Function

    ' A click on the cell's button, as the grid gets it.
    Private Shared Sub ClickCell(grid As GridEX, key As String)
        Dim dgv = Cell(grid, key)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex)})
    End Sub

    ' The value chosen in the cell's drop-down list.
    Private Shared Sub PickInCell(grid As GridEX, key As String, value As Object)
        Dim dgv = Cell(grid, key)
        dgv.BeginEdit(True)
        DirectCast(dgv.EditingControl, ComboBox).SelectedValue = value
        dgv.EndEdit()
    End Sub

    ' The account mapping (key "accountmapping", its columns ###lookup): class, result type and both accounts are chosen in
    ' the LookupManager's pick dialogs.
    <Fact>
    Public Sub Lookup_AccountMapping_PickDialogsSetClassResultTypeAndAccounts()
        ConsoleSaveTests.ReadBack("update accounting2.classes_resulttypes_accountmappings set classid = 'transport', resulttype = 'cost', accountnumber = '3400', mappedaccountnumber = null where id = @id", 2)
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(2101, 2, grid)
        For Each pick In {({"classid", "classid", "storage"}), ({"resulttype", "resulttype", "revenue"}), ({"accountnumber", "number", "8300"}), ({"mappedaccountnumber", "number", "8400"})}
            ConsoleSaveTests.OnDialog(Of WinSelectDataRow)(Sub(dlg)
                                                              Dim rows = dlg.gridData
                                                              Pump(Function() rows.Find(rows.RootTable.Columns(pick(1)), ConditionOperator.Equal, pick(2)))
                                                              Assert.True(rows.Find(rows.RootTable.Columns(pick(1)), ConditionOperator.Equal, pick(2)))
                                                              dlg.DialogResult = DialogResult.OK
                                                          End Sub)
            ClickCell(grid, pick(0))
        Next
        folder.ExecuteCommand("starteditsave")
        Assert.Equal("storage/revenue/8300/8400", ConsoleSaveTests.ReadBack("select concat_ws('/', classid, resulttype, accountnumber, mappedaccountnumber) from accounting2.classes_resulttypes_accountmappings where id = @id", 2))
    End Sub

    ' ###yesno (the object rights' flag): "Nein" chosen in the cell's list.
    <Fact>
    Public Sub YesNo_ObjectRights_ListSetsFlag()
        Dim grid As GridEX = Nothing
        Dim folder = ShowObjectRight(grid)
        PickInCell(grid, "deny_delete", 0)
        folder.ExecuteCommand("starteditsave")
        Assert.Equal(0, CInt(ConsoleSaveTests.ReadBack("select deny_delete from cerp_admin.cerpuser_objectrights where objecttype = @id", "training")))
    End Sub

    ' ###lookup_static (the translations' language): "Deutsch" chosen in the cell's list.
    <Fact>
    Public Sub LookupStatic_Translations_ListSetsKey()
        ConsoleSaveTests.ReadBack("update cerp_admin.translations set culture = null where id = @id", 1)
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(2104, 1, grid)
        PickInCell(grid, "culture", "de-DE")
        folder.ExecuteCommand("starteditsave")
        Assert.Equal("de-DE", ConsoleSaveTests.ReadBack("select culture from cerp_admin.translations where id = @id", 1))
    End Sub

    ' ###color-int (the users' colours): a colour set in the colour dialog.
    <Fact>
    Public Sub ColorInt_UserColors_ColorDialogSetsColour()
        ConsoleSaveTests.ReadBack("update cerp_admin.cerpuser set color = null where id = @id", 2)
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(2103, 2, grid)
        ConsoleSaveTests.OnDialog(Of Form)(Sub(dlg)
                                               Dim cd = CType(dlg.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), ColorDialog)
                                               GetType(ColorDialog).GetMethod("UpdateControls", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cd, {Color.FromArgb(255, 0, 128, 255)})
                                               CType(GetType(ColorDialog).GetField("okButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cd), Button).PerformClick()
                                           End Sub)
        ClickCell(grid, "color")
        folder.ExecuteCommand("starteditsave")
        Assert.Equal(Color.FromArgb(255, 0, 128, 255).ToArgb, CInt(ConsoleSaveTests.ReadBack("select color from cerp_admin.cerpuser where id = @id", 2)))
    End Sub

    ' ###texteditor (the roles' description): a text written in the text dialog.
    <Fact>
    Public Sub TextEditor_Roles_TextDialogSetsText()
        Dim text As String = "Disponenten " & Date.Now.Ticks.ToString.Substring(10)
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(6, 2, grid)
        ConsoleSaveTests.OnDialog(Of WinEditText)(Sub(dlg)
                                                      dlg.txtText.Text = text
                                                      dlg.DialogResult = DialogResult.OK
                                                  End Sub)
        ClickCell(grid, "description")
        folder.ExecuteCommand("starteditsave")
        Assert.Equal(text, ConsoleSaveTests.ReadBack("select description from cerp_admin.roles where id = @id", 2))
    End Sub

    ' ###htmleditor (the translations' text): a text written in the HTML dialog.
    <Fact>
    Public Sub HtmlEditor_Translations_HtmlDialogSetsText()
        Dim text As String = "Viele Grüße " & Date.Now.Ticks.ToString.Substring(10)
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(2104, 1, grid)
        ConsoleSaveTests.OnDialog(Of WinEditHTML)(Sub(dlg)
                                                      dlg.HtmlEditor.BodyHTML = "<p>" & text & "</p>"
                                                      dlg.DialogResult = DialogResult.OK
                                                  End Sub)
        ClickCell(grid, "value")
        folder.ExecuteCommand("starteditsave")
        Assert.Contains(text, ConsoleSaveTests.ReadBack("select value from cerp_admin.translations where id = @id", 1).ToString)
    End Sub

    ' ###filelist (the object rights' files): a file made in the file browser of the row's object type.
    <Fact>
    Public Sub FileList_ObjectRights_FileBrowserStoresFile()
        Dim name As String = "Regel " & Date.Now.Ticks.ToString.Substring(10) & ".txt"
        Dim grid As GridEX = Nothing
        ShowObjectRight(grid)
        ConsoleSaveTests.OnDialog(Of WinFileStorageFileBrowser)(Sub(dlg)
                                                                    dlg.FileStorage.CreateFile(name)
                                                                    dlg.DialogResult = DialogResult.OK
                                                                End Sub)
        ClickCell(grid, "filelist")
        Assert.Equal("training", ConsoleSaveTests.ReadBack("select objecttype from cerp_userconf.filestorage where partitionkey = 'objectrights' and name = @id", name))
    End Sub

    ' AllowAddNew (the cost centres): a cost centre typed into the grid's new-row line, its parent chosen in the line's
    ' list, becomes a new row when the line is left and is saved.
    <Fact>
    Public Sub NewRow_CostCenters_TypedRowIsSaved()
        Dim name As String = "Kostenstelle " & Date.Now.Ticks.ToString.Substring(10)
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(8, 1, grid)
        Dim line = DirectCast(GetType(GridEX).GetField("m_newRow", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grid), DataGridView)
        line.Focus()
        For Each value In {({"number", "900"}), ({"name", name}), ({"parentid", 2})}
            line.CurrentCell = line(CStr(value(0)), 0)
            line.BeginEdit(True)
            If TypeOf line.EditingControl Is ComboBox Then DirectCast(line.EditingControl, ComboBox).SelectedValue = value(1) Else line.EditingControl.Text = CStr(value(1))
            line.EndEdit()
        Next
        Cell(grid, "number").Focus()
        folder.ExecuteCommand("starteditsave")
        Assert.Equal("2/900", ConsoleSaveTests.ReadBack("select concat_ws('/', parentid, number) from cerp_admin.costcenters where name = @id", name))
    End Sub

    ' "Löschen" (the object rights) on two rows in the middle of the list, one with its cell in edit: both are deleted
    ' and the rows moving up keep their values.
    <Fact>
    Public Sub Delete_ObjectRights_MiddleRowInEditIsDeleted()
        ConsoleSaveTests.ReadBack("delete from cerp_admin.cerpuser_objectrights where objecttype like @id; insert into cerp_admin.cerpuser_objectrights (userid, objecttype) values (3, 'tool1'), (3, 'tool2'), (3, 'tool3'), (3, 'tool4')", "tool_")
        Dim grid As GridEX = Nothing
        Dim folder = ShowRow(2102, "tool2", grid, "objecttype")
        Dim dgv = Cell(grid, "objecttype")
        dgv.Rows(grid.Row + 1).Selected = True ' tool3 as well: the rows are deleted one after the other
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = "tool2x"
        ConsoleSaveTests.OnDialog(Of Quavitix.CERP.LibSystem.MessageBox)(Sub(dlg) dlg.DialogResult = DialogResult.Yes)
        folder.ExecuteCommand("starteditdelete")
        folder.ExecuteCommand("starteditsave")
        Assert.Equal("tool1,tool4", ConsoleSaveTests.ReadBack("select string_agg(objecttype, ',' order by objecttype) from cerp_admin.cerpuser_objectrights where objecttype like @id", "tool_"))
    End Sub

End Class

Imports Quavitix.CERP.LibControls
Imports Xunit

''' <summary>
''' The jobs of part 003 (LibControls): the CERP grid with the columns its callers add, the data
''' list picker, the console control and the rich text box.
''' </summary>
Public Class LibControlsTests

    ''' <summary>
    ''' Each call builds a fresh set, so no test sees another's edits. Ids 1 and 2 sit at row
    ''' indexes 0 and 1, which the grid and picker tests rely on.
    ''' </summary>
    Private Shared Function ItemsDataSet() As DataSet
        Dim ds As New DataSet
        Dim t As DataTable = ds.Tables.Add("items")
        t.Columns.Add("id", GetType(Integer))
        t.Columns.Add("name", GetType(String))
        t.Columns.Add("created", GetType(DateTime))
        t.Rows.Add(1, "Alpha", New DateTime(2024, 3, 5, 14, 7, 0))
        t.Rows.Add(2, "Beta", New DateTime(2024, 3, 6, 9, 30, 0))
        Return ds
    End Function

    <Fact>
    Public Sub CERPGridEX_ColumnsAddedByAddColumn_ShowTheRowsOfADataTable()
        ' The columns are added before SetDataBinding; binding then fills those columns instead of
        ' making its own.
        Using grid As New CERPGridEX
            grid.AddHiddenColumn("id")
            grid.AddColumn("name", "Name", 150)
            grid.AddDateTimeColumn("created", "Erstellt")
            grid.SetDataBinding(ItemsDataSet(), "items")

            Assert.Equal(2, grid.RowCount)
            Assert.False(grid.RootTable.Columns("id").Visible)
            Assert.Equal("Name", grid.RootTable.Columns("name").Caption)
            ' AddDateTimeColumn is given no format, so this is the format it picks by itself.
            Assert.Equal("dd.MM.yy HH:mm", grid.RootTable.Columns("created").FormatString)
            Assert.Equal("Beta", grid.GetRow(1).Cells("name").Value)
            ' The hidden id column still carries its value; only its visibility is off.
            Assert.Equal(2, grid.GetRow(1).Cells("id").Value)
        End Using
    End Sub

    <Fact>
    Public Sub CERPSelectDataList_SelectsTheProposedRow_AndReturnsItsIdOnlyWhileAnItemIsChosen()
        ' The list is placed on a form whose control is created, so the picker has a handle before
        ' it binds.
        Using f As New Form, list As New CERPSelectDataList
            f.Controls.Add(list)
            f.CreateControl()
            ' ProposedID is set before binding, so the binding selects the row whose id is 2. That
            ' is Beta at index 1, hence RowIndex 1.
            list.ProposedID = 2
            list.SetDataBinding(ItemsDataSet(), "items", "name")

            Assert.Equal(1, list.RowIndex)
            Assert.Equal(2, list.id)
            Assert.Equal(CERPSelectTwoDataLists.StatusType.Valid, list.Status)
            ' With ReturnsItem off, id turns Nothing and Status turns None, even though the row
            ' stays selected.
            list.ReturnsItem = False
            Assert.Null(list.id)
            Assert.Equal(CERPSelectTwoDataLists.StatusType.None, list.Status)
        End Using
    End Sub

    <Fact>
    Public Sub ShellControl_Enter_RaisesCommandEnteredWithTheTextAfterThePrompt()
        Using shell As New Quavitix.CERP.LibControls.ShellControl.ShellControl
            Dim entered As New List(Of String)
            AddHandler shell.CommandEntered, Sub(s, e) entered.Add(e.Command)
            shell.Prompt = "acpl>"
            shell.InitText1 = "ACPL Console"
            shell.Init()
            ' The shell's first child is taken as its text box. OnKeyDown is protected, so it is
            ' called through reflection to act as a typed Enter.
            Dim box As RichTextBox = CType(shell.Controls(0), RichTextBox)
            box.AppendText("run")
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.Enter)})

            Assert.Equal({"run"}, entered.ToArray)
            ' Carriage returns are removed, so the check holds whether the box ends its lines with
            ' CR LF or with LF. After the command, a new prompt follows on the next line.
            Assert.EndsWith("acpl>run" & vbLf & "acpl>", box.Text.Replace(vbCr, ""))
        End Using
    End Sub

    <Fact>
    Public Sub EditBoxSelector_TokenSearch_TypedWithShiftAndNumPad_SendsOnlyTheTypedCharacters()
        Using box As New EditBoxSelector
            Dim tokens As New List(Of String)
            AddHandler box.TokenSearch, Sub(s, token) tokens.Add(token)
            box.IsTokenSearch = True
            box.SetText("", EditBoxSelector.TextTypes.Invalid)
            ' The Shift key pressed on its own must add nothing; Shift+M gives "M", then A,
            ' NumPad4 and D2 give "A", "4" and "2". Each key raises TokenSearch, and the last
            ' token is the whole text so far.
            For Each k In {Keys.ShiftKey Or Keys.Shift, Keys.M Or Keys.Shift, Keys.A, Keys.NumPad4, Keys.D2}
                GetType(Quavitix.TORNEVEL.LibControls.EditBoxSelector).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(k)})
            Next

            Assert.Equal("MA42", tokens.Last)
        End Using
    End Sub

    <Fact>
    Public Sub RichTextBoxEx_SelectionBoldAndSize_ChangeOnlyThatPartOfTheSelectionFont()
        Using box As New RichText.RichTextBoxEx
            ' The font is set explicitly, so the selection starts from a known family and size.
            box.Font = New Font("DejaVu Sans", 9.0F)
            box.Text = "Hallo Welt"
            box.Select(0, 5)
            box.SelectionBold = True
            box.SelectionFontSize = 14

            Assert.True(box.SelectionBold)
            Assert.Equal(14.0F, box.SelectionFont.Size)
            ' Italic stays off: setting bold and size changes only that part of the selection
            ' font.
            Assert.False(box.SelectionItalic)
        End Using
    End Sub

    ''' <summary>After the second address was chosen, a new data object shows the main address again and reports it as current.</summary>
    <Fact>
    Public Sub AddressSelect_NewDataObject_ShowsAndReportsTheMainAddress()
        Using f As New Form, a As New AddressSelect
            f.Controls.Add(a)
            ' The form is shown so that Visible reports the real state of each address field.
            f.Show()
            a.CurrentAddressField = a.EditAddress2
            a.AddressDataObject = Nothing

            Assert.Same(a.EditAddress1, a.CurrentAddressField)
            Assert.True(a.EditAddress1.Visible)
            Assert.False(a.EditAddress2.Visible)
        End Using
    End Sub

    ''' <summary>Of two entries with the same text, the filter keeps the one whose child matches.</summary>
    <Fact>
    Public Sub CerpTreeViewWithFilter_KeepsTheEntryWhoseChildMatches()
        Using f As New Form, t As New CerpTreeViewWithFilter
            f.Controls.Add(t)
            f.Show()
            ' There are two root nodes with the same text "Gruppe"; only the first has a child
            ' that matches.
            t.GetTreeView.Nodes.Add("Gruppe").Nodes.Add("Treffer")
            t.GetTreeView.Nodes.Add("Gruppe").Nodes.Add("Eins")
            ' The tree is saved before filtering, so the filter works on the saved nodes and can
            ' rebuild the tree from them.
            t.SaveState()
            t.GetTextBox.Text = "treff"
            ' The filter is applied later through the message loop, so the test pumps messages
            ' until the root count leaves 2, for at most 5 seconds.
            Dim until = Date.Now.AddSeconds(5)
            Do While t.GetTreeView.Nodes.Count = 2 AndAlso Date.Now < until
                Application.DoEvents()
            Loop

            ' "treff" matches "Treffer" regardless of case, and the only root left is the group
            ' that holds it.
            Assert.Equal("Treffer", t.GetTreeView.Nodes.Cast(Of TreeNode).Single.Nodes(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditBoxLookup_SetDataBindingWithoutDatabases_ShowsThatTheSourceIsMissing()
        Dim t As New DataTable
        t.Columns.Add("customer", GetType(Integer))
        ' The row carries a customer_source column next to customer. With no database behind the
        ' source, the box shows that the source is missing instead of a value.
        t.Columns.Add("customer_source", GetType(String))
        t.Rows.Add(7, "erp")
        Using box As New EditBoxLookup
            box.SetDataBinding(t.Rows(0), "customer")

            Assert.Equal("(externe Datenquelle nicht verfügbar)", box.Text)
        End Using
    End Sub

    ''' <summary>Both object pickers, each built with an owner at its bottom right and shown without one.</summary>
    <Fact>
    Public Sub ObjectPickers_BottomRightOfTheOwnerGivenToTheConstructor_WhenShownWithoutOwner()
        ' Both picker types are built by the same kind of factory, so one loop body checks them
        ' alike.
        For Each makePicker As Func(Of Form, Form) In New Func(Of Form, Form)() {
                Function(o) New WinObjectPickerBase(o, 400, 300, WinObjectPickerBase.StartupPosition.Owner_BottomRight),
                Function(o) New CERPObjectPickerBase(o, 400, 300, CERPObjectPickerBase.StartupPosition.Owner_BottomRight)}
            ' The owner is placed by hand at (100, 50) with size 900 x 700, so the expected corner
            ' is known.
            Using owner As New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(100, 50, 900, 700)},
                  picker As Form = makePicker(owner)
                owner.Show()
                picker.Show()

                ' The picker sits 10 px inside the owner's bottom-right corner: x = 100 + 900 -
                ' 400 - 10 = 590 and y = 50 + 700 - 300 - 10 = 440.
                Assert.Equal(New Point(100 + 900 - 400 - 10, 50 + 700 - 300 - 10), picker.Location)
            End Using
        Next
    End Sub

    ''' <summary>Its link asks the host for older posts.</summary>
    <Fact>
    Public Sub SocialThreadMore_LinkClicked_RaisesShowMoreEntries()
        Using more As New SocialThreadMore
            Dim asked As New List(Of Control)
            AddHandler more.ShowMoreEntries, Sub(s) asked.Add(s)
            Dim link As LinkLabel = more.Controls.OfType(Of LinkLabel).Single
            ' OnLinkClicked is protected and is called through reflection with the label's first
            ' link, as a click would.
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})

            ' The event passes the SocialThreadMore itself as its one argument, and it is raised
            ' exactly once.
            Assert.Equal({CType(more, Control)}, asked.ToArray)
        End Using
    End Sub

    ''' <summary>With no text on the clipboard, paste leaves the text as it is.</summary>
    <Fact>
    Public Sub CERPRichTextWithRibbon_PasteClipboard_WithoutTextOnTheClipboard_KeepsTheText()
        Using f As New Form, r As New CERPRichTextWithRibbon
            f.Controls.Add(r)
            f.Show()
            r.RichTextBox.Text = "Hallo"
            ' The clipboard is emptied first, so nothing on it can be pasted into the box.
            Clipboard.Clear()
            r.PasteClipboard(True)

            Assert.Equal("Hallo", r.RichTextBox.Text)
        End Using
    End Sub

    ''' <summary>A bank list that the caller hands in through ValueListBanks is still the caller's after the editor is disposed.</summary>
    <Fact>
    Public Sub WinFloatingBankEdit_Dispose_LeavesTheBankListOfTheCaller()
        ' Tracing is started only if no earlier test in the process has already started it.
        If Not Quavitix.CERP.LibSystem.CERPTracing.IsInitialized Then Quavitix.CERP.LibSystem.CERPTracing.Initialize("libcontrolstests", Quavitix.CERP.LibSystem.TempDirs.CreateLocalTempDir())
        ' the form before the database: under Mono the database monitor's WinForms timer, made before any control, kept the runner waiting
        Using edit As New Quavitix.TORNEVEL.LibControls.WinFloatingBankEdit, db As New Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase, banks As New Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject(db, "", "banks")
            banks.Dataset.Tables.Add("banks").Columns.Add("bic", GetType(String))
            Dim disposed As Boolean = False
            ' The flag records whether the caller's DataSet gets disposed along with the editor.
            AddHandler banks.Dataset.Disposed, Sub(s, e) disposed = True
            edit.ValueListBanks = banks
            ' The editor is disposed explicitly before the check; the Using block disposes it
            ' again at its end.
            edit.Dispose()

            Assert.False(disposed)
        End Using
    End Sub
End Class

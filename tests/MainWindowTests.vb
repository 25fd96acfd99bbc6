Imports System.Reflection
Imports System.Windows.Forms
Imports DispoCalc_Management_Console
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The console's main window: a folder's page fills the work area, its ribbon and context menu show their commands and
''' run them, WinUser's tabs can be chosen, and hierarchical grids show their rows (folders made as
''' FolderBase.LoadSubfolders makes them, behind the licence check; see ConsoleTestSupport).
''' </summary>
Public Class MainWindowTests

    ' Opens the main window on the test database and shows the folder of the navigation tree with this title.
    Friend Shared Sub WithFolder(title As String, check As Action(Of WinMain, FolderBase))
        ' The caller's synchronization context is kept here and put back in the finally block,
        ' because showing WinForms windows on this thread installs a
        ' WindowsFormsSynchronizationContext that would otherwise stay in place for the tests that
        ' follow.
        Dim sync As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Dim win As WinMain = OpenMainWindow()
        ' The window and this content database are both disposed in the finally block, whether or
        ' not check passes.
        Dim db As ApplicationDatabase = DispoCalc_Management_Console.My.MyProject.Application.ContentDatabase
        Try
            ' A fixed 1200 by 800 size gives the layout checks, such as a grid over two thirds of
            ' the work area, the same frame on any screen.
            win.Size = New Drawing.Size(1200, 800)
            win.Show()
            ' the tree's first selection shows the root folder
            Pump(Function() win.Workplace.CurrentFolder IsNot Nothing)
            Using navtree As CERPSqlDataObject = db.Database_GetNavTree()
                ' Select takes a DataTable filter expression, and (0) takes the first matching
                ' row; a title that no folder has throws here, so the title must exist in the test
                ' database.
                Dim folder As FolderBase = MakeFolder(navtree.Dataset.Tables(0).Select("folder_title = '" & title & "'")(0))
                win.ShowFolder(folder)
                Dim shown As Date = Now
                ' The wait lasts at least one second after ShowFolder and then until the folder's
                ' read has ended, so check sees bound rows and a settled layout.
                Pump(Function() Now > shown.AddSeconds(1) AndAlso Not folder.ReadOperationRunning)
                check(win, folder)
            End Using
        Finally
            ' The window is disposed before the database it was opened on.
            win.Dispose()
            db.Dispose()
            Threading.SynchronizationContext.SetSynchronizationContext(sync)
        End Try
    End Sub

    <Fact>
    Public Sub Workplace_FolderPage_FillsTheWorkArea()
        WithFolder("Benutzer",
            Sub(win, folder)
                ' Single throws unless the content client directly holds exactly one GridEX, so
                ' the folder page must put a single grid there.
                Dim grid As GridEX = win.Workplace.uiContentClient1.InnerContainer.Controls.OfType(Of GridEX).Single
                ' With integer division, a work area 600 pixels high needs a grid over 400 pixels
                ' high.
                Assert.True(grid.Height > win.Workplace.Height * 2 \ 3, "grid height " & grid.Height)
                Assert.True(grid.Width > win.Workplace.Width * 2 \ 3, "grid width " & grid.Width)
                ' The preview pane starts hidden; the ribbon test shows it and hides it again.
                Assert.False(win.Workplace.uiAdditionalClient1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub QuickAccessBar_PrintsTheListOfTheFolderShown()
        WithFolder("Benutzer",
            Sub(win, folder)
                ' pages stays 0 unless a preview dialog appears and counts pages, so the assertion
                ' below fails when the print opened no preview.
                Dim pages As Integer = 0
                ' The timer ticks on this UI thread inside the modal loop of the preview dialog,
                ' so it can close that dialog every 200 ms check.
                Using closer As New Timer With {.Interval = 200, .Enabled = True}
                    ' After 20 seconds the preview is closed even without pages, so the test ends
                    ' and fails rather than hanging.
                    Dim until As Date = Now.AddSeconds(20)
                    AddHandler closer.Tick,
                        Sub()
                            For Each preview In Application.OpenForms.OfType(Of PrintPreviewDialog).ToList
                                pages = CType(preview.Document, GridEXPrintDocument).TotalPages
                                ' The preview closes as soon as its document reports a page, and
                                ' the last TotalPages read is the count that is asserted.
                                If pages > 0 OrElse Now > until Then preview.Close()
                            Next
                        End Sub
                    ' The private handler is called through reflection with the key "print", as
                    ' the quick access bar's button passes it.
                    GetType(WinMain).GetMethod("QuickAccess_ButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(win, {"print"})
                End Using
                ' Mono leaves its hidden print status dialog open, owned by this window
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is WinMain).ToList
                    ' Every open form except the main window is disposed here, so none is left
                    ' open for the next test.
                    f.Dispose()
                Next
                Assert.True(pages > 0, "no page printed")
            End Sub)
    End Sub

    <Fact>
    Public Sub Ribbon_ShowsTheFolderCommands_AndAClickRunsThem()
        WithFolder("Benutzer",
            Sub(win, folder)
                Dim ribbon As Janus.Windows.Ribbon.Ribbon = win.Workplace.GetRibbon
                Assert.True(ribbon.Visible, "ribbon")
                ' Assert.Equal compares the sequences in order, so the ribbon must have exactly
                ' these two tabs, "Start" before "Ansicht".
                Assert.Equal({"Start", "Ansicht"}, ribbon.Tabs.Cast(Of Janus.Windows.Ribbon.RibbonTab).Select(Function(t) t.Text))
                ' The ribbon here is a TabControl whose pages each hold exactly one ToolStrip; the
                ' items of all pages are collected into one list.
                Dim items = ribbon.Controls.OfType(Of TabControl).Single.TabPages.Cast(Of TabPage).SelectMany(Function(p) p.Controls.OfType(Of ToolStrip).Single.Items.Cast(Of ToolStripItem)).ToList
                Assert.Contains("Neuer Benutzer", items.Select(Function(i) i.Text))
                ' the preview pane: shown by the first click, hidden by the second
                Dim preview = items.OfType(Of ToolStripDropDownItem).Single(Function(i) i.Text = "Vorschau").DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Vorschaufenster")
                preview.PerformClick()
                Assert.True(win.Workplace.uiAdditionalClient1.Visible, "preview pane")
                preview.PerformClick()
                Assert.False(win.Workplace.uiAdditionalClient1.Visible)
                ' the list's context menu
                Dim menulist As uiMenuList = folder.GetType.GetProperty("m_menulist", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(folder)
                Dim menu = menulist.CommandManager.ContextMenus("cmGridItems")
                ' The menu is shown first because ToolStripItem.Visible reports false for items
                ' whose menu is not shown, which would empty the list below.
                menu.Show(win, 10, 10)
                ' Separators and items without text are left out, and the order of the remaining
                ' visible items must match.
                Assert.Equal({"Neuer Benutzer", "Öffnen", "Aktualisieren", "Listenansicht", "Löschen"}, menu.Items.Cast(Of ToolStripItem).Where(Function(i) i.Visible AndAlso i.Text <> "").Select(Function(i) i.Text))
                menu.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WinUser_Tabs_CanBeChosen()
        ' WinUser is never shown; its tab control is moved onto a plain form, so the tab strip is
        ' laid out and checked on its own.
        Using w As New WinUser, f As New Form
            Dim tabs = w.UiTab1
            f.Controls.Add(tabs)
            f.Show()
            Dim rects = Enumerable.Range(0, tabs.TabCount).Select(Function(i) tabs.GetTabRect(i)).ToList
            ' Each tab must be at least 21 pixels wide, with its rectangle in the failure message.
            Assert.All(rects, Sub(r) Assert.True(r.Width > 20, r.ToString))
            ' No two tabs may share a left edge, as they would if they were drawn at the same
            ' spot.
            Assert.Equal(rects.Count, rects.Select(Function(r) r.Left).Distinct.Count)
        End Using
    End Sub

    <Fact>
    Public Sub GridEX_Hierarchical_ShowsTheFolderTreeAndTheLoginSessions()
        WithFolder("Navigation",
            Sub(win, folder)
                Dim grid As GridEX = win.Workplace.uiContentClient1.InnerContainer.Controls.OfType(Of FolderNavigationControl).Single.gridFolders
                ' The rows are bound after the folder's read, so the test waits for the first of
                ' them.
                Pump(Function() grid.GetRows.Any)
                Dim rows = grid.GetRows.Select(Function(r) CType(r.DataRow, DataRowView).Row).ToList
                ' The grid shows as many rows as the table holds, so no folder is hidden.
                Assert.Equal(rows(0).Table.Rows.Count, rows.Count)
                ' each folder under its parent: after it, and before the parent's next sibling
                For i = 1 To rows.Count - 1
                    ' FindIndex gives -1 when no row has that id, which InRange rejects, so each
                    ' folder after the first needs its parent shown somewhere before it.
                    Dim parent = rows.FindIndex(Function(r) r("id").Equals(rows(i)("folder_parentid")))
                    Assert.InRange(parent, 0, i - 1)
                    ' For row 5 with its parent at 2, rows 3 and 4 must not share row 2's parent,
                    ' otherwise a sibling of the parent would stand between the parent and its
                    ' child.
                    Assert.All(rows.Skip(parent + 1).Take(i - parent - 1), Sub(r) Assert.NotEqual(rows(parent)("folder_parentid"), r("folder_parentid")))
                Next
            End Sub)
        ' The second folder gets a new main window of its own from WithFolder.
        WithFolder("Anmeldungen",
            Sub(win, folder)
                ' The child grid is the DataGridView docked at the bottom of the GridEX; the
                ' master rows are in the grid docked to fill it.
                Dim children = win.Workplace.uiContentClient1.InnerContainer.Controls.OfType(Of GridEX).Single.Controls.OfType(Of DataGridView).Single(Function(g) g.Dock = DockStyle.Bottom)
                Pump(Function() children.Visible AndAlso children.Rows.Count > 0)
                Assert.True(children.Visible)
                Assert.NotEmpty(children.Rows)
            End Sub)
    End Sub

    ' The account mappings: a booking type shows the name it has in the row's class ("revenue" is one of two classes).
    <Fact>
    Public Sub AccountMappings_BookingType_ShowsItsNameInTheRowsClass()
        ' Tracing is set up once per process, into a temporary directory.
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("consoletests", TempDirs.CreateLocalTempDir())
        ' Row 2 is set to class 'storage' and result type 'revenue' before the folder is read,
        ' while row 1 keeps the values the test database gives it.
        ConsoleSaveTests.ReadBack("update accounting2.classes_resulttypes_accountmappings set classid = 'storage', resulttype = 'revenue' where id = @id", 2)
        WithFolder("Kontenzuordnung",
            Sub(win, folder)
                Dim dgv = win.Workplace.uiContentClient1.InnerContainer.Controls.OfType(Of GridEX).Single.Controls.OfType(Of DataGridView).Single(Function(g) g.Dock = DockStyle.Fill)
                ' More than one row is needed because rows 1 and 2 are both looked up below.
                Pump(Function() dgv.Rows.Count > 1)
                ' Rows are keyed by their id (ToDictionary throws on a duplicate id), and
                ' FormattedValue is the text shown, not the stored result type.
                Dim shown = dgv.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CInt(CType(r.DataBoundItem, DataRowView)("id")), Function(r) r.Cells("resulttype").FormattedValue)
                Assert.Equal("Erlöse Transport", shown(1))
                Assert.Equal("Erlöse Lager", shown(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub LoginStatistics_ChildRows_ShowOpenSessionOnline_AndClosedItsLogout()
        WithFolder("Anmeldungen",
            Sub(win, folder)
                Dim grid = win.Workplace.uiContentClient1.InnerContainer.Controls.OfType(Of GridEX).Single
                Dim children = grid.Controls.OfType(Of DataGridView).Single(Function(g) g.Dock = DockStyle.Bottom)
                Dim logout = Function(user As String)
                                 ' Making that user's master row current fills the child grid with
                                 ' its sessions; Single throws unless exactly one row has that
                                 ' user name.
                                 grid.Row = grid.GetRows.Single(Function(r) r.Cells("usersysname").Value.Equals(user)).Position
                                 Return children.Rows(0).Cells("date_logout")
                             End Function
                ' An open session shows this text in place of an empty logout date.
                Assert.Equal("aktuell online", logout("DISPOCALC\mmueller").FormattedValue)
                Dim closed = logout("sa")
                Assert.NotEqual("", closed.Value)
                ' A closed session's logout date is not empty and is shown as it is stored.
                Assert.Equal(closed.Value, closed.FormattedValue)
            End Sub)
    End Sub

End Class

Imports System.Reflection
Imports System.Windows.Forms
Imports DispoCalc_Management_Console
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The job of the Management Console's main window: each folder of the database's navigation tree opens in the
''' work area and reads its data through the SQL Server stand-in (CERP_TEST_SQLSERVER). Without a licence
''' FolderBase.LoadSubfolders adds no folder to the tree, so the test makes each folder as LoadSubfolders would.
''' </summary>
Public Class ConsoleFolderTests

    <Fact>
    Public Sub WinMain_ShowFolder_OpensEachFolderOfTheNavigationTree()
        ' The first control puts WinForms' synchronization context on this thread; xunit would post the test's end to it and
        ' wait forever, so the old one is put back at the end.
        Dim sync As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Dim win As WinMain = OpenMainWindow()
        Dim db As ApplicationDatabase = DispoCalc_Management_Console.My.MyProject.Application.ContentDatabase
        win.Show()
        ' Errors traced by the folders, and error dialogs they open (closed at once, so that nothing blocks), fail the test.
        Dim errors As New List(Of String)
        Dim cb As Guid = CERPTracing.GetInstance.RegisterCallBack(
            Sub(ds)
                SyncLock errors
                    If {CERPTracing.TraceLevels.Critical, CERPTracing.TraceLevels.AppError}.Contains(CType(CInt(ds.Tables(0).Rows(0)("category")), CERPTracing.TraceLevels)) Then errors.Add(ds.Tables(0).Rows(0)("message").ToString)
                End SyncLock
            End Sub)
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is WinMain).ToList
                    errors.Add(f.GetType.Name & ": " & f.Text)
                    f.Close()
                Next
            End Sub
        Try
            Using navtree As CERPSqlDataObject = db.Database_GetNavTree()
                ' "Beenden" closes the main window (ConsoleStartTests)
                For Each row As DataRow In navtree.Dataset.Tables(0).Select("folder_class <> 'FolderExit'")
                    Dim folder As FolderBase = MakeFolder(row)
                    win.ShowFolder(folder)
                    Dim shown As Date = Now
                    Pump(Function() Now > shown.AddSeconds(1) AndAlso Not folder.ReadOperationRunning)
                    Assert.Same(folder, win.Workplace.CurrentFolder)
                    Assert.False(folder.ReadOperationRunning, row("folder_class").ToString)
                Next
            End Using
            Assert.Empty(errors)
        Finally
            closer.Dispose()
            CERPTracing.GetInstance.UnregisterCallback(cb)
            win.Dispose()
            db.Dispose()
            Threading.SynchronizationContext.SetSynchronizationContext(sync)
        End Try
    End Sub

    ' "Änderungsverfolgung", module "Benutzer": "Aktivieren" makes the tracking table and trigger of each of its tables
    ' (state 1), a change to a user lands in the tracking table, "Deaktivieren" removes them again (state 0). The page's
    ' buttons run the folder's ActivateCurrentModule / DeactivateCurrentModule and reload the list when they are done.
    ' The folder is left for "Benutzer" and chosen again first, as in the tree: its page is built anew.
    <Fact>
    Public Sub FolderChangeTrackingAdministration_ActivatesTracksAndDeactivatesAModule()
        MainWindowTests.WithFolder("Änderungsverfolgung",
            Sub(win, shown)
                Dim folder = CType(shown, FolderChangeTrackingAdministration)
                Using navtree As CERPSqlDataObject = DispoCalc_Management_Console.My.MyProject.Application.ContentDatabase.Database_GetNavTree()
                    win.ShowFolder(MakeFolder(navtree.Dataset.Tables(0).Select("folder_title = 'Benutzer'")(0)))
                End Using
                win.ShowFolder(folder)
                Dim grid = folder.FolderPanel.gridChangeTrackingModules
                ' "Benutzer", the first row, is shown selected after the read: the command is clicked at once
                Pump(Function() grid.RowCount > 0)
                Assert.Equal("users", grid.GetRow.Cells("modulekey").Value)
                Dim log As TextBox = folder.FolderPanel.Controls.OfType(Of TextBox).Single
                ' clicks the command and returns the module's state in the list reloaded at the end
                Dim run = Function(command As String) As FolderChangeTrackingAdministration.ModuleStates
                              Dim before As Object = grid.DataSource
                              folder.FolderPanel.Controls.OfType(Of ToolStrip).Single.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = command).PerformClick()
                              Pump(Function() grid.DataSource IsNot before)
                              Return CType(CType(grid.DataSource, DataTable).Select("modulekey = 'users'")(0)("state"), FolderChangeTrackingAdministration.ModuleStates)
                          End Function
                Assert.Equal(FolderChangeTrackingAdministration.ModuleStates.Active, run("Aktivieren"))
                ' one row: the action, the login, and a date of the last minute
                Assert.Equal("U sa True", ConsoleSaveTests.ReadBack("update cerp_admin.cerpuser set userfax = @id where usersystemname = 'sa'; select string_agg(concat_ws(' ', ct_action, ct_user, case when ct_date > now() - interval '1 minute' then 'True' end), ',') from ct.cerp_admin_cerpuser_ct where userfax = @id", "fax " & Guid.NewGuid.ToString("N")))
                Assert.Equal(FolderChangeTrackingAdministration.ModuleStates.Inactive, run("Deaktivieren"))
                Assert.DoesNotContain("ERROR", log.Text)
            End Sub)
    End Sub

End Class

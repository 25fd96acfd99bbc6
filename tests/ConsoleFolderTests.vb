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
                    If {1, 2}.Contains(CInt(ds.Tables(0).Rows(0)("category"))) Then errors.Add(ds.Tables(0).Rows(0)("message").ToString)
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

End Class

Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports DispoCalc_Management_Console
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The console's start and end: the licence loaded at the start, the content database's overview page with its two
''' maintenance commands, and the folder "Beenden", through the SQL Server stand-in (CERP_TEST_SQLSERVER).
''' </summary>
Public Class ConsoleStartTests

    <Fact>
    Public Sub Start_RefusesAnUnsignedLicenceAndGoesOn()
        ' The same folder holds both the trace files and the licence file that LoadLicense reads.
        Dim dir As String = TempDirs.CreateLocalTempDir()
        ' the start traces before it loads the licence
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("consoletests", dir)
        ' The licence names the application and edition but carries no signature, so loading it
        ' must be refused.
        File.WriteAllText(Path.Combine(dir, "DispoCalcManagementConsole.license.xml"), "<license><appname>DispoCalc Management Console</appname><appedition>Advanced</appedition></license>")
        Dim dialogs As New List(Of String)
        ' Forms created during the start install WinForms' synchronization context on this thread,
        ' so the old one is saved here and put back at the end.
        Dim sync As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        ' The closer runs while LoadLicense shows its dialogs, recording and closing each one; End
        ' Using stops it before the asserts.
        Using closer As Timer = CloseDialogs(dialogs)
            DispoCalc_Management_Console.My.MyProject.Application.LoadLicense(dir)
        End Using
        Threading.SynchronizationContext.SetSynchronizationContext(sync)
        Assert.Null(CERPLicensing.LicenseXML)
        ' Each record starts with the dialog's type name, followed by its texts, which here must
        ' name the missing public key file.
        Assert.Contains(dialogs, Function(d) d.StartsWith("WinLicenseError") AndAlso d.Contains("DispoCalcManagementConsole.publickey.xml"))
    End Sub

    <Fact>
    Public Sub FolderExit_ShowsTheShutdownStepsAndClosesTheMainWindow()
        WithMainWindow(
            Sub(win, db, dialogs)
                Dim folder As FolderExit = CType(MakeFolder(NavRow(db, "FolderExit")), FolderExit)
                Dim panel As Quavitix.CERP.LibControls.CERPExitPanel = CType(GetType(FolderExit).GetField("_m_ExitPanel", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(folder), Quavitix.CERP.LibControls.CERPExitPanel)
                Dim steps As New List(Of String)
                ' The label steps through its texts and the window is gone by the end, so every
                ' text it takes is collected as it changes.
                AddHandler panel.lblShutDown.TextChanged, Sub() steps.Add(panel.lblShutDown.Text)
                win.ShowFolder(folder)
                ' Showing "Beenden" is enough to end the program: the wait lasts until the main
                ' window has disposed itself.
                Pump(Function() win.IsDisposed)
                Assert.True(win.IsDisposed)
                Assert.Contains("Die Verbindung zur Datenbank wird getrennt...", steps)
                Assert.Empty(dialogs)
            End Sub)
    End Sub

    <Fact>
    Public Sub FolderDatabaseContent_ShowsTheServerAndFreesTheProcedureCache()
        WithMainWindow(
            Sub(win, db, dialogs)
                Dim page As FolderDatabaseContentOverview = ShowOverview(win, db)
                Assert.Equal(db.DatabaseName, page.lblDatabaseName.Text)
                Assert.Equal("Version 5.3.873", page.lblDatabaseVersion.Text)
                Assert.StartsWith("PostgreSQL", page.lblServerEdition.Text)
                Assert.StartsWith("Ja", page.lblDatabaseUserSysAdmin.Text)
                page.PanelTools.Show() ' as the link "Verwaltungswerkzeuge anzeigen" does
                page.cmdFreeProcCache.PerformClick()
                Assert.Contains(dialogs, Function(d) d.Contains("cerp_admin.adm_sys_freeproccache' wurde in der Datenbank"))
            End Sub)
    End Sub

    <Fact>
    Public Sub FolderDatabaseContent_RebuildsTheTableIndexes()
        WithMainWindow(
            Sub(win, db, dialogs)
                Dim page As FolderDatabaseContentOverview = ShowOverview(win, db)
                ' A PostgreSQL reindex gives the index a new relfilenode, so a different value
                ' afterwards proves that the rebuild ran.
                Dim before As Long = IndexFile()
                page.PanelTools.Show()
                page.cmdRebuildIndices.PerformClick()
                Assert.NotEqual(before, IndexFile())
                Assert.Contains(dialogs, Function(d) d.Contains("cerp_admin.adm_sys_rebuildindices' wurde in der Datenbank"))
            End Sub)
    End Sub

    ' The file of the navigation table's primary key index, which a rebuild replaces.
    Private Function IndexFile() As Long
        ' This connection goes straight to the test server through its connection string, not
        ' through the program's database object.
        Using conn As New SqlConnection(Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER")),
              cmd As New SqlCommand("select relfilenode from pg_class where relname = @name", conn)
            cmd.Parameters.AddWithValue("@name", "navtree_pkey")
            conn.Open()
            Return CLng(cmd.ExecuteScalar())
        End Using
    End Function

    ' Opens the overview folder of the navigation tree and waits for its read.
    Private Function ShowOverview(win As WinMain, db As ApplicationDatabase) As FolderDatabaseContentOverview
        Dim folder As FolderBase = MakeFolder(NavRow(db, "FolderDatabaseContent"))
        win.ShowFolder(folder)
        ' Both conditions are needed: the read must be over, and the overview page must already
        ' sit somewhere in the window's control tree.
        Pump(Function() Not folder.ReadOperationRunning AndAlso Controls(win).OfType(Of FolderDatabaseContentOverview).Any)
        Dim page As FolderDatabaseContentOverview = Controls(win).OfType(Of FolderDatabaseContentOverview).Single
        ' "wird ermittelt..." is the label's text until the read has filled it in.
        Assert.NotEqual("wird ermittelt...", page.lblServerInstance.Text)
        Return page
    End Function

    Private Function NavRow(db As ApplicationDatabase, folderclass As String) As DataRow
        Using navtree As CERPSqlDataObject = db.Database_GetNavTree()
            ' Single throws unless exactly one row has that folder class; the class is pasted into
            ' the filter, so a quote in it would break the expression.
            Return navtree.Dataset.Tables(0).Select("folder_class = '" & folderclass & "'").Single
        End Using
    End Function

    Private Function Controls(c As Control) As IEnumerable(Of Control)
        ' Yields the control itself and then all its descendants, depth first, so a search covers
        ' every nested panel.
        Return {c}.Concat(c.Controls.Cast(Of Control).SelectMany(AddressOf Controls))
    End Function

    ' Closes each dialog that opens (so that nothing blocks) and keeps its type name and texts.
    Private Function CloseDialogs(dialogs As List(Of String)) As Timer
        ' Enabled from the start, the timer ticks inside the message loop of any modal dialog, so
        ' a ShowDialog that blocks the caller is still closed.
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick,
            Sub()
                ' The forms are copied to a list first, because closing them changes
                ' Application.OpenForms during the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is WinMain).ToList
                    dialogs.Add(f.GetType.Name & ": " & String.Join(" | ", Controls(f).Select(Function(x) x.Text)))
                    f.Close()
                Next
            End Sub
        Return closer
    End Function

    ' The main window as the program opens it, on the test database (as ConsoleFolderTests does).
    Private Sub WithMainWindow(body As Action(Of WinMain, ApplicationDatabase, List(Of String)))
        Dim sync As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Dim win As WinMain = OpenMainWindow()
        Dim db As ApplicationDatabase = DispoCalc_Management_Console.My.MyProject.Application.ContentDatabase
        Dim dialogs As New List(Of String)
        ' The closer stays active for the whole body, and its records reach the body as dialogs.
        Dim closer As Timer = CloseDialogs(dialogs)
        Try
            win.Show()
            ' the tree's first selection shows the root folder
            Pump(Function() win.Workplace.CurrentFolder IsNot Nothing)
            body(win, db, dialogs)
        Finally
            closer.Dispose()
            ' "Beenden" closes the window and has disposed the database itself
            If Not win.IsDisposed Then db.Dispose()
            win.Dispose()
            ' Restoring the saved context keeps xunit from posting the test's end to a WinForms
            ' context that nothing pumps.
            Threading.SynchronizationContext.SetSynchronizationContext(sync)
        End Try
    End Sub

End Class

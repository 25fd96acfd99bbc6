Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Windows.Forms
Imports DispoCalc_Management_Console
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of the update wizards, opened from the main window's quick access bar on the database of the SQL Server
''' stand-in (CERP_TEST_SQLSERVER): each backs the database up, unpacks an update package made here (SQL scripts that
''' change the database's title in turn, one file), runs the scripts and copies the file.
''' </summary>
Public Class UpdateWizardTests

    <Fact>
    Public Sub WinUpdateWizard_BacksUpAndInstallsAnUpdatePackage()
        Dim title As String = "Update " & Guid.NewGuid.ToString("N")
        Dim dir As String = PrepareUpdate({"1.0.1/Scripts/01.sql", TitleScript("-") & vbCrLf & "GO" & vbCrLf, "1.0.1/Scripts/02.sql", TitleScript(title)})
        WithMainWindow(
            Sub(win)
                Dim wizard = CType(ClickQuickAccess(win, "updatewizard"), WinUpdateWizard)
                wizard.cmdButton2.PerformClick()
                Assert.Equal("DispoCalc Version: 1.0.0", wizard.lblVersionDC.Text)
                wizard.btnDatabaseBackup.PerformClick()
                ' A second click while the backup runs is ignored.
                wizard.btnDatabaseBackup.PerformClick()
                Pump(Function() wizard.cmdButton2.Enabled)
                Assert.Single(Directory.GetFiles(dir & "/backup", "*.bak"))
                Assert.Equal(100, Application.OpenForms.OfType(Of Quavitix.CERP.LibControls.WinProgress).Single.ProgressBar.Value)
                wizard.cmdButton2.PerformClick()
                wizard.gridUpdater.MoveFirst()
                wizard.cmdButton2.PerformClick()
                Assert.Equal("Update beendet", wizard.lblInstallUpdate.Text)
                Assert.Equal(Manifest("1.0.1"), File.ReadAllText(dir & "/publish/DispoCalc.application"))
                Assert.Equal(title, DatabaseTitle())
                wizard.Close()
            End Sub)
        ClearUpdatePaths()
    End Sub

    <Fact>
    Public Sub WinUpdateWizard_CopiesNoFilesWhenAScriptFails()
        Dim dir As String = PrepareUpdate({"1.0.1/Scripts/01.sql", "update cerp_public.no_such_table set data_value = ''" & vbCrLf})
        WithMainWindow(
            Sub(win)
                Dim wizard = CType(ClickQuickAccess(win, "updatewizard"), WinUpdateWizard)
                wizard.cmdButton2.PerformClick()
                wizard.cmdButton2.PerformClick()
                wizard.gridUpdater.MoveFirst()
                wizard.cmdButton2.PerformClick()
                Assert.NotEqual("Update beendet", wizard.lblInstallUpdate.Text)
                Assert.Equal(Manifest("1.0.0"), File.ReadAllText(dir & "/publish/DispoCalc.application"))
                wizard.Close()
            End Sub, 3)
        ClearUpdatePaths()
    End Sub

    <Fact>
    Public Sub WinUpdateWizardOld_BacksUpPatchesCopiesAndKeepsItsValues()
        Dim dir As String = TempDirs.CreateLocalTempDir()
        Dim title As String = "Update " & Guid.NewGuid.ToString("N")
        ' The package's patch data brings a patch that adm_sys_patch applies: two statements one a line without ";", as SQL
        ' Server takes them (a patch, then its script), in a batch after one that alters a view (a batch of its own).
        MakePackage(dir & "/package.zip", {"DB/PatchData.sql", "alter view [staff_rowfilter].[staff] as select *, '' realsource#staff#staff_rowfilter from staff.staff where (cerp_admin.getrowfilterstate('staff',id) = 1)" & vbCrLf & "go" & vbCrLf &
                                           "insert into cerp_admin.patches (patchkey, sql) values ('" & title & "', '')" & vbCrLf &
                                           "update cerp_admin.patches set sql = '" & TitleScript(title).Replace("'", "''") & "' where patchkey = '" & title & "'" & vbCrLf & "go" & vbCrLf,
                                           "publish/DispoCalc.application", Manifest("1.0.1")})
        WithMainWindow(
            Sub(win)
                Dim wizard = CType(ClickQuickAccess(win, "updatewizardold"), WinUpdateWizardOld)
                wizard.txtBackupPath.Text = dir & "/backup/database.bak"
                wizard.txtUpdateFilePath.Text = dir & "/package.zip"
                wizard.txtPublishPath.Text = dir & "/publish"
                wizard.btnStartUpdate.PerformClick()
                Assert.True(File.Exists(dir & "/backup/database.bak"))
                Assert.Equal(title, DatabaseTitle())
                Assert.Equal(Manifest("1.0.1"), File.ReadAllText(dir & "/publish/DispoCalc.application"))
                wizard.Close()
                Assert.Equal(dir & "/package.zip", CType(ClickQuickAccess(win, "updatewizardold"), WinUpdateWizardOld).txtUpdateFilePath.Text)
            End Sub)
    End Sub

    ' A publish folder with version 1.0.0 and an update folder with the package 1.0.1: its scripts (entry, text ...) and
    ' its manifest; the wizard finds them, and its backups, through the registry. Gives the folder of both.
    Private Shared Function PrepareUpdate(scripts As String()) As String
        Dim dir As String = TempDirs.CreateLocalTempDir()
        Directory.CreateDirectory(dir & "/publish")
        Directory.CreateDirectory(dir & "/updates")
        File.WriteAllText(dir & "/publish/DispoCalc.application", Manifest("1.0.0"))
        MakePackage(dir & "/updates/1.0.1.zip", scripts.Concat({"1.0.1/Applicationfiles/DispoCalc.application", Manifest("1.0.1")}).ToArray)
        CERPRegistry.SetValue("paths", "publish", dir & "/publish", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        CERPRegistry.SetValue("paths", "DispCalcDBBackup", dir & "/backup", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        CERPRegistry.SetValue("paths", "DispoCalcUpdateFiles", dir & "/updates", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        Return dir
    End Function

    Private Shared Sub ClearUpdatePaths()
        For Each name As String In {"publish", "DispCalcDBBackup", "DispoCalcUpdateFiles"}
            CERPRegistry.DeleteValue("paths", name, CERPRegistry.Hives.CurrentUser)
        Next
    End Sub

    Private Shared Function Manifest(version As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><asmv1:assembly xmlns:asmv1=""urn:schemas-microsoft-com:asm.v1"" xmlns=""urn:schemas-microsoft-com:asm.v2""><assemblyIdentity name=""DispoCalc.application"" version=""" & version & """ /></asmv1:assembly>"
    End Function

    Private Shared Function TitleScript(title As String) As String
        Return "update cerp_public.data set data_value = '" & title & "' where data_key = 'system.databasetitle'"
    End Function

    Private Shared Function DatabaseTitle() As String
        Using con As New SqlClient.SqlConnection(Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER")), cmd As New SqlClient.SqlCommand("select data_value from cerp_public.data where data_key = @key", con)
            cmd.Parameters.AddWithValue("@key", "system.databasetitle")
            con.Open()
            Return CStr(cmd.ExecuteScalar())
        End Using
    End Function

    ' A zip of the given entries: name, text, name, text ...
    Private Shared Sub MakePackage(zip As String, entries As String())
        Using archive As ZipArchive = ZipFile.Open(zip, ZipArchiveMode.Create)
            For i As Integer = 0 To entries.Length - 1 Step 2
                Using w As New StreamWriter(archive.CreateEntry(entries(i)).Open())
                    w.Write(entries(i + 1))
                End Using
            Next
        End Using
    End Sub

    ' Clicks the quick access bar's button and returns the wizard it opened.
    Private Shared Function ClickQuickAccess(win As WinMain, key As String) As Form
        Dim button = win.Controls.OfType(Of QuickAccessBar).Single.Controls.OfType(Of QuickAccessBarButton).Single(Function(b) CStr(b.Tag) = key)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
        Dim wizard As Form = Nothing
        Pump(Function()
                 wizard = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name.StartsWith("WinUpdateWizard"))
                 Return wizard IsNot Nothing AndAlso wizard.Visible
             End Function)
        Assert.NotNull(wizard)
        ' The window ends its showing on a thread of its own 100 ms later; closed before that, the thread fails.
        Dim shown As Date = Now
        Pump(Function() Now > shown.AddSeconds(1))
        Return wizard
    End Function

    ' The main window on the connected database, as the program opens it.
    Private Shared Sub WithMainWindow(job As Action(Of WinMain), Optional messageCount As Integer = 0)
        Dim sync As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Dim win As WinMain = OpenMainWindow()
        Dim db As ApplicationDatabase = DispoCalc_Management_Console.My.MyProject.Application.ContentDatabase
        win.Show()
        ' Message boxes (the wizards show their errors so) are closed at once and fail the test, unless it expects them.
        Dim messages As New List(Of String)
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Assembly Is GetType(Form).Assembly).ToList
                    messages.Add(f.Text & ": " & CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)))
                    f.Close()
                Next
            End Sub
        Try
            job(win)
            Assert.Equal(messageCount, messages.Count)
        Finally
            closer.Dispose()
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                f.Close()
            Next
            win.Dispose()
            db.Dispose()
            Threading.SynchronizationContext.SetSynchronizationContext(sync)
        End Try
    End Sub

End Class

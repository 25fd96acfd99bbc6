Imports System.Data.SqlClient
Imports DispoCalc_Management_Console
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' Shared by the console's tests: its database on the SQL Server stand-in (CERP_TEST_SQLSERVER) and the folders of
''' its navigation tree, made as the program makes them.
''' </summary>
Friend Module ConsoleTestSupport

    ' Connects as the program does (the server check runs in the background) and waits for the check.
    Function Connect() As ApplicationDatabase
        Dim csb As New SqlConnectionStringBuilder(Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER"))
        Dim db As New ApplicationDatabase With {.DatabaseIsIntegratedSecurity = False, .DatabaseUser = csb.UserID, .DatabasePassword = csb.Password, .ServerName = csb.DataSource, .DatabaseName = csb.InitialCatalog}
        ' the check raises ConnectionStatus once it has also loaded the preloaded settings, which a test may then set
        Dim connected As Boolean
        AddHandler db.ConnectionStatus, Sub(state) connected = (state = CERPSqlDatabase.ServerState.Connected)
        Pump(Function() connected)
        Assert.Equal(CERPSqlDatabase.ServerState.Connected, db.ServerStatus)
        Return db
    End Function

    ' The main window as the program opens it (OnCreateMainForm), on a new connection to the test database.
    Function OpenMainWindow() As WinMain
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("consoletests", TempDirs.CreateLocalTempDir())
        Dim app = DispoCalc_Management_Console.My.MyProject.Application
        app.GetType.GetField("m_contentdatabase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Connect())
        CERPApplication.Instance = app
        app.GetType.GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, Nothing)
        Return app.WinMain
    End Function

    ' Makes the folder of a row of the navigation tree as FolderBase.LoadSubfolders does; without a licence
    ' LoadSubfolders adds no folder, so the tests begin behind its check.
    Function MakeFolder(row As DataRow) As FolderBase
        Dim p As New SortedList From {{"id", row("id").ToString}, {"title", row("folder_title")}, {"key", row("folder_key").ToString}, {"icon", row("folder_icon")}, {"description", row("folder_description").ToString}}
        For Each kv In row("folder_params").ToString.Split(";"c).Select(Function(x) x.Split({"="c}, 2)).Where(Function(x) x.Length = 2)
            p(kv(0)) = kv(1)
        Next
        Return CType(Activator.CreateInstance(GetType(Folder).Assembly.GetType(GetType(Folder).Namespace & "." & row("folder_class").ToString, True, True), p, row("folder_filter").ToString), FolderBase)
    End Function

    ' The message loop's queue of a UI thread: awaits post their continuations to it. (Mono's WinForms context posts to
    ' the thread that made the first control, which need not be this one.)
    Private Class UIThreadContext
        Inherits Threading.SynchronizationContext
        Public ReadOnly Posted As New Concurrent.ConcurrentQueue(Of Action)
        Public Overrides Sub Post(d As Threading.SendOrPostCallback, state As Object)
            Posted.Enqueue(Sub() d(state))
        End Sub
    End Class

    ' Runs an async job as the program runs it: on a UI thread of its own, where its awaits come back through the message
    ' loop and the WinForms timers it starts tick. The thread ends with the job, so no timer of it ticks in a later test
    ' (on the runner's threads a keep-alive tick in a later test made the runner wait for it forever).
    Sub RunOnUIThread(job As Func(Of Task))
        Dim t As Task = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           Dim ctx As New UIThreadContext
                                           Threading.SynchronizationContext.SetSynchronizationContext(ctx)
                                           t = job()
                                           Pump(Function()
                                                    Dim a As Action = Nothing
                                                    Do While ctx.Posted.TryDequeue(a)
                                                        a()
                                                    Loop
                                                    Return t.IsCompleted
                                                End Function)
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ui.Join()
        Assert.True(t.IsCompleted, "the job did not end within 30 s")
        t.GetAwaiter.GetResult()
    End Sub

    ' Pumps messages until done, for at most 30 seconds.
    Sub Pump(done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(30)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Module

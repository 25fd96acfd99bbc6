Imports System.Data.SqlClient
Imports System.Reflection
Imports DispoCalc_Management_Console
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The save jobs of the Management Console through the SQL Server stand-in: each change is made in the
''' program's folder or dialog, saved by the program's own save, and read again through a new connection
''' (the "restart"). The tests begin behind the licence check: they create the folders themselves.
''' </summary>
Public Class ConsoleSaveTests
    Implements IDisposable

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static

    ' A dialog still open after 15 seconds (a message nobody answers) is closed, so that no test hangs.
    Private ReadOnly m_guard As New Timer With {.Interval = 15000}

    ' The console as it runs: its content database and its main window.
    Public Sub New()
        ' Forms would install their synchronisation context on xunit's thread, which no message loop pumps.
        WindowsFormsSynchronizationContext.AutoInstall = False
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("consolesavetests", TempDirs.CreateLocalTempDir())
        Dim app = DispoCalc_Management_Console.My.MyProject.Application
        CERPApplication.Instance = app
        app.GetType().GetField("m_contentdatabase", Flags).SetValue(app, Connect())
        app.GetType().GetField("m_winmain", Flags).SetValue(app, New WinMain)
        app.WinMain.Show()
        ' the tree's first selection shows the root folder
        Pump(Function() app.WinMain.Workplace.CurrentFolder IsNot Nothing)
        AddHandler m_guard.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot app.WinMain).ToList().ForEach(Sub(f) f.Close())
        m_guard.Start()
    End Sub

    ' The folder shown is closed as the program closes it, then the main window and the database.
    Public Sub Dispose() Implements IDisposable.Dispose
        m_guard.Dispose()
        Dim app = DispoCalc_Management_Console.My.MyProject.Application
        If app.WinMain.Workplace.CurrentFolder IsNot Nothing Then app.WinMain.Workplace.CurrentFolder.Hide()
        app.WinMain.Dispose()
        app.ContentDatabase.Dispose()
    End Sub

    ' The "restart": a value read (or a test's own state set) through a new connection.
    Friend Shared Function ReadBack(sql As String, id As Object) As Object
        SqlConnection.ClearAllPools()
        Using db As ApplicationDatabase = Connect()
            Dim c As SqlConnection = db.OpenConnection()
            Try
                Using cmd As New SqlCommand(sql, c)
                    cmd.Parameters.AddWithValue("@id", id)
                    Return cmd.ExecuteScalar()
                End Using
            Finally
                db.CloseConnection(c)
            End Try
        End Using
    End Function

    ' Makes the folder of a row of the navigation tree as FolderBase.LoadSubfolders does, shows it in the
    ' main window as a click in the tree does and waits for its data.
    Friend Shared Function ShowFolder(id As Integer) As FolderBase
        Dim folder As FolderBase
        Using navtree As CERPSqlDataObject = DispoCalc_Management_Console.My.MyProject.Application.ContentDatabase.Database_GetNavTree()
            folder = MakeFolder(navtree.Dataset.Tables(0).Select("id=" & id.ToString)(0))
        End Using
        DispoCalc_Management_Console.My.MyProject.Application.WinMain.ShowFolder(folder)
        Dim start As Date = Date.Now
        Do
            Application.DoEvents()
        Loop While (folder.ReadOperationRunning OrElse (Date.Now - start).TotalMilliseconds < 300) AndAlso (Date.Now - start).TotalSeconds < 20
        Return folder
    End Function

    ' Puts the grid on the row with that id, once the folder has bound its rows.
    Private Shared Function FindId(grid As GridEX, id As Integer) As Boolean
        Pump(Function() grid.Find(grid.RootTable.Columns("id"), ConditionOperator.Equal, id))
        Return grid.GetRow IsNot Nothing AndAlso CInt(grid.GetRow.Cells("id").Value) = id
    End Function

    ' Runs the action on the dialog of type F once it is open (the program opens it with ShowDialog), not before
    ' the dialog's own delayed start (CERPWindowOffice2016Base.OnShownDelayedInterval) has run.
    Friend Shared Sub OnDialog(Of F As Form)(action As Action(Of F))
        Dim tmr As New Timer With {.Interval = 300}
        Dim seen As Boolean = False
        AddHandler tmr.Tick, Sub()
                                 Dim dlg = Application.OpenForms.OfType(Of F)().FirstOrDefault(Function(x) Not TypeOf x Is WinMain)
                                 If dlg Is Nothing OrElse Not seen Then seen = dlg IsNot Nothing : Return
                                 tmr.Stop()
                                 action(dlg)
                             End Sub
        tmr.Start()
    End Sub

    Friend Shared Function Member(o As Object, name As String) As Object
        Dim t As Type = o.GetType()
        Do
            Dim p = t.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(o)
            Dim f = t.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
    End Function

    ' A click on a control of a tab page not shown: its handler, as the click would call it.
    Private Shared Sub Handler(form As Form, name As String)
        form.GetType().GetMethod(name, Flags).Invoke(form, {Nothing, Nothing})
    End Sub

    ' The user list (navtree 4): the user dialog's fields are saved on OK, the list read again shows them while the grid
    ' repaints during the read, and the next user opens and saves right after.
    <Fact>
    Public Sub Users_EditDialogOk_SavesUser()
        Dim folder = ShowFolder(4)
        Dim grid = DirectCast(Member(folder, "m_List"), GridEX)
        ' an exception on the UI thread ends the program (its application framework rethrows it)
        Dim fault As Exception = Nothing
        Dim onFault As Threading.ThreadExceptionEventHandler = Sub(s, e) fault = e.Exception
        AddHandler Application.ThreadException, onFault
        For Each id In {3, 2}
            Assert.True(FindId(grid, id))
            Dim position As String = "Disponent " & Date.Now.Ticks.ToString.Substring(10)
            OnDialog(Of WinUser)(Sub(dlg)
                                     dlg.txtUserPosition.Text = position
                                     dlg.DialogResult = DialogResult.OK
                                 End Sub)
            folder.ExecuteCommand("starteditopen")
            ' the grid repaints (as where the dialog covered it) while the list is read again
            grid.Invalidate(True)
            Pump(Function() grid.Find(grid.RootTable.Columns("userposition"), ConditionOperator.Equal, position) AndAlso Not folder.ReadOperationRunning)
            Assert.Equal(id, CInt(grid.GetRow.Cells("id").Value))
            Assert.Equal(position, ReadBack("select userposition from cerp_admin.cerpuser where id = @id", id))
        Next
        RemoveHandler Application.ThreadException, onFault
        Assert.Null(fault)
    End Sub

    ' The user dialog's rights: a role from the role picker and a denied delete right of the object rights.
    <Fact>
    Public Sub Rights_UserDialog_SavesRoleAndObjectRights()
        ReadBack("delete from cerp_admin.cerpuser_roles where rolename = 'Kalkulation' and username = @id", "DISPOCALC\mmueller")
        Dim folder = ShowFolder(4)
        Dim grid = DirectCast(Member(folder, "m_List"), GridEX)
        Assert.True(FindId(grid, 2))
        OnDialog(Of WinUser)(Sub(dlg)
                                 OnDialog(Of WinSelectEx_UserRoles)(Sub(sel)
                                                                        Dim roles = DirectCast(Member(sel, "grid"), GridEX)
                                                                        roles.Find(roles.RootTable.Columns("objectid"), ConditionOperator.Equal, "Kalkulation")
                                                                        sel.cmdOK.PerformClick()
                                                                    End Sub)
                                 Handler(dlg, "cmdAddrole_Click")
                                 OnDialog(Of WinUserObjectRights)(Sub(r)
                                                                      r.gridObjectRights.Row = 0
                                                                      r.gridObjectRights.GetRow.Cells("deny_delete").Value = 1
                                                                      r.DialogResult = DialogResult.OK
                                                                  End Sub)
                                 Handler(dlg, "linkRightsDeleteDetailed_LinkClicked")
                                 dlg.DialogResult = DialogResult.OK
                             End Sub)
        folder.ExecuteCommand("starteditopen")
        Assert.Equal(1, CInt(ReadBack("select count(*) from cerp_admin.cerpuser_roles where rolename = 'Kalkulation' and username = @id", "DISPOCALC\mmueller")))
        Assert.Equal(1, CInt(ReadBack("select deny_delete from cerp_admin.cerpuser_objectrights where objecttype = 'job' and userid = @id", 2)))
    End Sub

    ' The navigation folder (navtree 13): a folder edited in its dialog is saved by cerp_admin.xupd_navtree.
    <Fact>
    Public Sub Navigation_FolderEdit_SavesFolder()
        Dim folder = ShowFolder(13)
        Dim grid = DirectCast(Member(folder, "m_navigationcontrol"), FolderNavigationControl).gridFolders
        Assert.True(FindId(grid, 11))
        Dim title As String = "Konten " & Date.Now.Ticks.ToString.Substring(10)
        OnDialog(Of FolderNavigationFolderEdit)(Sub(dlg)
                                                    dlg.txtFolderTitle.Text = title
                                                    dlg.DialogResult = DialogResult.OK
                                                End Sub)
        folder.ExecuteCommand("folder_edit")
        Assert.Equal(title, ReadBack("select folder_title from cerp_admin.navtree where id = @id", 11))
    End Sub

    ' A table of the lookup folders (navtree 8, the cost centres): a changed cell and a copy of its row (a new row)
    ' are saved by the save command.
    <Fact>
    Public Sub LookupTable_Save_SavesChangedRow()
        Dim folder = ShowFolder(8)
        Dim grid = DirectCast(Member(folder, "m_List"), GridEX)
        Assert.True(FindId(grid, 5))
        Dim name As String = "Werkstatt " & Date.Now.Ticks.ToString.Substring(10)
        grid.GetRow.Cells("name").Value = name
        folder.ExecuteCommand("starteditcopynew")
        folder.ExecuteCommand("starteditsave")
        Assert.Equal(name, ReadBack("select name from cerp_admin.costcenters where id = @id", 5))
        Assert.Equal(1, CInt(ReadBack("select count(*) from cerp_admin.costcenters where id > 5 and name = @id", name)))
    End Sub

End Class

Imports System.Reflection
Imports Janus.Windows.Schedule
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibApplication.ACPL
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' Jobs of the libraries through their public calls: the schedule and calendar controls, an ACPL function with a
''' variable argument, the DATEV LuG export, the Excel export of a grid, the filter row of an object window and the archive files in the
''' database.
''' </summary>
Public Class LibJobsTests

    <Fact>
    Public Sub CERPScheduleAndCERPCalendar_OpenOnAForm_AndShowTheirAppointments()
        Using f As New Form With {.Size = New Size(1000, 700)}
            Dim s As New CERPSchedule With {.Dock = DockStyle.Left, .Width = 450}
            Dim c As New CERPCalendar With {.Dock = DockStyle.Fill}
            f.Controls.AddRange({c, s})
            For Each sc As Schedule In {s, c.Schedule}
                sc.Date = New Date(2024, 3, 5)
                sc.Appointments.Add(New ScheduleAppointment(New Date(2024, 3, 5, 9, 0, 0), New Date(2024, 3, 5, 11, 0, 0), "Tourplanung"))
            Next
            f.Show()
            For Each sc As Schedule In {s, c.Schedule}
                Dim shown = Function() (From x In Enumerable.Range(0, sc.Width \ 5) From y In Enumerable.Range(0, sc.Height \ 5) Select sc.GetAppointmentAt(x * 5, y * 5)).Contains(sc.Appointments(0))
                Pump(shown)
                Assert.True(shown())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Acpl_FunctionCalledWithAVariableArgument()
        Dim env As New Environment
        Dim p As New Program(env, Program.ProgramTypes.ACPL)
        p.ProgramCode = "PROGRAM F; var n : int; FUNCTION square(x int) : int; BEGIN square := x * x; END; " &
                        "BEGIN n := 3; WRITE(INTTOSTR(square(n + 2))); END."
        env.Run(p)
        Assert.Empty(p.Errors)
        Assert.Equal("25", env.Output.ToString)

        ' a function that calls itself
        env = New Environment
        p = New Program(env, Program.ProgramTypes.ACPL)
        p.ProgramCode = "PROGRAM R; var n : int; FUNCTION fact(x int) : int; BEGIN fact := 1; IF x > 1 THEN fact := x * fact(x - 1); END; " &
                        "BEGIN n := fact(5); WRITE(INTTOSTR(n)); END."
        env.Run(p)
        Assert.Empty(p.Errors)
        Assert.Equal("120", env.Output.ToString)
    End Sub

    <Fact>
    Public Sub DatevLuG_SickWorkingDayIsTaken_AndASecondExportGivesTheSameText()
        Dim keys As New DataTable
        For Each col In {"ausfallschluessel", "bezeichnung", "festbezugskuerzung", "anspruchlohnzahlung", "arbeitsstunden", "unterbrechungstatbestand", "fehlzeitunbezahlt"}
            keys.Columns.Add(col)
        Next
        keys.Rows.Add("K", "Krankheit", 0, 1, 0, 0, 0)
        Dim rows = Enumerable.Range(0, 2).Select(Function(i) New DatevLuGRow(123, New Date(2024, 3, 5), "K", "100", 3, 0, 0, 0, 0, "", "", True, keys.Select())).ToList
        Dim lug As New DatevLuG(12345, 42, New Date(2024, 3, 1), False, rows)
        Dim first As String = lug.ExecuteAsString(DatevLuGRow.DatevRowTypes.calendar)
        Assert.Contains("123;5;K;100;6;", first)
        Assert.Equal(first, lug.ExecuteAsString(DatevLuGRow.DatevRowTypes.calendar))

        ' a month row before a calendar row of the same day, wage type and person
        Dim mixed As New List(Of DatevLuGRow) From {New DatevLuGRow(123, New Date(2024, 3, 5), "", "100", 0, 0, 50, 0, 0, "", "", True, keys.Select(), True), rows(0)}
        Assert.Contains("123;5;K;100;3;", New DatevLuG(12345, 42, New Date(2024, 3, 1), False, mixed).ExecuteAsString(DatevLuGRow.DatevRowTypes.calendar))
    End Sub

    <Fact>
    Public Sub ExcelExporter_WritesTheTemplateWithTheGridsCaptionsAndCells()
        Dim ds As New DataSet
        Dim t As DataTable = ds.Tables.Add("items")
        t.Columns.Add("name", GetType(String))
        t.Columns.Add("amount", GetType(Integer))
        t.Rows.Add("Alpha", 7)
        t.Rows.Add("Beta", 12)
        Dim title As String = "Export " & Guid.NewGuid.ToString("N")
        Using grid As New CERPGridEX
            grid.AddColumn("name", "Name", 150)
            grid.AddColumn("amount", "Menge", 80)
            grid.SetDataBinding(ds, "items")
            ' No program opens the template here, and ErrorHandler's message about that needs the entry assembly,
            ' which xunit's app domain has not.
            Assert.Throws(Of NullReferenceException)(Sub() Global.Quavitix.TORNEVEL.LibApplication.ExcelExporter.ExportToExcel(grid, title))
        End Using
        Dim path As String = IO.Directory.GetFiles(IO.Path.GetTempPath, title & ".xltx", IO.SearchOption.AllDirectories).Single
        Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sheet = New NPOI.XSSF.UserModel.XSSFWorkbook(fs).GetSheetAt(0)
            Assert.Equal({"Name", "Menge"}, sheet.GetRow(0).Cells.Select(Function(x) x.ToString))
            Assert.Equal({"Beta", "12"}, sheet.GetRow(2).Cells.Select(Function(x) x.ToString))
        End Using
    End Sub

    ''' <summary>An object window that filters its grid by the filter row, as its filter row changes.</summary>
    Private Class ObjectWindow
        Inherits WinObjectGenericBase
        Public Sub FilterRowChanged(grid As Janus.Windows.GridEX.GridEX)
            ApplyFilter(grid)
        End Sub
    End Class

    ''' <summary>A text in the filter row filters the object window's grid; the text cleared, the filter is gone.</summary>
    <Fact>
    Public Sub ObjectWindow_FilterRowFiltersAndClearedRemovesTheFilter()
        Dim t As New DataTable("items")
        t.Columns.Add("name", GetType(String))
        t.Rows.Add("Alpha")
        t.Rows.Add("Beta")
        Using w As New ObjectWindow, grid As New CERPGridEX With {.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic}
            grid.AddColumn("name", "Name", 150)
            grid.SetDataBinding(t, "")
            grid.FilterRow.Cells("name").Text = "Al"
            w.FilterRowChanged(grid)
            Assert.Equal("Al", grid.RootTable.FilterCondition.Value1)
            grid.FilterRow.Cells("name").Text = ""
            w.FilterRowChanged(grid)
            Assert.Null(grid.RootTable.FilterCondition)
            Assert.Equal(2, grid.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub ArchiveFile_IsSavedAndListedAgain()
        WindowsFormsSynchronizationContext.AutoInstall = False
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("libjobstests", TempDirs.CreateLocalTempDir())
        Dim app = DispoCalc_Management_Console.My.MyProject.Application
        CERPApplication.Instance = app
        Using db = Connect()
            app.GetType().GetField("m_contentdatabase", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(app, db)
            ' a PDF/A-3B archive and a ZIP container (its file is the ZIP) come back with their type and extension
            For Each t In {Archiver.ArchiveTypes.PDFA3B, Archiver.ArchiveTypes.ZIP}
                Dim objectid As Integer = New Random().Next(1, 1000000)
                Dim a As New ArchiveFile("Lieferschein", t.ToString & "-Container", t) With {.ObjectType = "job", .ObjectID = objectid, .File = New TempFile("", "archiv", "")}
                IO.File.WriteAllBytes(a.File.Path, New Byte() {37, 80, 68, 70})
                a.Save()
                ' listed as the archive browser lists them, and opened again
                Using d = db.GetData("cerp_userconf.xsel_archivefiles", {DBNull.Value, DBNull.Value, "job", objectid}, {"archivedfiles"})
                    Dim row As DataRow = d.Dataset.Tables("archivedfiles").Rows.Cast(Of DataRow).Single
                    Assert.Equal(a.ID, CInt(row("id")))
                    Assert.Equal(t.ToString, row("archivetype"))
                End Using
                Dim back As New ArchiveFile(a.ID)
                Assert.Equal(t, back.ArchiveType)
                Assert.Equal(If(t = Archiver.ArchiveTypes.ZIP, "Lieferschein.zip", "Lieferschein.pdf"), IO.Path.GetFileName(back.File.Path))
                Assert.Equal(New Byte() {37, 80, 68, 70}, IO.File.ReadAllBytes(back.File.Path))
            Next
        End Using
    End Sub

End Class

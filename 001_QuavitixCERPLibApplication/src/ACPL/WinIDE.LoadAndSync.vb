' Sets up and keeps in step the IDE main window. OnLoadInternal sizes the window, configures the
' tabbed MDI panel manager, the two consoles and four unbound grids, and closes the panel groups.
' OnShown reopens those groups once the form is visible and may open the start page. The Sync
' methods make the MDI children, the object explorer tree and the code unit grid match the
' environment's Programs and ACPLObjects collections. Program windows are matched to programs by
' the TempGUID string stored in each form's Tag. Closing a program window starts mTimer, which
' OnFormClosed disposes.
Imports Quavitix.CERP.LibSystem

Namespace ACPL
Partial Public Class WinIDE
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016Ex

    ''' <summary>
    ''' Builds the window layout before it is shown. The base load runs first, so the settings below
    ''' are applied on top of whatever it sets.
    ''' </summary>
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        Me.CustomFadeInEnabled = True
        ' Manual start position is needed, or Windows would replace the Top and Left values set
        ' next.
        Me.StartPosition = FormStartPosition.Manual

        ' Leaves a 40 pixel margin on each side of the working area. For example, a 1920 x 1040
        ' working area gives a 1840 x 960 window at (40, 40).
        Me.Top = 40
        Me.Left = 40
        Me.Width = My.Computer.Screen.WorkingArea.Width - 80
        Me.Height = My.Computer.Screen.WorkingArea.Height - 80

        ' Paired with the RemoveHandler in OnFormClosed.
        AddHandler Me.PanelManager.MdiTabMouseUp, AddressOf MdiTabMouseUp
        Me.PanelManager.TabbedMdiSettings.ShowCloseButtonOnSelectedTab = True
        Me.PanelManager.TabbedMdiSettings.DockingStyleMode = Janus.Windows.UI.Dock.DockingStyleMode.TabbedMdi
        Me.PanelManager.TabbedMdiSettings.UseFormIcons = True

        ' The console starts one pixel above and left of the container and is two pixels wider and
        ' taller than its client area, so it overhangs by one pixel on every side. The anchors
        ' keep that overhang when the container is resized.
        ShellOutput.Location = New Point(-1, -1)
        ShellOutput.Width = PanelOutputContainer.ClientSize.Width + 2
        ShellOutput.Height = PanelOutputContainer.ClientSize.Height + 2
        ShellOutput.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ShellOutput.InitText1 = "ACPL Ausgabeconsole"
        ShellOutput.InitText2 = "Copyright (c)2017-2020 Northwind Software"
        ' Only the output console gets an empty prompt. The direct console below keeps whatever
        ' prompt it already has.
        ShellOutput.Prompt = ""
        ' Init is called only after the texts and prompt are assigned.
        ShellOutput.Init()

        ShellDirect.Location = New Point(-1, -1)
        ShellDirect.Width = PanelDirectContainer.ClientSize.Width + 2
        ShellDirect.Height = PanelDirectContainer.ClientSize.Height + 2
        ShellDirect.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ShellDirect.InitText1 = "ACPL Direktconsole"
        ShellDirect.InitText2 = "Copyright (c)2017-2020 Northwind Software"
        ShellDirect.Init()

        treeObjectExplorer.BorderStyle = BorderStyle.None
        treeObjectExplorer.ItemHeight = 21

        ' Code unit grid with an icon column, then name and uniqueid. SyncOpenCodeunits fills rows
        ' in this column order: DBNull for the icon, then Program.Name, then Program.ProgramID.
        ' Rows are sorted by name.
        With gridCodeunits
            .AddIconColumn(My.Resources.png_16_codesnippet)
            .AddColumn("name", "Name", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("uniqueid", "Datei-ID", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            .BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            .RootTable.RowHeight = 23
            .RootTable.SortKeys.Add("name")
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.EmptyGridText) = "Keine CodeUnits geöffnet"
        End With

        ' Error list has no filter row, and its column layout is not saved. The variable c1 is
        ' reused to adjust each column right after it is added.
        With gridErrorList
            .RootTable.RowHeight = 23
            .BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
            Dim c1 As Janus.Windows.GridEX.GridEXColumn = .AddColumn("icon", "", 20, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSize = False
            c1.Image = My.Resources.png_16_stop
            .AddColumn("type", "Typ", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("description", "Beschreibung", 400, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1 = .AddColumn("position", "Position", 90, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSize = False
            c1 = .AddColumn("position_row", "Zeile", 90, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSize = False
            c1 = .AddColumn("position_col", "Spalte", 90, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSize = False
            .SaveColumnSettings = False
        End With

        ' Memory list is sorted by scope, then identifier. Sorting is turned off on every column
        ' after the icon column, so the order set by SortKeys stays in place.
        With gridMemoryList
            .RootTable.RowHeight = 23
            .BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            Dim c1 As Janus.Windows.GridEX.GridEXColumn = .AddColumn("icon", "", 20, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSize = False
            c1.Image = My.Resources.png_16_codesnippet
            c1 = .AddColumn("scope", "Scope", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("identifier", "Indentifier", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("valuetype", "Typ", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("value", "Wert", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            .RootTable.SortKeys.Add("scope")
            .RootTable.SortKeys.Add("identifier")
        End With

        ' Symbol list uses the same layout and sort scheme as the memory list, with extra columns
        ' for symbol type, usage, signature and constant value.
        With gridSymbolsList
            .RootTable.RowHeight = 23
            .BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            Dim c1 As Janus.Windows.GridEX.GridEXColumn = .AddColumn("icon", "", 20, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSize = False
            c1.Image = My.Resources.png_16_codesnippet
            c1 = .AddColumn("scope", "Scope", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("identifier", "Indentifier", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("symboltype", "Typ", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("symbolusage", "Usage", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("signature", "Signatur", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            c1 = .AddColumn("constvalue", "Wert", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            c1.AllowSort = False
            .RootTable.SortKeys.Add("scope")
            .RootTable.SortKeys.Add("identifier")
        End With

        ' The panel groups and the content panel start closed and are opened again in OnShown,
        ' after the form is on screen.
        PanelStatusGroup.Closed = True
        PanelExplorerGroup.Closed = True

        Me.PanelContent.Closed = True
        Me.PanelOutput.Activate()
    End Sub

    ''' <summary>
    ''' Runs once the form is visible. A wait cursor is shown inside the Using block and restored
    ''' when the block ends.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        Using New CursorWait(CursorWait.CursorWaitModes.WindowsDefault)
            ' The DoEvents and Sleep pairs let pending paint and layout messages run before and
            ' after the panels reopen. Each pause is 50 ms.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            PanelStatusGroup.Closed = False
            PanelExplorerGroup.Closed = False
            Me.PanelContent.Closed = False
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            Application.DoEvents()
            Threading.Thread.Sleep(50)

            ' The start page is an MDI child without a program. SyncOpenCodeunits skips it by
            ' type.
            If Me.Environment.SuppressStartPage = False Then
                Dim wp = New WinIDEStartPage
                wp.MdiParent = Me
                wp.Show()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Undoes what load and program closing set up: it removes the tab mouse handler and disposes
    ''' the timer that WinProgram_FormClosed starts.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)

        RemoveHandler PanelManager.MdiTabMouseUp, AddressOf MdiTabMouseUp

        mTimer.Dispose()
    End Sub

    ''' <summary>
    ''' Makes the open program windows match Environment.Programs in two passes: first it creates
    ''' missing windows, then it closes windows whose program is gone.
    ''' </summary>
    Public Sub SyncProgramWindows()
        ' Lets pending window messages run before MdiChildren is read.
        Application.DoEvents()

        ' For each program, every MDI child is scanned for a Tag equal to the program's TempGUID
        ' string. The work grows with programs times windows.
        For Each ii As Program In Me.Environment.Programs.Values
            ' Fehlendes Fenster erstellen 
            Dim windowFound As Boolean = False
            For Each c As Form In Me.MdiChildren
                If Conv.ToString(c.Tag, "") = ii.TempGUID.ToString Then
                    windowFound = True
                    Exit For
                End If
            Next
            If windowFound = False Then
                CreateProgramWindow(ii)
            End If

        Next


        ' Überzählige (geschlossene) Fenster entfernen
        Dim removeList As New List(Of Form)
        ' Second pass. Programs is looked up by the TempGUID string, so a WinProgram whose program
        ' key was removed is marked for closing. Other form types, such as the start page, are
        ' left alone.
        For Each c As Form In Me.MdiChildren
            If TypeOf c Is WinProgram Then
                If Me.Environment.Programs.ContainsKey(CType(c, WinProgram).Program.TempGUID.ToString) = False Then
                    removeList.Add(c)
                End If
            End If
        Next
        ' Windows are closed in a separate loop after scanning. Each close fires
        ' WinProgram_FormClosed, which starts mTimer.
        For Each ci As Form In removeList
            ci.Close()
        Next


    End Sub

    ''' <summary>
    ''' Rebuilds the object tree from scratch. There are two top-level folders, keyed by the
    ''' lower-cased scope name ("currentcontext" and "global").
    ''' </summary>
    Public Sub SyncObjectExplorer()
        Me.treeObjectExplorer.Nodes.Clear()
        Dim root As TreeNode
        root = Me.treeObjectExplorer.Nodes.Add(Quavitix.CERP.LibApplication.ACPL.Environment.ACPLObjectScopes.CurrentContext.ToString.ToLower, "Aktueller Kontext (currentcontext)", "folder")
        Dim glob As TreeNode
        glob = Me.treeObjectExplorer.Nodes.Add(Quavitix.CERP.LibApplication.ACPL.Environment.ACPLObjectScopes.Global.ToString.ToLower, "Allgemein (global)", "folder")

        Dim n As TreeNode
        ' Each object node is keyed by its object key and shows "ObjectName (key,
        ' ObjectTypeName)". For example, key "k1" with name "Kunde" and type "Customer" shows as
        ' "Kunde (k1, Customer)". Scopes other than these two are skipped by the Select Case.
        For Each scope As Quavitix.CERP.LibApplication.ACPL.Environment.ACPLObjectScopes In Me.Environment.ACPLObjects.Keys
            For Each objName As String In Me.Environment.ACPLObjects(scope).Keys
                Select Case scope
                    Case Quavitix.CERP.LibApplication.ACPL.Environment.ACPLObjectScopes.CurrentContext
                        n = root.Nodes.Add(objName, Me.Environment.ACPLObjects(scope).Item(objName).ObjectName & " (" & objName & ", " & Me.Environment.ACPLObjects(scope).Item(objName).ObjectTypeName & ")", "object", "object")
                        ' The Tag records the scope of the node, so code reading the tree can tell
                        ' the two kinds of object node apart.
                        n.Tag = "object_currentcontext"
                    Case Quavitix.CERP.LibApplication.ACPL.Environment.ACPLObjectScopes.Global
                        n = glob.Nodes.Add(objName, Me.Environment.ACPLObjects(scope).Item(objName).ObjectName & " (" & objName & ", " & Me.Environment.ACPLObjects(scope).Item(objName).ObjectTypeName & ")", "object", "object")
                        n.Tag = "object_global"
                End Select
            Next
        Next

        ' Both folders are expanded first. Any folder left with no children is then removed, so an
        ' environment with no objects shows an empty tree.
        root.Expand()
        glob.Expand()

        If root.Nodes.Count = 0 Then root.Remove()
        If glob.Nodes.Count = 0 Then glob.Remove()
    End Sub

    ''' <summary>
    ''' Refills the code unit grid with one row per open program window, in the grid's name sort
    ''' order.
    ''' </summary>
    Public Sub SyncOpenCodeunits()
        ' OpenCodeunits
        Me.gridCodeunits.ClearItems()
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is WinIDEStartPage Then
                Continue For
            End If

            ' Every MDI child other than the start page is expected to be a WinProgram. CType
            ' throws InvalidCastException for any other form type.
            Dim acplFrm As WinProgram = CType(frm, WinProgram)
            Me.gridCodeunits.AddItem(DBNull.Value, acplFrm.Program.Name, acplFrm.Program.ProgramID)
        Next
    End Sub

    ''' <summary>
    ''' Opens an MDI editor window for one program. SyncProgramWindows calls it for each program
    ''' that has no window yet.
    ''' </summary>
    Protected Sub CreateProgramWindow(p As Program)
        Dim frm As New WinProgram
        frm.Environment = Me.Environment
        frm.Program = p
        frm.MdiParent = Me
        ' The title prefix is "[S]" for ACPLS programs and "[C]" for every other type. For
        ' example, an ACPLS program named "Import" gets the title "[S] Import".
        frm.Text = If(p.ProgramType = Program.ProgramTypes.ACPLS, "[S]", "[C]") & " " & p.Name
        frm.EditControl1.Text = p.ProgramCode
        frm.EditControl1.FlushChanges()
        ' The Tag holds the TempGUID string that SyncProgramWindows compares against when it looks
        ' for an existing window.
        frm.Tag = p.TempGUID.ToString
        frm.EditControl1.MoveToBeginning()
        ' Change detection is switched on only after the code text is loaded, flushed and the
        ' cursor is moved to the start.
        frm.ChangeDetectionEnabled = True

        ' Removed again by the handler itself when the window closes.
        AddHandler frm.FormClosed, AddressOf WinProgram_FormClosed

        frm.Show()
    End Sub

    ''' <summary>
    ''' Unsubscribes from the closed window, then restarts mTimer with a 250 ms interval instead of
    ''' acting at once. The timer is disposed in OnFormClosed.
    ''' </summary>
    Private Sub WinProgram_FormClosed(sender As Object, e As FormClosedEventArgs)
        RemoveHandler CType(sender, WinProgram).FormClosed, AddressOf WinProgram_FormClosed
        mTimer.Interval = 250
        mTimer.Start()
    End Sub

    ''' <summary>
    ''' The command key is lower-cased, so commands differing only in case reach ExecuteCommand as
    ''' the same key.
    ''' </summary>
    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ExecuteCommand(e.Command.Key.ToLower)
    End Sub

End Class
End Namespace

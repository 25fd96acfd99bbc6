Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

''' <summary>
''' The main window of the Management Console: the navigation tree of the database's folders at the
''' left, the work area of the chosen folder at the right and the status bar. The folders' commands
''' that no folder handles end here.
''' </summary>
Public Class WinMain
    Inherits Form
    Implements IMainStatusHost

    Public ReadOnly Property Workplace As New Workplace With {.Dock = DockStyle.Fill}
    Private ReadOnly m_tree As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
    Private ReadOnly m_split As New SplitContainer With {.Dock = DockStyle.Fill, .SplitterDistance = 260, .FixedPanel = FixedPanel.Panel1}
    Private ReadOnly m_status As New StatusStrip
    Private ReadOnly m_statustexts As New Dictionary(Of String, ToolStripStatusLabel)
    Private ReadOnly m_savechanges As New ToolStripStatusLabel("Nicht gespeicherte Änderungen") With {.Visible = False, .ForeColor = Color.DarkRed}
    Private m_root As FolderRoot
    Private WithEvents m_quickaccess As New QuickAccessBar With {.Dock = DockStyle.Top}
    Private ReadOnly m_lookupmanager As New LookupManager

    Public Sub New()
        Text = My.Application.Info.ProductName & " - " & My.Application.ContentDatabase.ServerName & "\" & My.Application.ContentDatabase.DatabaseName
        Size = New Size(1280, 800)
        m_split.Panel1.Controls.Add(m_tree)
        m_split.Panel2.Controls.Add(Workplace)
        m_status.Items.Add(m_savechanges)
        Controls.Add(m_split)
        Controls.Add(m_status)
        m_quickaccess.AddButton("updatewizard", "Sicherung und Update", My.Resources.ico_database)
        m_quickaccess.AddButton("updatewizardold", "Update (alter Assistent)", My.Resources.ico_database_schema)
        m_quickaccess.AddButton("exportexcel", "Zu Excel exportieren", My.Resources.png_16_document_data)
        m_quickaccess.AddButton("print", "Drucken", My.Resources.png_16_paper)
        Controls.Add(m_quickaccess)
        AddHandler m_tree.DrawNode, Sub(sender, e) e.DrawDefault = True
        AddHandler m_tree.AfterSelect, Sub(sender, e) ShowFolder(m_root.FindFolder(e.Node.Name))
    End Sub

    ''' <summary>
    ''' Builds the navigation tree from the database's navigation table, with FolderRoot at its top.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Dim p As New SortedList From {{"id", 0}, {"title", My.Application.ContentDatabase.DatabaseName}, {"key", "root"}, {"icon", 0}}
        m_root = New FolderRoot(p, "")
        Using navtree As CERPSqlDataObject = My.Application.ContentDatabase.Database_GetNavTree()
            m_root.LoadSubfolders(GetType(Folder).Namespace, navtree)
        End Using
        m_root.CreateTree(m_tree, Nothing)
        m_tree.SelectedNode = m_tree.Nodes(0)
        m_root.ShowContent()
    End Sub

    ''' <summary>
    ''' Hides the folder shown so far, shows the chosen one in the work area and has it read its data.
    ''' </summary>
    Public Sub ShowFolder(folder As FolderBase)
        If folder Is Nothing OrElse folder Is Workplace.CurrentFolder Then Return
        Cursor = Cursors.WaitCursor
        If Workplace.CurrentFolder IsNot Nothing Then Workplace.CurrentFolder.Hide()
        For Each area As Workplace.UserInterfaceAreas In [Enum].GetValues(GetType(Workplace.UserInterfaceAreas))
            If area <> Workplace.UserInterfaceAreas.Client1 AndAlso area <> Workplace.UserInterfaceAreas.Content Then Workplace.InterfaceStatus(area, False)
        Next
        Workplace.CurrentFolder = folder
        folder.SetFolderHost(Workplace)
        If TypeOf folder Is FolderListEditableDatabaseTable Then CType(folder, FolderListEditableDatabaseTable).LookupManager = m_lookupmanager
        folder.Show()
        folder.ShowData()
        Cursor = Cursors.Default
        If TypeOf folder Is FolderExit Then ExitApplication(CType(folder, FolderExit))
    End Sub

    ''' <summary>
    ''' "Beenden": the exit panel shows each step of the shutdown, then the main window closes, which ends the program.
    ''' </summary>
    Private Sub ExitApplication(folder As FolderExit)
        ' the folder shown before was closed when this one was chosen; the tree takes no more choices
        folder.SetExitMessage("Die Ordner werden geschlossen...")
        m_tree.Enabled = False
        folder.SetExitMessage("Die Verbindung zur Datenbank wird getrennt...")
        My.Application.ContentDatabase.Dispose()
        SqlClient.SqlConnection.ClearAllPools()
        folder.SetExitMessage(My.Application.Info.ProductName & " wird beendet.")
        ' closed once the tree's event that chose the folder is over
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    ''' <summary>
    ''' The quick access bar opens the update wizards (both work on the connected content database), and exports or
    ''' prints the list of the folder shown.
    ''' </summary>
    Private Sub QuickAccess_ButtonClick(key As String) Handles m_quickaccess.ButtonClick
        Select Case key
            Case "updatewizard" : Dim wizard As New WinUpdateWizard ' shows itself
            Case "updatewizardold" : Call New WinUpdateWizardOld().Show(Me)
            Case "exportexcel"
                Dim export As IFolderExportExcel = TryCast(Workplace.CurrentFolder, IFolderExportExcel)
                If export IsNot Nothing AndAlso export.CanExport Then export.ExportExcel()
            Case "print"
                Dim print As IFolderPrint = TryCast(Workplace.CurrentFolder, IFolderPrint)
                If print Is Nothing OrElse Not print.CanPrint Then Return
                Using preview As New PrintPreviewDialog With {.Document = print.Print_GetDocument()}
                    preview.ShowDialog(Me)
                End Using
                print.Print_DisposeDocument()
        End Select
    End Sub

    ''' <summary>
    ''' A folder's command that no folder handled.
    ''' </summary>
    Public Sub SendCommand(cmd As String, folderID As String)
        CERPTracing.GetInstance.Trace("WinMain: Der Befehl '" & cmd & "' des Ordners " & folderID & " wird von keinem Ordner ausgeführt.", CERPTracing.TraceLevels.Verbose, 1, False)
    End Sub

    ''' <summary>
    ''' Shows the state of a folder's background read in the status bar; a read error is shown to the user.
    ''' </summary>
    Public Sub AsyncFolderReadCallback(status As FolderBase.FolderStatus, ex As Exception)
        If InvokeRequired Then
            BeginInvoke(New Action(Of FolderBase.FolderStatus, Exception)(AddressOf AsyncFolderReadCallback), status, ex)
            Return
        End If
        Select Case status
            Case FolderBase.FolderStatus.StartReading : SetLeftStatusText("statusread", "Daten werden gelesen...")
            Case FolderBase.FolderStatus.EndReading : SetLeftStatusText("statusread", "")
            Case FolderBase.FolderStatus.DatabaseError : ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.MessageBox, "Die Daten des Ordners konnten nicht gelesen werden.", "Fehler", True)
        End Select
    End Sub

    Public Sub ShowSaveChanges()
        m_savechanges.Visible = True
    End Sub

    Public Sub HideSaveChanges()
        m_savechanges.Visible = False
    End Sub

#Region "IMainStatusHost"

    Public Function IsCreated() As Boolean Implements IMainStatusHost.IsCreated
        Return IsHandleCreated
    End Function

    Public Function GetLeftStatusText(key As String) As String Implements IMainStatusHost.GetLeftStatusText
        Return If(m_statustexts.ContainsKey(key), m_statustexts(key).Text, "")
    End Function

    ''' <summary>
    ''' Each key has a field of its own at the left of the status bar.
    ''' </summary>
    Public Sub SetLeftStatusText(key As String, text As String) Implements IMainStatusHost.SetLeftStatusText
        If Not m_statustexts.ContainsKey(key) Then
            m_statustexts(key) = New ToolStripStatusLabel
            m_status.Items.Insert(m_statustexts.Count - 1, m_statustexts(key))
            ' Mono's status strip lays its fields out in a table whose columns are made only by its own layout
            m_status.PerformLayout()
        End If
        m_statustexts(key).Text = text
    End Sub

    Public Sub OnDatabaseStatusChanged(state As CERPSqlDatabase.ServerState) Implements IMainStatusHost.OnDatabaseStatusChanged
        SetLeftStatusText("statusdatabase", If(state = CERPSqlDatabase.ServerState.Connected, "", state.ToString))
    End Sub

#End Region

End Class

' Lists the change-tracking modules with a state worked out from the database, shows them in a
' grid, and runs per-table SQL scripts for the selected module on a background thread. ReadData
' fills m_dt_modules from the module value list and computes each state through GetModuleState.
' ReadDataFinished then binds that table to the grid and reselects CurrentModule by its key. The
' four action methods each start a thread that runs PerformCurrentModuleThread, which reports
' progress, log text, finish or error through a StatusCallback. Every action reads CurrentModule,
' so it must be set before one is started.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem.Data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports System.Threading

Public Class FolderChangeTrackingAdministration   'Must inherit from class "Folder" (Folders\Main\Folder.vb)
    Inherits Folder
    Private m_panel As FolderChangeTrackingAdministrationPanel
    ''' <summary>
    ''' Rebuilt on each ReadData and bound to the grid in ReadDataFinished, with the columns id,
    ''' modulekey, modulename and state.
    ''' </summary>
    Private m_dt_modules As DataTable   'Must be defined here, for further processing in INSERT module
    ''' <summary>
    ''' PerformCurrentModuleThread uses its ModuleKey. If it is Nothing there, the exception is
    ''' caught and reported through the callback as an error.
    ''' </summary>
    Private m_currentmodule As ModuleData = Nothing
    ''' <summary>
    ''' True only while ReadDataFinished rebinds the grid and reselects the current row. It is
    ''' exposed through ReadDataFinishedActive.
    ''' </summary>
    Private m_readdatafinishedactive As Boolean = False
    ReadOnly Property FolderPanel() As FolderChangeTrackingAdministrationPanel
        Get
            Return m_panel
        End Get
    End Property
    ReadOnly Property ReadDataFinishedActive() As Boolean
        Get
            Return m_readdatafinishedactive
        End Get
    End Property
    Property CurrentModule() As ModuleData
        Get
            Return m_currentmodule
        End Get
        Set(ByVal value As ModuleData)
            m_currentmodule = value
        End Set
    End Property
    '------------------------------------------------------------------------------------
    'TASK: Is called when the folder is created. Performs all operations as opening the module. 
    '      DO NOT CREATE NEW THREADS, OR HANDLE ANY THING, JUST CONSTRUCT THE FOLDER !
    Public Sub New(ByVal Parameters As SortedList, ByVal folderfilter As String)
        MyBase.New(Parameters, folderfilter)
    End Sub
    '------------------------------------------------------------------------------------
    'TASK: To set the appearance and visibility of the folder.
    'HOW : Folder menu bar and the shortcut buttons for the ribbon line.
    Protected Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)
        Quavitix.CERP.LibSystem.CERPAppearance.Set(m_panel, False)
    End Sub
    '------------------------------------------------------------------------------------
    'TASK: Setting the interface, adding panels and captions...
    Protected Overrides Sub SetInterface()
        With m_MainUserInterface
            .InterfaceAdd(Workplace.UserInterfaceAreas.Client1, m_panel)
            .InterfaceCaption(Workplace.UserInterfaceAreas.Content, FolderTitle)
            .InterfaceCaption(Workplace.UserInterfaceAreas.Client1, If(Parameters.ContainsKey("clienttitle"), Parameters("clienttitle").ToString(), FolderTitle))
            .InterfaceStatus(Workplace.UserInterfaceAreas.Client1, True)    'Display Client1 panel
        End With
    End Sub
    '------------------------------------------------------------------------------------
    'TASK: Set Control data and handle events
    Protected Overrides Sub OnCreateControls()
        Dim objcol As GridEXColumn
        MyBase.OnCreateControls()

        ' The panel and its grid columns are built only once. Later calls keep the existing panel.
        If m_panel Is Nothing Then

            m_panel = New FolderChangeTrackingAdministrationPanel
            m_panel.Folder = Me

            With m_panel
                With .gridChangeTrackingModules
                    .FilterMode = FilterMode.None
                    .RootTable.RowHeight = 23
                    ' modulekey stays hidden but must exist, because ReadDataFinished searches
                    ' this column to reselect CurrentModule.
                    .AddHiddenColumn("id")
                    .AddHiddenColumn("modulekey")
                    .SelectionMode = SelectionMode.SingleSelection
                    objcol = .AddColumn("modulename", "Modulname", 300)
                    objcol.Image = My.Resources.png_16_database_schema
                    ' Shows the integer value of ModuleStates stored in the state column, from 0
                    ' to 3.
                    objcol = .AddColumn("state", "Status", 100)
                    .RootTable.SortKeys.Add("modulename")
                End With
            End With

        End If

    End Sub
    '------------------------------------------------------------------------------------
    'TASK: Reading data out of database. 
    'HOW:  DO NOT CREATE NEW THREADS!!! 
    Public Overrides Sub ReadData()
        MyBase.ReadData()
        ' Disposes the previous table before building a new one, so each read fully replaces the
        ' grid contents.
        Memory.DisposeObject(m_dt_modules)
        m_dt_modules = New DataTable
        m_dt_modules.Columns.Add(New DataColumn("id", GetType(Integer)))
        m_dt_modules.Columns.Add(New DataColumn("modulekey", GetType(String)))
        m_dt_modules.Columns.Add(New DataColumn("modulename", GetType(String)))
        m_dt_modules.Columns.Add(New DataColumn("state", GetType(Integer)))

        ' The same data object is handed to GetModuleState, which reads the module's tables from
        ' result table index 1. That is why the object stays open for the whole loop.
        Using db_do As CERPSqlDataObject = GetDatabase.GetData("cerp_admin.xsel_valuelist_ct_modules")
            For Each module_row As DataRow In db_do.GetFirstTableSelect("", "modulename")
                ' Each call runs two existence queries per table of the module. A module with five
                ' tables costs ten extra round trips.
                Dim state As ModuleStates = GetModuleState(db_do, module_row)
                Dim newrow As DataRow = m_dt_modules.NewRow
                newrow("id") = module_row("id")
                newrow("modulekey") = module_row("modulekey")
                newrow("modulename") = module_row("modulename")
                newrow("state") = state
                m_dt_modules.Rows.Add(newrow)
            Next
        End Using

    End Sub
    ''' <summary>
    ''' Stored as its integer value in the state column of m_dt_modules.
    ''' </summary>
    Public Enum ModuleStates
        Inactive = 0
        Active = 1
        Active_Hold = 2
        Active_Partially = 3
    End Enum
    ''' <summary>
    ''' A snapshot of one module that loads its name and state once, in the constructor. The state
    ''' is not refreshed after an action runs.
    ''' </summary>
    Public Class ModuleData
        Property Folder() As FolderChangeTrackingAdministration
        Property ModuleKey() As String
        Property ModuleName() As String
        Property State() As ModuleStates

        Public Sub New(ByVal fldr As FolderChangeTrackingAdministration, ByVal key As String)
            ModuleKey = key
            Using db_do As CERPSqlDataObject = fldr.GetDatabase.GetData("cerp_admin.xsel_valuelist_ct_modules")
                ' The key is placed inside a quoted filter expression on the module rows.
                Dim dr As DataRow = db_do.GetFirstTableRow("modulekey='" & key & "'")
                ModuleName = dr("modulename").ToString
                State = fldr.GetModuleState(db_do, dr)
            End Using
        End Sub
    End Class
    ''' <summary>
    ''' Counts, over the module's tables from result table 1, how many ct tables and how many
    ''' triggers exist, then maps the counts to a state. For three tables: 3 tables and 3 triggers
    ''' give Active, 3 tables and 1 trigger give Active_Hold, 2 tables and 3 triggers give
    ''' Active_Partially, and 0 and 0 give Inactive. A module with no listed tables has all counts
    ''' at zero and so is Inactive.
    ''' </summary>
    Private Function GetModuleState(ByVal do_d As CERPSqlDataObject, ByVal module_row As DataRow) As ModuleStates
        Dim state As ModuleStates = ModuleStates.Inactive

        Dim cnt_ct_tables_all As Integer = 0
        Dim cnt_ct_tables_existing As Integer = 0
        Dim cnt_all_triggers_existing As Integer = 0
        Dim ct_table_schema_qname As String
        Dim ct_table_trigger_qname As String
        For Each drow As DataRow In do_d.GetTableSelect(1, "modulekey='" & module_row("modulekey").ToString & "'")
            Dim table_schema As String = drow("tableschema").ToString
            Dim table_name As String = drow("tablename").ToString
            ' The tracking table and its trigger are found only by these derived names:
            ' ct.<schema>_<table>_ct and <schema>.<table>_ct_0531.
            ct_table_schema_qname = "ct." & table_schema & "_" & table_name & "_ct"
            ct_table_trigger_qname = table_schema & "." & table_name & "_ct_0531"
            cnt_ct_tables_all += 1        ' increment number of all tracking tables 
            ' Single quotes are doubled so the name stays one quoted string literal in the exec
            ' statement.
            Using do_2 As CERPSqlDataObject = GetDatabase.GetData("exec cerp_admin.gettableexists '" & ct_table_schema_qname.Replace("'", "''") & "'")
                ' False is passed as the fallback, so a missing or unconvertible value counts as
                ' not existing.
                Dim table_exists As Boolean = Conv.ToBool(do_2.GetFirstTableValue("table_exists"), False)

                Using do_3 As CERPSqlDataObject = GetDatabase.GetData("exec cerp_admin.gettriggerexists '" & ct_table_trigger_qname.Replace("'", "''") & "'")
                    Dim trigger_exists As Boolean = Conv.ToBool(do_3.GetFirstTableValue("trigger_exists"), False)
                    If table_exists Then
                        cnt_ct_tables_existing += 1
                    End If
                    If trigger_exists Then
                        cnt_all_triggers_existing += 1
                    End If
                End Using
            End Using
        Next
        If cnt_ct_tables_existing = 0 And cnt_all_triggers_existing = 0 Then
            state = ModuleStates.Inactive
        Else
            If cnt_ct_tables_existing = cnt_ct_tables_all And cnt_all_triggers_existing = cnt_ct_tables_all Then
                state = ModuleStates.Active
            Else
                ' Reached only when the two counts are not both complete. All tables existing here
                ' means some triggers are missing.
                If cnt_ct_tables_existing = cnt_ct_tables_all And cnt_all_triggers_existing <> cnt_ct_tables_all Then
                    state = ModuleStates.Active_Hold
                Else
                    state = ModuleStates.Active_Partially
                End If
            End If
        End If
        Return state
    End Function
    '------------------------------------------------------------------------------------
    'TASK: Is called when the folder data are read. After Base class ReadData and ReadDataFinished
    'HOW:  USE THIS AREA TO BIND DATATABLES and so on. THIS IS THE MAIN ENTRY FOR gui!!!
    Public Overrides Sub ReadDataFinished()
        MyBase.ReadDataFinished()
        ' The empty-grid text says the function is not licensed, because an empty module list is
        ' treated as no licence.
        m_panel.gridChangeTrackingModules.BuiltInTexts(GridEXBuiltInText.EmptyGridInfo) = "Diese Funktion ist nicht lizensiert"
        m_readdatafinishedactive = True
        Dim selectedkey As String = ""
        ' The key is captured before rebinding, because binding a new table resets the grid's
        ' current row.
        If Not CurrentModule Is Nothing Then selectedkey = Conv.ToString(CurrentModule.ModuleKey, "")

        m_panel.gridChangeTrackingModules.SetDataBinding(m_dt_modules, "")
        ' A fresh BindingContext keeps the position from the previous table from being carried
        ' over to the new one.
        m_panel.gridChangeTrackingModules.BindingContext = New BindingContext

        ' Moves the grid to the row whose modulekey equals the previously selected key, if that
        ' row is still present.
        If selectedkey.Length > 0 Then m_panel.gridChangeTrackingModules.Find(m_panel.gridChangeTrackingModules.RootTable.Columns("modulekey"), ConditionOperator.Equal, selectedkey)

        m_readdatafinishedactive = False

        ' Select without a filter returns all rows. Any row uncovers the grid; none shows the
        ' licence label instead.
        If m_dt_modules.Select.Length > 0 Then
            m_panel.PanelCover.Hide()
        Else
            m_panel.lblLicense.Show()
        End If

    End Sub
    '------------------------------------------------------------------------------------
    'TASK: Disposes all folder controls instantiated in the OnCreateControls Method.
    Protected Overrides Sub OnDisposeControls()
        MyBase.OnDisposeControls()
        Memory.DisposeObject(m_panel)
    End Sub

    ''' <summary>
    ''' The action argument is one of "progress", "log", "finished" or "error". prg is a percentage
    ''' only for "progress".
    ''' </summary>
    Public Delegate Sub StatusCallback(ByVal action As String, ByVal prg As Double, ByVal txt As String)
    ''' <summary>
    ''' Returns at once. The callback is invoked on the worker thread, not on the thread that called
    ''' this method. As a background thread, it does not keep the process alive.
    ''' </summary>
    Public Sub ActivateCurrentModule(callback As StatusCallback)
        Dim thread As New Thread(
        Sub()
            PerformCurrentModuleThread("activate", callback)
        End Sub)

        thread.IsBackground = True
        thread.Name = "ActivateCurrentModule"
        thread.Start()


    End Sub
    ''' <summary>
    ''' Runs the "deactivate" script set for every table of CurrentModule on a background thread.
    ''' </summary>
    Public Sub DeactivateCurrentModule(callback As StatusCallback)

        Dim thread As New Thread(
           Sub()
               PerformCurrentModuleThread("deactivate", callback)
           End Sub)

        thread.IsBackground = True
        thread.Name = "DeactivateCurrentModule"
        thread.Start()

    End Sub
    ''' <summary>
    ''' Runs the "deactivate_trigger" script set for every table of CurrentModule on a background
    ''' thread.
    ''' </summary>
    Public Sub DeactivateCurrentModuleTrigger(callback As StatusCallback)
        Dim thread As New Thread(
           Sub()
               PerformCurrentModuleThread("deactivate_trigger", callback)
           End Sub)

        thread.IsBackground = True
        thread.Name = "DeactivateCurrentModuleTrigger"
        thread.Start()
    End Sub
    ''' <summary>
    ''' Runs the "optimizenotforreplication" script set for every table of CurrentModule on a
    ''' background thread.
    ''' </summary>
    Public Sub OptimizeCurrentModuleNotForReplication(callback As StatusCallback)
        Dim thread As New Thread(
          Sub()
              PerformCurrentModuleThread("optimizenotforreplication", callback)
          End Sub)

        thread.IsBackground = True
        thread.Name = "OptimizeCurrentModuleNotForReplication"
        thread.Start()
    End Sub

    ''' <summary>
    ''' For each table of the module, this loads the script chosen by action and fills in schema and
    ''' table. It then runs the script batch by batch, reporting through the callback as it goes.
    ''' </summary>
    Private Sub PerformCurrentModuleThread(ByVal action As String, callback As StatusCallback)

        Try
            Using do_tables As CERPSqlDataObject = GetDatabase.GetData("cerp_admin.xsel_valuelist_ct_modules")
                Dim tables As DataRow() = do_tables.GetTableSelect(1, "modulekey='" & CurrentModule.ModuleKey & "'")
                Dim progress As Double = 0
                Dim c As Integer = 0
                Dim max As Integer = tables.Length

                For Each tbl As DataRow In tables
                    c += 1
                    ' Progress is the share of tables started so far. With four tables it reports
                    ' 25, 50, 75 and 100. With no tables the loop never runs and only "finished"
                    ' is sent.
                    progress = c / max * 100

                    callback.Invoke("progress", progress, "Bearbeite Tabelle '" & tbl("tableschema").ToString & "." & tbl("tablename").ToString & "'")


                    Dim tableschema As String = tbl("tableschema").ToString
                    Dim tablename As String = tbl("tablename").ToString
                    Dim sql As String = ""
                    Select Case action
                        Case "activate"
                            ' The resource scripts contain {SCHEMA} and {TABLE} placeholders,
                            ' which are replaced below.
                            sql = My.Resources.EnableChangeTracking
                        Case "deactivate"
                            sql = My.Resources.DisableChangeTracking
                        Case "deactivate_trigger"
                            sql = My.Resources.DisableChangeTrackingTrigger
                        Case "optimizenotforreplication"
                            sql = My.Resources.AlterChangeTrackingNotForReplication_sql
                    End Select
                    sql = sql.Replace("{SCHEMA}", tableschema)
                    sql = sql.Replace("{TABLE}", tablename)
                    ' GO is a batch separator and not a SQL statement, so the script is cut at
                    ' each GO followed by CRLF. Each batch is executed on its own.
                    Dim sqlcodes As String() = sql.Split(New String() {"GO" & vbCrLf}, StringSplitOptions.None)
                    For Each sqlcode As String In sqlcodes
                        callback.Invoke("progress", progress, ".")
                        ' A failing batch is only logged. The remaining batches and tables still
                        ' run, and the table still ends with " OK".
                        Try
                            GetDatabase.ExecuteCommand(sqlcode)
                        Catch ex As Exception
                            callback.Invoke("log", 0, vbCrLf & "ERROR: " & ex.Message & " Fehler bei SQl-Befehl " & sqlcode)
                        End Try
                    Next
                    callback.Invoke("progress", progress, " OK" & vbCrLf)

                Next
                ' Sent only after every table has been processed without an uncaught exception.
                callback.Invoke("finished", 0, "")
            End Using
        Catch ex As Exception
            callback.Invoke("log", 0, vbCrLf & "ERROR: " & ex.Message)
            callback.Invoke("error", 0, ex.Message)
        End Try

    End Sub

End Class

' A combo box user control whose entries come from a stored procedure, called with the control's
' identifier and the fixed object type "combobox". Assigning Database, directly or through
' InitializeDatabase, loads the list, and OnLoad loads it again outside design mode. When the box
' loses focus, typed text that is not yet in the list is added as a row to the shared data object,
' written back, and the list is reloaded with the typed text put back. A context-menu command
' opens a grid dialog on the same data object for editing the entries.
Imports System.Drawing.Drawing2D
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.DataClasses
Imports Janus.Windows
Imports Janus.Windows.EditControls
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars

Namespace CERP.LibControls

    Partial Public Class IntelligentComboBox
        Implements IUseDatabase

        ''' <summary>
        ''' The inner text box gets an empty ContextMenu, so it shows no menu entries of its own.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            'Context Menü für Combobox anzeigen
            Me.cmbComboBox.TextBox.ContextMenu = New ContextMenu()
        End Sub

#Region "Events"

        ''' <summary>
        ''' Raised only from SelectedIndexChanged, so typing alone does not raise it.
        ''' </summary>
        Public Event TxtTextChanged()

#End Region

        ''' <summary>
        ''' Passed as the second procedure argument and written to the objecttype column of each new
        ''' row.
        ''' </summary>
        Private Const m_objecttype As String = "combobox"

        ''' <summary>
        ''' Holds the latest procedure result and is replaced on every reload; StoreData adds rows
        ''' to it and the edit dialog is built on it.
        ''' </summary>
        Private m_data As CERPSqlDataObject
        Private m_database As CERPSqlDatabase
        Private m_dropDownList As GridEXDropDown
        Private m_identifier As String = ""
        ''' <summary>
        ''' When False, StoreData does nothing: typed text is neither saved nor followed by a
        ''' reload.
        ''' </summary>
        Private m_isUpdateable As Boolean = True
        ''' <summary>
        ''' A new value takes effect only at the next LoadComboList, because the setter does not
        ''' reload.
        ''' </summary>
        Private m_storedListProcedure As String = "global.sel_intelligent_lists"


        Public Property ComboDataColumn() As String
            Get
                Return cmbComboBox.DataColumn.ToString
            End Get
            Set(ByVal Value As String)
                cmbComboBox.DataColumn = Value
            End Set
        End Property

        Public Property ComboDataTable() As String
            Get
                Return cmbComboBox.DataTable.ToString
            End Get
            Set(ByVal Value As String)
                cmbComboBox.DataTable = Value
            End Set
        End Property

        Public Property ComboIsUpdateable() As Boolean
            Get
                Return m_isUpdateable
            End Get
            Set(ByVal Value As Boolean)
                m_isUpdateable = Value
            End Set
        End Property

        Public Property ComboListProcedure() As String
            Get
                Return m_storedListProcedure
            End Get
            Set(ByVal Value As String)
                m_storedListProcedure = Value
            End Set
        End Property


        Public Property Database() As CERPSqlDatabase
            Get
                Database = m_database
            End Get
            Set(ByVal Value As CERPSqlDatabase)
                ' The setter reloads at once, so Identifier and ComboListProcedure should be set
                ' before Database; their own setters do not reload.
                m_database = Value
                LoadComboList()
            End Set
        End Property

        Public Property Identifier() As String
            Get
                Return m_identifier
            End Get
            Set(ByVal Value As String)
                m_identifier = Value
            End Set
        End Property

        Public Overrides Property Text() As String
            Get
                Return cmbComboBox.Text
            End Get
            Set(ByVal Value As String)
                cmbComboBox.Text = Value
            End Set
        End Property

        Public Sub InitializeDatabase(ByVal d As CERPSqlDatabase) Implements IUseDatabase.InitializeDatabase
            Database = d
        End Sub

        ''' <summary>
        ''' Without a database, the display source and appearance are left unchanged and no list is
        ''' loaded.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)

            If m_database Is Nothing Then
                Exit Sub
            End If

            cmbComboBox.DisplaySource = DBComboBox.DisplaySources.DataObject
            CERPAppearance.SetAppearance4Object(CommandManager)

            If Not Me.DesignMode Then
                LoadComboList()
            End If
        End Sub

        Private Sub ComboLostFocus() Handles cmbComboBox.LostFocus
            StoreData()
        End Sub

        Private Sub ExecuteCommand(ByVal sender As Object, ByVal e As CommandEventArgs) Handles ctxCombo.CommandClick
            Dim key As String = e.Command.Key

            Try
                Select Case key
                    Case "editlist"

                        cmbComboBox.Text = ""

                        Dim cols As New List(Of ColumnPair)
                        cols.Add(New ColumnPair("combo_key", "Key", 0, "", EditType.NoEdit, False, m_identifier, ColumnBoundMode.Unbound))
                        cols.Add(New ColumnPair("value", "Wert", 0, "", EditType.NoEdit, True, "", ColumnBoundMode.Bound))

                        ' The dialog edits the same rows as m_data, so its changes work on the
                        ' data the combo list was loaded from.
                        Dim win As New WinEditGridEx(m_data, cols)
                        win.Caption = "Einträge bearbeiten"
                        win.IsWithDeleteColumn = True
                        win.grid.RowHeaders = InheritableBoolean.True
                        win.grid.AllowAddNew = InheritableBoolean.True
                        win.grid.NewRowPosition = NewRowPosition.BottomRow
                        ' Only an OK result changes the selection, to the value the dialog reports
                        ' as current.
                        If win.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            cmbComboBox.SelectedValue = win.CurrentValue
                        End If

                    Case Else
                        Exit Sub
                End Select

            Catch ex As Exception
                ' Errors are shown to the user and not rethrown, so the control stays usable.
                CERPException.Show(ex, False, Nothing)
            End Try

        End Sub

        Private Sub LoadComboList()
            If m_database Is Nothing Or Me.DesignMode Then
                Exit Sub
            End If

            ' Single quotes in the identifier are doubled so that it stays one SQL string literal:
            ' an identifier O'Neil gives exec global.sel_intelligent_lists 'O''Neil','combobox'.
            m_data = m_database.GetData("exec " & m_storedListProcedure & " '" & Replace(m_identifier, "'", "''") & "','" & m_objecttype & "'", Nothing, "list", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)

            cmbComboBox.Items.Clear()

            Dim txt As String = "exec " & m_storedListProcedure & " '" & Replace(m_identifier, "'", "''") & "','" & m_objecttype & "'"
            m_data = m_database.GetData(txt, Nothing, "list", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
            ' Each row's value column becomes one item, and the items are sorted afterwards, not
            ' kept in procedure order.
            Dim rowEnum As IEnumerator = m_data.Dataset.Tables(0).Rows.GetEnumerator()
            Dim row As DataRow
            Do While rowEnum.MoveNext()
                row = CType(rowEnum.Current, DataRow)
                cmbComboBox.Items.Add(row("value"))
            Loop

            cmbComboBox.Items.Sort()
        End Sub


        Private Sub StoreData()
            ' Runs on LostFocus, so it has nothing to do before a list has been loaded.
            If m_database Is Nothing Or m_data Is Nothing Then
                Exit Sub
            End If

            Dim neueAuswahl As String = ""
            If m_isUpdateable Then
                Dim insert As Boolean = True
                Dim rowEnum As IEnumerator = m_data.Dataset.Tables(0).Rows.GetEnumerator()
                Dim row As DataRow
                ' Every row is checked; one matching value is enough to prevent an insert.
                Do While rowEnum.MoveNext()
                    row = CType(rowEnum.Current, DataRow)
                    If cmbComboBox.Text = Conv.ToString(row("value"), "") Then
                        insert = False
                    End If
                Loop

                ' Kept because LoadComboList clears Items, and the text is restored after the
                ' reload.
                neueAuswahl = cmbComboBox.Text

                ' Empty text is never stored. For example, with the rows Red and Blue, typing
                ' Green adds a row with the identifier, "combobox" and Green, while typing Red
                ' adds nothing.
                If insert And cmbComboBox.Text <> "" Then
                    Dim newRow As DataRow = m_data.Dataset.Tables(0).NewRow()
                    newRow("identifier") = m_identifier
                    newRow("objecttype") = m_objecttype
                    newRow("value") = cmbComboBox.Text

                    m_data.Dataset.Tables(0).Rows.Add(newRow)
                    ' Writes the new row back through the data object before the list is fetched
                    ' again.
                    m_data.Update()
                End If

                LoadComboList()
                cmbComboBox.Text = neueAuswahl
            End If
        End Sub

        Private Sub cmbComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComboBox.SelectedIndexChanged
            RaiseEvent TxtTextChanged()
        End Sub

        ''' <summary>
        ''' Left empty, so a value list passed in through the interface is ignored.
        ''' </summary>
        Public Sub InitializeValueList(ByVal vl As CERPSqlDataObject) Implements IUseDatabase.InitializeValueList

        End Sub
    End Class

End Namespace

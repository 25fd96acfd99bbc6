' Supplies a combo edit box whose autocomplete suggestions come from a stored procedure keyed by
' the identifier, and lets users add to that list. Assigning a database through Database,
' Initialize or InitializeDatabase runs LoadComboList. That method refetches the rows into m_data
' and rebuilds the suggestions, and OnLoad does the same once a database is set. When focus leaves
' the box, StoreData saves typed text that is not yet in m_data and then reloads. The button opens
' a grid dialog over the same m_data for editing entries.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Types
Imports Quavitix.CERP.LibSystem.DataClasses
Imports Janus.Windows

Namespace CERP.LibControls
Public Class IntelligentEditBox
    Implements IUseDatabase

    ''' <summary>
    ''' Written into the objecttype column of rows that StoreData inserts, and passed as the second
    ''' procedure argument.
    ''' </summary>
    Private Const m_objecttype As String = "editbox"

    Private m_data As CERPSqlDataObject
    Private m_database As CERPSqlDatabase
    Private m_listOfTexts As AutoCompleteStringCollection

    Private m_identifier As String = ""

    ' Updatable
    Private m_isUpdateable As Boolean = True
    ''' <summary>
    ''' Called with two string arguments, the identifier and 'editbox', and expected to return rows
    ''' with identifier, objecttype and value columns.
    ''' </summary>
    Private m_storedListProcedure As String = "global.sel_intelligent_lists"


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Property Database() As CERPSqlDatabase
        Get
            Return m_database
        End Get
        Set(ByVal value As CERPSqlDatabase)
            m_database = value
            ' Reloads at once with the current identifier, so set EditBoxKey or Identifier before
            ' assigning the database, or the list is fetched for the old key.
            LoadComboList()
        End Set
    End Property

    ''' <summary>
    ''' Shares m_identifier with Identifier, so both properties read and write the same key.
    ''' </summary>
    Public Property EditBoxKey() As String
        Get
            Return m_identifier
        End Get
        Set(ByVal value As String)
            m_identifier = value
        End Set
    End Property

    Public Property EditBoxProcedure() As String
        Get
            Return m_storedListProcedure
        End Get
        Set(ByVal value As String)
            m_storedListProcedure = value
        End Set
    End Property

    Public Property Identifier() As String
        Get
            Return m_identifier
        End Get
        Set(ByVal value As String)
            Me.m_identifier = value
        End Set
    End Property

    Public Property IsUpdatable() As Boolean
        Get
            Return m_isUpdateable
        End Get
        Set(ByVal value As Boolean)
            m_isUpdateable = value
        End Set
    End Property

    Public Sub Initialize(ByVal database As CERPSqlDatabase)
        Me.m_database = database
        LoadComboList()
    End Sub

    Public Sub InitializeDatabase(ByVal d As LibDatabase.Sql.CERPSqlDatabase) Implements IUseDatabase.InitializeDatabase
        Database = d
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        If Not m_database Is Nothing Then
            If Not Me.DesignMode Then
                Me.m_listOfTexts = New AutoCompleteStringCollection
                ' Loads the objects meta data
                m_data = m_database.GetData("exec " & m_storedListProcedure & " '" & Replace(m_identifier, "'", "''") & "','editbox'", Nothing, "list")
                LoadComboList()
            End If
        End If
    End Sub

    Private Sub ComboLostFocus() Handles cmbEditBox.LostFocus
        StoreData()
    End Sub

    Private Sub EditBoxButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmbEditBox.ButtonClick
        Try
            ' The box is cleared before the dialog opens, so it stays empty if the dialog is not
            ' confirmed with OK.
            cmbEditBox.Text = ""
            Dim cpl As New List(Of ColumnPair)
            ' The unbound key column defaults to m_identifier, so rows added in the grid belong to
            ' this box's list.
            cpl.Add(New ColumnPair("identifier", "Key", , , , , m_identifier, GridEX.ColumnBoundMode.Unbound))
            cpl.Add(New ColumnPair("value", "Wert", , , , True))
            Dim d As New WinEditGridEx(m_data, cpl)
            d.Caption = "Einträge bearbeiten"
            d.IsWithDeleteColumn = True

            d.grid.RowHeaders = GridEX.InheritableBoolean.True
            d.grid.AllowAddNew = GridEX.InheritableBoolean.True
            d.grid.NewRowPosition = GridEX.NewRowPosition.BottomRow

            ' Grid edits act on m_data itself, and only on OK is the dialog's current value copied
            ' into the box.
            If d.ShowDialog = DialogResult.OK Then
                cmbEditBox.Text = d.CurrentValue
            End If
        Catch ex As Exception
            CERPException.Show(ex)
        End Try
    End Sub

    Private Sub LoadComboList()
        If Not m_database Is Nothing Then
            If m_listOfTexts Is Nothing Then
                m_listOfTexts = New AutoCompleteStringCollection
            Else
                m_listOfTexts.Clear()
            End If

            ' Loads the objects meta data
            Dim strSql As String = "exec " & m_storedListProcedure & " '" & Replace(m_identifier, "'", "''") & "','editbox'"
            ' The old data object is disposed only after the new one is fetched, so m_data is
            ' never left pointing at a disposed object.
            Dim oldData As CERPSqlDataObject = m_data
            m_data = m_database.GetData(strSql, Nothing, "list")
            If Not oldData Is Nothing Then oldData.Dispose()

            For Each r As DataRow In m_data.Dataset.Tables(0).Rows
                m_listOfTexts.Add(Conv.ToString(r("value"), ""))
            Next
            With cmbEditBox
                .AutoCompleteCustomSource = Me.m_listOfTexts
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
            End With
        End If
    End Sub

    Private Sub StoreData()

        If Not m_database Is Nothing And Not m_data Is Nothing Then
            ' When IsUpdatable is False, typed text is neither saved nor followed by a list
            ' reload.
            If Me.m_isUpdateable Then
                ' Each row's value is compared with the text, for example with rows A and B,
                ' typing C inserts a row, while typing A inserts nothing.
                Dim isNew As Boolean = True
                For Each r As DataRow In m_data.Dataset.Tables(0).Rows
                    If cmbEditBox.Text = Conv.ToString(r("value"), "") Then
                        isNew = False
                    End If
                Next
                If isNew And cmbEditBox.Text <> "" Then
                    Dim r1 As DataRow = m_data.Dataset.Tables(0).NewRow()
                    r1("identifier") = m_identifier
                    r1("objecttype") = m_objecttype
                    r1("value") = cmbEditBox.Text
                    m_data.Dataset.Tables(0).Rows.Add(r1)
                    ' Writes the new row to the database through the data object.
                    m_data.Update()
                End If

                ' Runs even when nothing was inserted, so the suggestions are refreshed from the
                ' database on every focus loss.
                LoadComboList()
            End If
        End If
    End Sub

    Public Sub InitializeValueList(ByVal vl As CERPSqlDataObject) Implements IUseDatabase.InitializeValueList

    End Sub

End Class
End Namespace

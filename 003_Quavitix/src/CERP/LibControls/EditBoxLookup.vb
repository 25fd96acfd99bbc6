' A read-only edit box that shows a display text looked up in an external database for a key held
' in a bound DataRow. SetDataBinding stores the row, the column names and the external query
' settings, then calls Update. Update reads the row's value column and its companion "_source"
' column, selects the matching external database and takes Text from the first matching row. The
' ellipsis button or F4 opens a selection dialog, and Delete clears the binding; both paths write
' the row, refresh Text, then raise ExternalValueUpdated.
Imports Janus.Windows.GridEX
Imports System.Linq
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql

Namespace CERP.LibControls
Public Class EditBoxLookup
    Inherits EditControls.EditBox

    Public Property OwnValueMember As String
    Public Property OwnDataSourceMember As String
    Public Property OwnDataRow As DataRow
    Public Property ExternalDatabases As CERPSqlExternalDatabaseConnections
    Public Property ExternalDisplayMember As String
    Public Property ExternalAdditionalDisplayMembers As String
    Public Property ExternalValueMember As String
    Public Property ExternalQuery As String


    ''' <summary>
    ''' Raised only after the row has been written and Text refreshed, with the previous
    ''' value-column content and the new one (DBNull after Delete).
    ''' </summary>
    Public Event ExternalValueUpdated(ByVal oldobj As Object, ByVal newvalue As Object)

    Public Sub New()
        Me.ButtonStyle = EditControls.EditButtonStyle.Ellipsis
        Me.ReadOnly = True
        Me.ButtonStyle = EditControls.EditButtonStyle.Ellipsis
    End Sub

    Public Sub SetDataBinding(ByVal ownrow As DataRow, ByVal ownvaluemember As String, Optional ByVal externaldatabases As CERPSqlExternalDatabaseConnections = Nothing, Optional externalquery As String = "", Optional externalvaluemember As String = "", Optional externaldisplaymember As String = "", Optional externaladditionaldisplaymembers As String = "")
        OwnDataRow = ownrow
        Me.OwnValueMember = ownvaluemember
        ' The source column name is always the value column name plus "_source", so binding to
        ' "Customer" needs a "Customer_source" column in the row, or the reads in Update fail.
        OwnDataSourceMember = ownvaluemember + "_source"
        Me.ExternalDatabases = externaldatabases
        Me.ExternalValueMember = externalvaluemember
        Me.ExternalDisplayMember = externaldisplaymember
        Me.ExternalAdditionalDisplayMembers = externaladditionaldisplaymembers
        Me.ExternalQuery = externalquery
        Update()
    End Sub

    Public Overloads Sub Update()
        Dim datasource As String = OwnDataRow.Item(OwnDataSourceMember).ToString
        Dim value As String = OwnDataRow.Item(OwnValueMember).ToString
        ' DBNull in either column converts to an empty string, so a missing source or value blanks
        ' the box without querying any database.
        If (datasource = "") Or (value = "") Then
            Me.Text = ""
        Else
            ' The source column holds a key into ExternalDatabases.Databases, and an unknown key
            ' shows the "not available" text instead of failing.
            If (ExternalDatabases IsNot Nothing) AndAlso ExternalDatabases.Databases.ContainsKey(datasource) Then
                Dim db As CERPSqlDatabase = ExternalDatabases.Databases.Item(datasource)
                ' Each Update fetches a fresh data object for ExternalQuery and disposes it when
                ' done.
                Using objsource As CERPSqlDataObject = db.GetOnlineDataObject(ExternalQuery)
                    ' The filter is the value member, "=", and the raw value, for example "ID=42".
                    ' Only the first matching row supplies the display text.
                    Dim rows As DataRow() = objsource.GetFirstTableSelect(ExternalValueMember + "=" + value)
                    If rows.Length > 0 Then
                        Me.Text = rows(0).Item(ExternalDisplayMember).ToString
                    Else
                        Me.Text = "(externe Daten nicht gefunden)"
                    End If
                End Using
            Else
                Me.Text = "(externe Datenquelle nicht verfügbar)"
            End If
        End If
    End Sub

    Private Sub EditBoxLookup_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ButtonClick
        OnButtonClick()
    End Sub

    Private Sub EditBoxLookup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            OnButtonClick()
        ElseIf e.KeyCode = Keys.Delete Then
            ' The old value is captured before clearing for the event. Clearing both columns makes
            ' Update take the blank branch.
            Dim oldvalue As Object = OwnDataRow.Item(OwnValueMember)
            OwnDataRow.Item(OwnValueMember) = DBNull.Value
            OwnDataRow.Item(OwnDataSourceMember) = DBNull.Value
            Update()
            RaiseEvent ExternalValueUpdated(oldvalue, DBNull.Value)
        End If
    End Sub

    Protected Sub OnButtonClick()
        ' With no databases or no query, nothing happens. The warning appears only when databases
        ' exist but hold no connections.
        If (ExternalDatabases IsNot Nothing) AndAlso (ExternalQuery <> "") Then
            If ExternalDatabases.Connections.Count > 0 Then
                Using dlg As New WinEditBoxLookup
                For Each ckey As String In ExternalDatabases.Connections.Keys
                    Dim connection As CERPSqlExternalDatabaseConnections.Connection = ExternalDatabases.Connections.Item(ckey)
                    ' Each connection is listed by its name, with its dictionary key as the item
                    ' value.
                    dlg.cmbExternalDataSource.Items.Add(connection.ConnectionName, ckey)
                Next
                dlg.EditBoxLookup = Me
                If dlg.ShowDialog(Me.ParentForm) = DialogResult.OK Then
                    Dim oldvalue As Object = OwnDataRow.Item(OwnValueMember)
                    ' Only the value column is taken from the selected grid row, so Update
                    ' resolves it against whatever source key the row already holds.
                    OwnDataRow.Item(OwnValueMember) = dlg.gridLookup.GetRow().Cells(ExternalValueMember).Value
                    Dim newvalue As Object = OwnDataRow.Item(OwnValueMember)
                    ' Text is refreshed before the event is raised, so handlers see the new
                    ' display.
                    Update()
                    RaiseEvent ExternalValueUpdated(oldvalue, newvalue)
                End If
                End Using
            Else
                MessageBox.ShowWarning("Es sind keine externen Datenquellen konfiguriert.", "Warnung")
            End If
        End If
    End Sub
End Class
End Namespace

' Supplies the value lists behind the editable grid of the "accountmapping" folder: result types
' per class, accounts, and class ids per class type. ReloadValueLists loads the three data objects
' and has to run before LookupValue or SelectValue, which read them; DisposeValueLists releases
' them. LookupValue turns a stored code in a grid cell into display text, and SelectValue opens a
' WinSelectDataRow dialog over a filtered list and writes the chosen code back. Any other folder
' key passes through every method without effect.
Imports System.Data
Imports Quavitix.CERP
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql

Public Class LookupManager
    Implements IFolderEditableDatabaseTableLookupManager
    ''' <summary>
    ''' These three value lists live from reload to dispose and are shared by the lookup and
    ''' selection code of the accountmapping folder.
    ''' </summary>
    Private m_do_vl_classes_resulttypes As CERPSqlDataObject
    Private m_do_vl_accounts As CERPSqlDataObject
    Private m_do_vl_classes As CERPSqlDataObject

    Public Sub ReloadValueLists(fldr As Folder, db As CERPSqlDatabase) Implements IFolderEditableDatabaseTableLookupManager.ReloadValueLists
        Select Case fldr.FolderKey
            Case "accountmapping"
                ' Loads all result types, the accounts via the accounting procedure, and the
                ' distinct classtype/classid pairs from the class defaults.
                m_do_vl_classes_resulttypes = db.GetData("select * from cerp_admin.classes_resulttypes")
                m_do_vl_accounts = db.GetData("exec accounting2.xsel_list_accounts")
                m_do_vl_classes = db.GetData("select distinct classtype, classid from cerp_admin.classes_defaults")
        End Select
    End Sub

    Public Sub DisposeValueLists(fldr As Folder) Implements IFolderEditableDatabaseTableLookupManager.DisposeValueLists
        Select Case fldr.FolderKey
            Case "accountmapping"
                Memory.DisposeObject(m_do_vl_classes_resulttypes)
                Memory.DisposeObject(m_do_vl_accounts)
                Memory.DisposeObject(m_do_vl_classes)
        End Select
    End Sub

    Public Sub LookupValue(fldr As Folder, row As Janus.Windows.GridEX.GridEXRow, col As Janus.Windows.GridEX.GridEXColumn) Implements IFolderEditableDatabaseTableLookupManager.LookupValue
        Select Case fldr.FolderKey
            Case "accountmapping"
                LookupAccountMapping(row, col)
        End Select
    End Sub

    Public Sub SelectValue(fldr As Folder, row As Janus.Windows.GridEX.GridEXRow, col As Janus.Windows.GridEX.GridEXColumn) Implements IFolderEditableDatabaseTableLookupManager.SelectValue
        Select Case fldr.FolderKey
            Case "accountmapping"
                SelectAccountMapping(row, col)
        End Select
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted DataTable filter literal: x'y
    ''' becomes x''y inside the quotes.
    ''' </summary>
    Private Shared Function EscapeFilter(value As String) As String
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Column names are compared in lower case, so the casing of the grid's DataMember does not
    ''' matter. Only the cell Text changes, never its Value, and when no list row matches, the text
    ''' is left as it was.
    ''' </summary>
    Private Sub LookupAccountMapping(row As Janus.Windows.GridEX.GridEXRow, col As Janus.Windows.GridEX.GridEXColumn)
        If col.DataMember.ToLower = "resulttype" Then
            Dim sWhere As String
            Dim sClassId As String = Conv.ToString(row.Cells("classid").Value)
            Dim sResultType As String = Conv.ToString(row.Cells("resulttype").Value)
            ' A result type is looked up together with its class, so both columns form the filter;
            ' classid A1 and resulttype R give classid='A1' and resulttype='R'.
            sWhere = "classid='" & EscapeFilter(sClassId) & "' and " & _
                            "resulttype='" & EscapeFilter(sResultType) & "'"
            Dim drs() As DataRow = m_do_vl_classes_resulttypes.GetFirstTableSelect(sWhere)
            If drs.Length > 0 Then
                row.Cells("resulttype").Text = Conv.ToString(drs(0)("name"))
            End If
        ElseIf col.DataMember.ToLower = "accountnumber" Then
            Dim sWhere As String
            Dim sAccount As String = Conv.ToString(row.Cells("accountnumber").Value)
            sWhere = "number='" & EscapeFilter(sAccount) & "'"
            Dim drs() As DataRow = m_do_vl_accounts.GetFirstTableSelect(sWhere)
            If drs.Length > 0 Then
                ' Readable number and name are joined, e.g. number_readable 4711 and name Sales
                ' show as "4711 - Sales", while the cell Value keeps the raw number.
                row.Cells("accountnumber").Text = Conv.ToString(drs(0)("number_readable")) & " - " & _
                                                  Conv.ToString(drs(0)("name"))
            End If
        ElseIf col.DataMember.ToLower = "mappedaccountnumber" Then
            Dim sWhere As String
            ' Uses the same account list and display format as accountnumber, applied to the
            ' mapped account column.
            Dim sAccount As String = Conv.ToString(row.Cells("mappedaccountnumber").Value)
            sWhere = "number='" & EscapeFilter(sAccount) & "'"
            Dim drs() As DataRow = m_do_vl_accounts.GetFirstTableSelect(sWhere)
            If drs.Length > 0 Then
                row.Cells("mappedaccountnumber").Text = Conv.ToString(drs(0)("number_readable")) & " - " & _
                                                  Conv.ToString(drs(0)("name"))
            End If
        ElseIf col.DataMember.ToLower = "classid" Then
            Dim sWhere As String
            Dim sClassId As String = Conv.ToString(row.Cells("classid").Value)
            sWhere = "classid='" & EscapeFilter(sClassId) & "'"
            Dim drs() As DataRow = m_do_vl_classes.GetFirstTableSelect(sWhere)
            If drs.Length > 0 Then
                ' The class list has no separate display name, so the text shown is the matched
                ' classid itself.
                row.Cells("classid").Text = Conv.ToString(drs(0)("classid"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each branch builds a DataView over the matching value list, opens the selection dialog
    ''' preset to the cell's current value, and writes the chosen key column into the cell Value
    ''' only when the dialog returns OK; any other result leaves the cell unchanged.
    ''' </summary>
    Private Sub SelectAccountMapping(row As Janus.Windows.GridEX.GridEXRow, col As Janus.Windows.GridEX.GridEXColumn)
        If col.DataMember.ToLower = "resulttype" Then
            Dim strClassId As String = Conv.ToString(row.Cells("classid").Value)
            Dim strValue As String = Conv.ToString(row.Cells("resulttype").Value)
            ' Choices are limited to the result types of the row's current class; an empty classid
            ' gives the filter classid='' and so lists only rows whose classid is empty.
            Dim dvw As New DataView(m_do_vl_classes_resulttypes.Dataset.Tables(0), "classid='" & EscapeFilter(strClassId) & "'", "", DataViewRowState.CurrentRows)
            Dim wndSelect As New WinSelectDataRow
            wndSelect.DataView = dvw
            wndSelect.SelectedColumn = "resulttype"
            wndSelect.VisibleColumns.Add("name")
            wndSelect.SelectedValue = strValue
            If wndSelect.ShowDialog() = DialogResult.OK Then
                ' The new value is taken from the current row of the dialog's grid.
                row.Cells("resulttype").Value = wndSelect.gridData.GetRow.Cells("resulttype").Value
            End If
            wndSelect.Dispose()
        ElseIf col.DataMember.ToLower = "accountnumber" Then
            Dim strValue As String = Conv.ToString(row.Cells("accountnumber").Value)
            ' Accounts are offered unfiltered; the dialog keys on number and shows number_readable
            ' and name beside it.
            Dim dvw As New DataView(m_do_vl_accounts.Dataset.Tables(0), "", "", DataViewRowState.CurrentRows)
            Dim wndSelect As New WinSelectDataRow
            wndSelect.DataView = dvw
            wndSelect.SelectedColumn = "number"
            wndSelect.VisibleColumns.Add("number_readable")
            wndSelect.VisibleColumns.Add("name")
            wndSelect.SelectedValue = strValue
            If wndSelect.ShowDialog() = DialogResult.OK Then
                row.Cells("accountnumber").Value = wndSelect.gridData.GetRow.Cells("number").Value
            End If
            wndSelect.Dispose()
        ElseIf col.DataMember.ToLower = "mappedaccountnumber" Then
            Dim strValue As String = Conv.ToString(row.Cells("mappedaccountnumber").Value)
            Dim dvw As New DataView(m_do_vl_accounts.Dataset.Tables(0), "", "", DataViewRowState.CurrentRows)
            Dim wndSelect As New WinSelectDataRow
            wndSelect.DataView = dvw
            wndSelect.SelectedColumn = "number"
            wndSelect.VisibleColumns.Add("number_readable")
            wndSelect.VisibleColumns.Add("name")
            wndSelect.SelectedValue = strValue
            If wndSelect.ShowDialog() = DialogResult.OK Then
                row.Cells("mappedaccountnumber").Value = wndSelect.gridData.GetRow.Cells("number").Value
            End If
            wndSelect.Dispose()
        ElseIf col.DataMember.ToLower = "classid" Then
            Dim strClassType As String = Conv.ToString(row.Cells("classtype").Value)
            Dim strValue As String = Conv.ToString(row.Cells("classid").Value)
            ' Class ids are limited to those paired with the row's classtype in the distinct
            ' classtype/classid list.
            Dim dvw As New DataView(m_do_vl_classes.Dataset.Tables(0), "classtype='" & EscapeFilter(strClassType) & "'", "", DataViewRowState.CurrentRows)
            Dim wndSelect As New WinSelectDataRow
            wndSelect.DataView = dvw
            wndSelect.SelectedColumn = "classid"
            wndSelect.VisibleColumns.Add("classid")
            wndSelect.SelectedValue = strValue
            If wndSelect.ShowDialog() = DialogResult.OK Then
                row.Cells("classid").Value = wndSelect.gridData.GetRow.Cells("classid").Value
            End If
            wndSelect.Dispose()
        End If
    End Sub

End Class

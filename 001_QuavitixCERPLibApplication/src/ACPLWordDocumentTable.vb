' Exposes a table in a Word document to ACPL scripts. Scripts call methods by name, and
' ExecuteMethodInternal dispatches on the lower-cased name, making late-bound calls on the stored
' table. Rows handed back to scripts are wrapped in ACPLWordDocumentTableRow objects, each with a
' new GUID identifier. The document object is kept alongside the table so that the current-row
' methods can read the active window's selection. Failures go to ThrowObjectException, and names
' not handled here fall through to the base class.
Imports Quavitix.CERP.LibSystem

Public Class ACPLWordDocumentTable
    Inherits ACPLObject

    ''' <summary>
    ''' Held as Object, so every member call on it is late-bound and resolved at run time; a
    ''' misspelt member fails only when that script method runs.
    ''' </summary>
    Private mTable As Object
    Public Property Table As Object
        Get
            Return mTable
        End Get
        Set(value As Object)
            mTable = value
        End Set
    End Property

    ''' <summary>
    ''' Owning document; only its ActiveWindow.Selection is used, to find the row under the cursor.
    ''' </summary>
    Private mWoDoc As Object
    Public Property WoDoc As Object
        Get
            Return mWoDoc
        End Get
        Set(value As Object)
            mWoDoc = value
        End Set
    End Property

    Public Sub New(ByVal identifier As String, ByVal name As String, ByVal table As Object, ByVal woDoc As Object)
        MyBase.New(identifier, name, False)
        Me.mTable = table
        Me.mWoDoc = woDoc
    End Sub

    Public Overrides Function ExecuteMethodInternal(ByVal methodname As String, ByVal params As List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try
            ' Matching ignores case, so a script may call SetWidth or setwidth.
            Select Case methodname.ToLower
                Case "setwidth"
                    ' Parameters are read by position, so a call with too few arguments raises an
                    ' out-of-range error that the Catch below reports.
                    Dim columnIndex As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    Dim width As Integer = Conv.ToInteger(params.Item(1).Value, 0)
                    mTable.Columns(columnIndex).SetWidth(width, 1)
                    Return Nothing
                Case "getrow"
                    Dim rowIndex As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    ' Each call builds a new wrapper with a new GUID, so calling getrow twice for
                    ' the same index gives two separate script objects around one row.
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLWordDocumentTableRow(Guid.NewGuid.ToString, "tablerow", mTable.Rows(rowIndex)))
                Case "deleterow"
                    Dim rowIndex As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    mTable.Rows(rowIndex).Delete()
                    Return Nothing
                Case "getcurrentrow"
                    ' The row of the first selected cell is taken as the current row and used to
                    ' index this table's Rows, so the selection is expected to lie inside this
                    ' table.
                    Dim rowIndex As Integer = Conv.ToInteger(mWoDoc.ActiveWindow.Selection.Cells(1).RowIndex, 0)
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLWordDocumentTableRow(Guid.NewGuid.ToString, "tablerow", mTable.Rows(rowIndex)))
                Case "deletecurrentrow"
                    Dim rowIndex As Integer = Conv.ToInteger(mWoDoc.ActiveWindow.Selection.Cells(1).RowIndex, 0)
                    mTable.Rows(rowIndex).Delete()
                    Return Nothing
                Case "applystyle"
                    ' A numeric argument, such as 3 or "3", is set as a style index; any other
                    ' value, such as a style name, is set as text.
                    If IsNumeric(params.Item(0).Value) Then
                        Dim styleIndex As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                        mTable.Style = styleIndex
                    Else
                        Dim styleName As String = Conv.ToString(params.Item(0).Value, "")
                        mTable.Style = styleName
                    End If
                    Return Nothing
                Case "setautofitbehavior"
                    Dim behavior As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    mTable.AutoFitBehavior(behavior)
                    Return Nothing
                Case "insertrow"
                    Dim place As String
                    ' With no argument the position defaults to "below", the only position
                    ' handled; any other value throws NotImplementedException, which the Catch
                    ' reports.
                    If params.Count > 0 Then
                        place = Conv.ToString(params.Item(0).Value, "")
                    Else
                        place = "below"
                    End If
                    Select Case place.ToLower
                        Case "below"
                            Dim currRowIndex As Integer = Conv.ToInteger(mWoDoc.ActiveWindow.Selection.Cells(1).RowIndex, 0)
                            Dim currRow As Object = mTable.Rows(currRowIndex)
                            currRow.Range.Copy()
                            currRow.Select()
                            mWoDoc.ActiveWindow.Selection.InsertRowsBelow()
                            ' After inserting below the current row, the new row sits at the next
                            ' index; for example, a cursor in row 2 yields a wrapper for row 3.
                            Dim newRow As Object = mTable.Rows(currRowIndex + 1)
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLWordDocumentTableRow(Guid.NewGuid.ToString, "tablerow", newRow))
                        Case Else
                            Throw New NotImplementedException
                    End Select
                Case "copyrow"
                    Dim place As String
                    If params.Count > 0 Then
                        place = Conv.ToString(params.Item(0).Value, "")
                    Else
                        place = "below"
                    End If
                    Select Case place.ToLower
                        Case "below"
                            Dim currRowIndex As Integer = Conv.ToInteger(mWoDoc.ActiveWindow.Selection.Cells(1).RowIndex, 0)
                            Dim currRow As Object = mTable.Rows(currRowIndex)
                            currRow.Range.Copy()
                            currRow.Select()
                            ' The copied row range is pasted back over the same row, and the
                            ' result is read from the following index, as in insertrow.
                            currRow.Range.Paste()
                            Dim newRow As Object = mTable.Rows(currRowIndex + 1)
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLWordDocumentTableRow(Guid.NewGuid.ToString, "tablerow", newRow))
                        Case Else
                            Throw New NotImplementedException
                    End Select
                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            ' All errors, including bad parameters and failed late-bound calls, go to
            ' ThrowObjectException; the Return runs only if that call comes back.
            ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function

End Class

' Exposes SQL databases, their result sets, tables and rows to ACPL scripts as objects whose
' methods are called by name through ExecuteMethodInternal. Control flows downward: a database's
' getdata yields a data-object wrapper, whose gettable or select yields a table wrapper, whose
' getrow yields a row wrapper for typed field reads. Each wrapper lower-cases the method name and
' handles its own methods. It passes any other name to ACPLObject and routes any exception through
' ThrowObjectException. Table and column arguments that pass IsNumeric are used as indexes, and
' any other text is used as a name. The table wrapper keeps a row cursor that its move methods,
' isrow and getrow share.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Public Class ACPLCERPDatabase : Inherits ACPLObject
    Protected mDatabase As CERPSqlDatabase

    ''' <summary>
    ''' isDisposable defaults to False here, while the data-object, table and row wrappers default
    ''' to True.
    ''' </summary>
    Public Sub New(identifier As String, name As String, db As CERPSqlDatabase, Optional isDisposable As Boolean = False)
        MyBase.New(identifier, name, isDisposable)

        mDatabase = db
    End Sub

    Public Overrides Function [ExecuteMethodInternal](ByVal methodname As String, ByVal [params] As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try

            ' Names are compared in lower case, so getData, GETDATA and getdata all reach the same
            ' branch.
            Select Case methodname.ToLower
                Case Is = "getname"
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.String, mDatabase.DatabaseName)
                Case Is = "getserver"
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.String, mDatabase.ServerName)
                Case Is = "getdata"
                    ' Without a second argument the result set is named with a fresh GUID. The
                    ' same name is passed to GetData and becomes the wrapper's identifier, so
                    ' errors raised by the data object quote it.
                    Dim temp_name As String = Guid.NewGuid.ToString
                    If params.Count > 1 Then
                        temp_name = params(1).Value.ToString
                    End If
                    ' params(0) is the query text handed to GetData; the second argument is passed
                    ' as Nothing.
                    Dim temp_do = mDatabase.GetData(params(0).Value.ToString, Nothing, temp_name)
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPDataObject(temp_name, "CERPDataObject", temp_do))

                Case Else
                    ' Names not handled here go to ACPLObject's own dispatch.
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select

        Catch ex As Exception
            ThrowObjectException(ex)
        End Try

        ' This line is reached only if ThrowObjectException returns instead of throwing.
        Return Nothing
    End Function

    Public Overrides Sub DisposeInternal()
        MyBase.DisposeInternal()

        ' The base cleanup runs first, and then the wrapped database is handed to
        ' Memory.DisposeObject.
        Memory.DisposeObject(mDatabase)
    End Sub
End Class

Public Class ACPLCERPDataObject : Inherits ACPLObject
    Private mDataObject As CERPSqlDataObject

    Public Sub New(identifier As String, name As String, d_o As CERPSqlDataObject, Optional isDisposable As Boolean = True)
        MyBase.New(identifier, name, isDisposable)

        mDataObject = d_o
    End Sub

    Public Overrides Function [ExecuteMethodInternal](ByVal methodname As String, ByVal [params] As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try

            Select Case methodname.ToLower
                Case Is = "gettable"
                    Dim tn = params(0).Value.ToString
                    ' A numeric argument selects by position and is checked against Tables.Count
                    ' first. With two tables, "1" passes, while "2" raises a RuntimeException that
                    ' names this object's identifier.
                    If IsNumeric(tn) Then
                        If (Conv.ToInteger(tn) < mDataObject.Dataset.Tables.Count) = False Then Throw New RuntimeException("Objektfehler: Die Tabelle mit Index " & tn & " existiert nicht im Datenobjekt '" & mIdentifier & "'", -1)
                        ' The argument text serves as both identifier and name of the new table
                        ' wrapper.
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPTable(tn, tn, mDataObject.Dataset.Tables(Conv.ToInteger(tn))))
                    Else
                        ' The name is checked with Tables.Contains before the lookup, because the
                        ' name indexer returns Nothing for a missing table instead of failing.
                        If mDataObject.Dataset.Tables.Contains(tn) = False Then Throw New RuntimeException("Objektfehler: Die Tabelle mit Namen '" & tn & "' existiert nicht im Datenobjekt '" & mIdentifier & "'", -1)
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPTable(tn, tn, mDataObject.Dataset.Tables(Conv.ToString(tn))))
                    End If
                Case Is = "select"
                    ' params(1) is a DataTable.Select filter expression such as "Amount > 100".
                    ' The table argument is validated exactly as in gettable before filtering.
                    Dim tn = params(0).Value.ToString, q = params(1).Value.ToString
                    If IsNumeric(tn) Then
                        If (Conv.ToInteger(tn) < mDataObject.Dataset.Tables.Count) = False Then Throw New RuntimeException("Objektfehler: Die Tabelle mit Index " & tn & " existiert nicht im Datenobjekt '" & mIdentifier & "'", -1)
                        ' GetTableQuery repeats the IsNumeric test on the same text, so "0" is
                        ' again read as an index there.
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPTable(tn, tn, GetTableQuery(tn, q)))
                    Else
                        If mDataObject.Dataset.Tables.Contains(tn) = False Then Throw New RuntimeException("Objektfehler: Die Tabelle mit Namen '" & tn & "' existiert nicht im Datenobjekt '" & mIdentifier & "'", -1)
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPTable(tn, tn, GetTableQuery(tn, q)))
                    End If

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select

        Catch ex As Exception
            ThrowObjectException(ex)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Runs the filter against the table chosen by index or name and returns the matching rows as a
    ''' new DataTable. The wrapped result is therefore separate from the data object's own table.
    ''' </summary>
    Protected Function GetTableQuery(tblname As String, query As String) As DataTable
        Dim ret_rows As DataRow()

        If IsNumeric(tblname) Then
            ret_rows = mDataObject.Dataset.Tables(Conv.ToInteger(tblname)).Select(query)
        Else
            ret_rows = mDataObject.Dataset.Tables(Conv.ToString(tblname)).Select(query)
        End If

        Dim ret_tbl As DataTable
        ' CopyToDataTable throws on an empty row array. When nothing matches, the source table is
        ' cloned instead, which gives an empty table with the same columns.
        If ret_rows.Length > 0 Then
            ret_tbl = ret_rows.CopyToDataTable
        Else
            If IsNumeric(tblname) Then
                ret_tbl = mDataObject.Dataset.Tables(Conv.ToInteger(tblname)).Clone
            Else
                ret_tbl = mDataObject.Dataset.Tables(Conv.ToString(tblname)).Clone
            End If
        End If

        Return ret_tbl
    End Function

    Public Overrides Sub DisposeInternal()
        MyBase.DisposeInternal()

        Memory.DisposeObject(mDataObject)
    End Sub
End Class

Public Class ACPLCERPRow : Inherits ACPLObject
    Private mDataRow As DataRow
    Private mRowIndex As Integer = 0

    ''' <summary>
    ''' Gives host code direct access to the wrapped row.
    ''' </summary>
    Public ReadOnly Property DataRow As DataRow
        Get
            Return mDataRow
        End Get
    End Property

    Public Sub New(identifier As String, name As String, row As DataRow, Optional isDisposable As Boolean = True)
        MyBase.New(identifier, name, isDisposable)

        mDataRow = row
    End Sub

    Public Overrides Function [ExecuteMethodInternal](ByVal methodname As String, ByVal [params] As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try

            Select Case methodname.ToLower

                ' getstring takes a column index or name plus an optional format string. For
                ' example, a Double 3.5 read with format "0.00" comes back as "3.50".
                Case Is = "getstring"
                    Dim tn = params(0).Value.ToString
                    Dim formatString As String = ""
                    If params.Count > 1 Then
                        formatString = params(1).Value.ToString
                    End If
                    Dim strval As String
                    If IsNumeric(tn) Then
                        ' The plain text is computed first and is replaced by the formatted text
                        ' only when a non-empty format was given.
                        strval = Conv.ToString(mDataRow(Conv.ToInteger(tn)), "")
                        If formatString.Length > 0 Then
                            strval = Conv.ToString(Format(mDataRow(Conv.ToInteger(tn)), formatString), "")
                        End If

                        Return New ACPL.MemoryValue(ACPL.ValueTypes.String, strval)
                    Else
                        strval = Conv.ToString(mDataRow(Conv.ToString(tn)), "")
                        If formatString.Length > 0 Then
                            strval = Conv.ToString(Format(mDataRow(Conv.ToString(tn)), formatString), "")
                        End If

                        Return New ACPL.MemoryValue(ACPL.ValueTypes.String, strval)
                    End If
                ' The typed getters use the same index-or-name rule and convert the field through
                ' Conv into a value of the matching ACPL type.
                Case Is = "getinteger"
                    Dim tn = params(0).Value.ToString
                    If IsNumeric(tn) Then
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, Conv.ToInteger(mDataRow(Conv.ToInteger(tn))))
                    Else
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, Conv.ToInteger(mDataRow(Conv.ToString(tn))))
                    End If

                Case Is = "getboolean"
                    Dim tn = params(0).Value.ToString
                    If IsNumeric(tn) Then
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, Conv.ToBool(mDataRow(Conv.ToInteger(tn))))
                    Else
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, Conv.ToBool(mDataRow(Conv.ToString(tn))))
                    End If

                Case Is = "getreal"
                    Dim tn = params(0).Value.ToString
                    If IsNumeric(tn) Then
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Real, Conv.ToDouble(mDataRow(Conv.ToInteger(tn))))
                    Else
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Real, Conv.ToDouble(mDataRow(Conv.ToString(tn))))
                    End If

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select

        Catch ex As Exception
            ThrowObjectException(ex)
        End Try

        Return Nothing
    End Function
End Class

Public Class ACPLCERPTable : Inherits ACPLObject
    Private mDataTable As DataTable
    ''' <summary>
    ''' Cursor shared by movefirst, movelast, movenext, isrow and getrow. It starts at 0 and can
    ''' stand one past the last row.
    ''' </summary>
    Private mRowIndex As Integer = 0

    Public Sub New(identifier As String, name As String, tbl As DataTable, Optional isDisposable As Boolean = True)
        MyBase.New(identifier, name, isDisposable)

        mDataTable = tbl
    End Sub
    ''' <summary>
    ''' Builds an empty, disposable table with a fresh GUID identifier, to which addcolumn can then
    ''' add columns.
    ''' </summary>
    Public Sub New(cf As ACPLObject.CreateInstanceConstructorFlags)
        MyBase.New(Guid.NewGuid.ToString, "ACPLCERPTable", True)

        mDataTable = New DataTable
    End Sub

    Public Overrides Function [ExecuteMethodInternal](ByVal methodname As String, ByVal [params] As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try

            Select Case methodname.ToLower

                Case Is = "addcolumn"
                    Dim cn = params(0).Value.ToString
                    Dim ct = params(1).Value.ToString

                    ' ct must be a type name that Type.GetType can resolve, such as
                    ' "System.Int32".
                    mDataTable.Columns.Add(cn, Type.GetType(ct))

                    Return Nothing

                Case Is = "getrowcount"

                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, mDataTable.Rows.Count)

                Case Is = "movefirst"

                    mRowIndex = 0

                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, True)

                Case Is = "movelast"

                    mRowIndex = mDataTable.Rows.Count - 1

                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, True)

                Case Is = "movenext"

                    ' The cursor may move to Rows.Count, one past the end. With 3 rows, index 2
                    ' becomes 3 and True is returned; the next call sees 3 > 2 and returns False
                    ' without moving.
                    If mRowIndex <= mDataTable.Rows.Count - 1 Then
                        mRowIndex += 1
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, True)
                    Else
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, False)
                    End If

                Case Is = "isrow"

                    ' isrow serves as the loop test after movenext. With 3 rows, it gives True for
                    ' indexes 0 to 2 and False at 3.
                    If mRowIndex <= mDataTable.Rows.Count - 1 Then
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, True)
                    Else
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, False)
                    End If

                Case Is = "getrow"

                    If mRowIndex <= mDataTable.Rows.Count - 1 Then
                        ' The row wrapper gets a fresh GUID identifier and refers to this table's
                        ' DataRow, not a copy.
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPRow(Guid.NewGuid.ToString, "datarow", mDataTable.Rows(mRowIndex)))
                    Else
                        Throw New RuntimeException("An der aktuelle Position ist in der Datentabelle '" & mIdentifier & "' keine Datenzeile vorhanden", -1)
                    End If

                Case Is = "select"

                    ' params(0) is the filter, and the optional params(1) is a sort expression
                    ' such as "Name DESC". An empty sorter adds no ordering.
                    Dim sorter As String = ""
                    Dim carg1 = params(0).Value.ToString()
                    If params.Count > 1 Then sorter = params(1).Value.ToString()

                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLCERPTable(Guid.NewGuid.ToString, "table", GetTableQuery(carg1, sorter)))

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select

        Catch ex As Exception
            ThrowObjectException(ex)
        End Try

        Return Nothing
    End Function

    Protected Function GetTableQuery(query As String, Optional sorter As String = "") As DataTable
        ' Select applies the filter and the sort together and returns the rows in sorted order.
        Dim ret_rows = mDataTable.Select(query, sorter)

        Dim ret_tbl As DataTable
        ' CopyToDataTable throws on an empty row array, so a schema-only clone stands in when
        ' nothing matches.
        If ret_rows.Length > 0 Then
            ret_tbl = ret_rows.CopyToDataTable
        Else
            ret_tbl = mDataTable.Clone
        End If

        Return ret_tbl
    End Function

    Public Overrides Sub DisposeInternal()
        MyBase.DisposeInternal()

        Memory.DisposeObject(mDataTable)
    End Sub
End Class

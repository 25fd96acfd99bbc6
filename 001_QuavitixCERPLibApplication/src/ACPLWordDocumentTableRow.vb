' Wraps a late-bound table row object so script code can call methods on it by name. Only
' "getcell" is handled here, returning a cell wrapper under a fresh GUID identifier. Every other
' name goes to the base class. Any exception is passed to ThrowObjectException, and Nothing is
' returned.
Partial Public Class ACPLWordDocumentTableRow
    Inherits ACPLObject


    Private mRow As Object
    Public Property Row() As Object
        Get
            Return Me.mRow
        End Get
        Set(ByVal value As Object)
            Me.mRow = value
        End Set
    End Property

    Public Sub New(ByVal identifier As String, ByVal name As String, ByVal row As Object)
        MyBase.New(identifier, name, False)
        Me.mRow = row
    End Sub

    Public Overrides Function ExecuteMethodInternal(ByVal methodname As String, ByVal params As System.Collections.Generic.List(Of Quavitix.CERP.LibApplication.ACPL.MemoryValue)) As Quavitix.CERP.LibApplication.ACPL.MemoryValue
        Try
            ' Lower-casing the name makes matching case-insensitive, so "GetCell" and "GETCELL"
            ' both reach the getcell branch.
            Select Case methodname.ToLower
                Case "getcell"
                    Dim pos As Integer = LibSystem.Conv.ToInteger(params(0).Value, 0)
                    ' Cells is resolved at run time because mRow is typed Object, so any row
                    ' exposing an indexed Cells member works.
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLWordDocumentTableCell(System.Guid.NewGuid.ToString, "tablerow", Me.mRow.Cells(pos)))
                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As System.Exception
            Me.ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function

End Class

' Gives scripts a growable list of strings that they can append to, read by position, count and
' search. Script calls arrive through ACPLObject.ExecuteMethod, and names not handled here go back
' to the base class.
Imports Quavitix.CERP.LibApplication.ACPL

Public Class ACPLStringList
    Inherits ACPLObject

    Private mValue As List(Of String)

    Public Property Value As List(Of String)
        Get
            Return mValue
        End Get
        Set(value As List(Of String))
            mValue = value
        End Set
    End Property

    Public Sub New(identifier As String, name As String, val As List(Of String))
        MyBase.New(identifier, name)
        Me.mValue = val
    End Sub

    ''' <summary>
    ''' Script-created lists start empty and are disposable.
    ''' </summary>
    Public Sub New(cf As CreateInstanceConstructorFlags)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLStringList", True)
        Me.mValue = New List(Of String)
    End Sub
    Public Overrides Function ExecuteMethodInternal(methodname As String, params As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try
            Select Case methodname.ToLower
                Case "addvalue"
                    ' Any value is stored as its ToString text, so the number 5 becomes "5"; a
                    ' Nothing value throws.
                    Dim val As String = params(0).Value.ToString
                    Me.mValue.Add(val)
                    Return Nothing

                Case "getvalue"
                    ' The index is zero-based. An index outside 0 to Count - 1 throws
                    ' ArgumentOutOfRangeException, which is thrown again below as an object
                    ' exception.
                    Dim index As Integer = CERP.LibSystem.Conv.ToInteger(params(0).Value, 0)
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.String, Me.mValue(index))

                Case "count"
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, Me.mValue.Count)

                Case "contains"
                    Dim val As String = params(0).Value.ToString
                    ' Uses exact, case-sensitive string equality.
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, Me.mValue.Contains(val))

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            Me.ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function
End Class

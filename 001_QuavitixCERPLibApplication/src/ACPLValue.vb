' Holds one script value together with a declared type and returns it converted to that type.
' Scripts create it through ACPLObject.CreateInstance with a type name and a value. getvalue is
' its only method of its own; other names go to ACPLObject, which handles only "dispose".
Imports Quavitix.CERP.LibApplication.ACPL

Public Class ACPLValue
    Inherits ACPLObject

    ''' <summary>
    ''' Stored as given; conversion to mValueType happens only when getvalue reads it.
    ''' </summary>
    Private mValue As Object
    Private mValueType As ValueTypes

    Public Property Value As Object
        Get
            Return mValue
        End Get
        Set(value As Object)
            mValue = value
        End Set
    End Property

    Public Property ValueType As ValueTypes
        Get
            Return mValueType
        End Get
        Set(value As ValueTypes)
            mValueType = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the base default for the disposable flag, so instances built this way cannot be
    ''' disposed from a script.
    ''' </summary>
    Public Sub New(identifier As String, name As String, val As Object, valtype As ValueTypes)
        MyBase.New(identifier, name)
        Me.mValue = val
        Me.mValueType = valtype
    End Sub

    ''' <summary>
    ''' This constructor and the next exist only to report a missing argument, and both always
    ''' throw.
    ''' </summary>
    Public Sub New(cf As CreateInstanceConstructorFlags)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLValue", True)
        Throw New ACPLException("Der Parameter für den Datentyp des Wertes (string, int, float, bool) fehlt.")
    End Sub

    ''' <summary>
    ''' A single argument from CreateInstance lands here as p1, even when it was passed as p2.
    ''' </summary>
    Public Sub New(cf As CreateInstanceConstructorFlags, p1 As Object)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLValue", True)
        Throw New ACPLException("Der Parameter mit dem Wert des ACPLValue-Objektes fehlt.")
    End Sub

    Public Sub New(cf As CreateInstanceConstructorFlags, p1 As Object, p2 As Object)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLValue", True)
        ' Type names are matched case-insensitively. For example, ("int", "42") stores the string
        ' "42", and getvalue later passes it through Conv.ToInteger and returns an Integer value.
        Select Case CERP.LibSystem.Conv.ToString(p1, "").ToLower
            Case "string" : Me.mValueType = ValueTypes.String
            Case "int" : Me.mValueType = ValueTypes.Integer
            Case "float" : Me.mValueType = ValueTypes.Real
            Case "bool" : Me.mValueType = ValueTypes.Bool
            Case Else : Throw New ACPLException("Der Parameter für den Datentyp des ACPLValue-Objektes ist ungültig. Mögliche Parameter sind string, int, float, bool.")
        End Select
        Me.mValue = p2
    End Sub

    Public Enum ValueTypes
        [String] = 1
        [Integer] = 2
        [Real] = 3
        [Bool] = 4
    End Enum

    Public Overrides Function ExecuteMethodInternal(methodname As String, params As List(Of MemoryValue)) As MemoryValue
        Try
            Select Case methodname.ToLower
                Case "getvalue"
                    ' Case Else covers a mValueType outside the four members, which only the first
                    ' constructor or the setter can produce; the call then yields Nothing.
                    Select Case Me.mValueType
                        Case ValueTypes.Integer
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, CERP.LibSystem.Conv.ToInteger(Me.mValue, 0))
                        Case ValueTypes.Real
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Real, CERP.LibSystem.Conv.ToDouble(Me.mValue, 0.0))
                        Case ValueTypes.String
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.String, CERP.LibSystem.Conv.ToString(Me.mValue, ""))
                        ' Bool maps to ACPL.ValueTypes.Boolean, the same mapping ACPLSortedList
                        ' uses.
                        Case ValueTypes.Bool
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, CERP.LibSystem.Conv.ToBool(Me.mValue, False))
                        Case Else
                            Return Nothing
                    End Select

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function
End Class

' Gives scripts a string-keyed sorted dictionary whose values all share one element type, chosen
' when the list is created. The type name passed through CreateInstance sets mValueType. addvalue
' converts each incoming value to that type before storing it, and getvalue converts on the way
' out and tags the result with the matching ACPL value type. Unknown method names fall through to
' ACPLObject, which handles only "dispose".
Imports Quavitix.CERP.LibApplication.ACPL

Public Class ACPLSortedList
    Inherits ACPLObject

    Private mValue As Generic.SortedList(Of String, Object)
    ''' <summary>
    ''' Uses the nested enum below, not ACPL.ValueTypes; getvalue maps Bool to
    ''' ACPL.ValueTypes.Boolean.
    ''' </summary>
    Private mValueType As ValueTypes

    Public Property Value As Generic.SortedList(Of String, Object)
        Get
            Return mValue
        End Get
        Set(value As Generic.SortedList(Of String, Object))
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
    ''' Uses the base default for the disposable flag, so lists wrapped this way cannot be disposed
    ''' from a script.
    ''' </summary>
    Public Sub New(identifier As String, name As String, val As Generic.SortedList(Of String, Object), valtype As ValueTypes)
        MyBase.New(identifier, name)
        Me.mValue = val
        Me.mValueType = valtype
    End Sub

    ''' <summary>
    ''' Reached when CreateInstance gets no argument. It always throws, so a type name is required.
    ''' </summary>
    Public Sub New(cf As CreateInstanceConstructorFlags)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLSortedList", True)
        Throw New ACPLException("Der Parameter für den Datentyp der sortierten Liste (string, int, float, bool) fehlt.")
    End Sub

    Public Sub New(cf As CreateInstanceConstructorFlags, p1 As Object)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLSortedList", True)
        Me.mValue = New Generic.SortedList(Of String, Object)
        ' The name is matched case-insensitively, so "Float" selects Real; anything else,
        ' including Nothing, throws.
        Select Case CERP.LibSystem.Conv.ToString(p1, "").ToLower
            Case "string" : Me.mValueType = ValueTypes.String
            Case "int" : Me.mValueType = ValueTypes.Integer
            Case "float" : Me.mValueType = ValueTypes.Real
            Case "bool" : Me.mValueType = ValueTypes.Bool
            Case Else : Throw New ACPLException("Der Parameter für den Datentyp der sortierten Liste ist ungültig. Mögliche Parameter sind string, int, float, bool.")
        End Select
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
                Case "addvalue"
                    ' Keys come from ToString on the first parameter, so a numeric key 10 is
                    ' stored as "10" and sorts among strings, before "9".
                    Dim key As String = params(0).Value.ToString
                    Dim val As Object = params(1).Value
                    ' SortedList.Add throws on a key that is already present, and the Catch below
                    ' throws that again as an object exception.
                    Select Case Me.mValueType
                        Case ValueTypes.String
                            ' String lists store the value unchanged; conversion to text happens
                            ' only in getvalue.
                            Me.mValue.Add(key, val)
                        Case ValueTypes.Integer
                            Me.mValue.Add(key, CERP.LibSystem.Conv.ToInteger(val, 0))
                        Case ValueTypes.Real
                            Me.mValue.Add(key, CERP.LibSystem.Conv.ToDouble(val, 0.0))
                        Case ValueTypes.Bool
                            Me.mValue.Add(key, CERP.LibSystem.Conv.ToBool(val, False))
                    End Select
                    Return Nothing

                Case "count"
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, Me.mValue.Count)

                Case "getvalue"
                    ' A missing key makes the indexer throw KeyNotFoundException, which is thrown
                    ' again below.
                    Dim key As String = params(0).Value.ToString
                    ' If mValueType holds none of the four values, nothing matches, the outer
                    ' Select ends and the call returns Nothing.
                    Select Case Me.mValueType
                        Case ValueTypes.Integer
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Integer, CERP.LibSystem.Conv.ToInteger(Me.mValue(key), 0))
                        Case ValueTypes.Real
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Real, CERP.LibSystem.Conv.ToDouble(Me.mValue(key), 0.0))
                        Case ValueTypes.String
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.String, CERP.LibSystem.Conv.ToString(Me.mValue(key), ""))
                        Case ValueTypes.Bool
                            Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, CERP.LibSystem.Conv.ToBool(Me.mValue(key), False))
                    End Select
                Case "containskey"
                    Dim key As String = params(0).Value.ToString
                    ' Keys are compared with the SortedList's default string comparer, which is
                    ' case-sensitive.
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Boolean, Me.mValue.ContainsKey(key))

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            Me.ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function
End Class

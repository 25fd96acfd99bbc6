' Base class for script-visible objects: it holds an identifier, a name and a disposable flag, and
' routes script method calls by name. ExecuteMethod refuses calls after disposal and hands the
' rest to the overridable ExecuteMethodInternal. Subclasses handle their own names and pass
' unknown ones back here, where only "dispose" is known and anything else throws. CreateInstance
' builds subclasses by class name through reflection, using the constructors whose first argument
' is CreateInstanceConstructorFlags.
Imports System.Reflection

Public Class ACPLObject
    Implements ACPL.IACPLObject

    Protected mIsDisposed As Boolean = False
    ''' <summary>
    ''' False by default, so objects built with the plain constructor refuse "dispose" unless the
    ''' caller passes True.
    ''' </summary>
    Protected mIsDisposable As Boolean = False
    Protected mIdentifier As String = "ACPLObject"
    Protected mName As String = "ACPLObject"

    Public Overridable Property ObjectIdentifier As String
        Get
            Return mIdentifier
        End Get
        Set(value As String)
            mIdentifier = value
        End Set
    End Property

    Public Overridable Property ObjectName As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property

    Public ReadOnly Property ObjectTypeName As String Implements ACPL.IACPLObject.ObjectTypeName
        Get
            Dim val As String = Me.GetType.ToString
            ' Keeps only the text after the last dot, e.g.
            ' "Quavitix.CERP.LibApplication.ACPLValue" gives "ACPLValue".
            If val.Contains(".") Then val = val.Substring(val.LastIndexOf(".") + 1)
            Return val
        End Get
    End Property

    Public Sub New(identifier As String, name As String, Optional isDisposable As Boolean = False)
        Me.mIdentifier = identifier
        Me.mName = name
        Me.mIsDisposable = isDisposable
    End Sub

    Public Function ExecuteMethod(methodname As String, params As List(Of ACPL.MemoryValue)) As ACPL.MemoryValue Implements ACPL.IACPLObject.ExecuteMethod
        ' Checked before dispatch so that no subclass method runs on an object whose resources
        ' DisposeInternal has released.
        If Me.mIsDisposed Then Throw New RuntimeException("Die Objektinstanz wurde bereits disposed", -1)
        Return Me.ExecuteMethodInternal(methodname, params)
    End Function

    Public Overridable Function ExecuteMethodInternal(methodname As String, params As List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        ' The match is case-sensitive, so only the exact lower-case "dispose" disposes.
        Select Case methodname
            Case "dispose"
                Me.Dispose()
                Return Nothing
            Case Else
                Me.MethodNotFoundException(methodname)
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Private, so it is reached through the interface or the "dispose" script method. The disposed
    ''' flag is set only after DisposeInternal returns, so if that throws, the object stays usable.
    ''' </summary>
    Private Function Dispose() As Boolean Implements ACPL.IACPLObject.Dispose
        If Me.mIsDisposable Then
            Me.DisposeInternal()
            Me.mIsDisposed = True
            Return True
        Else
            Throw New RuntimeException("Die Objektinstanz kann nicht disposed werden", -1)
        End If
    End Function

    ''' <summary>
    ''' Empty here; subclasses override it to release what they hold.
    ''' </summary>
    Public Overridable Sub DisposeInternal()
    End Sub

    Protected Sub ThrowObjectException(ex As Exception)
        ' Only the message of ex is kept; its type and stack trace are not carried into the new
        ' exception.
        Throw New RuntimeException("Objektinstanzfehler ('" & Me.GetType.ToString & "'): " & ex.Message, -1)
    End Sub

    Protected Sub MethodNotFoundException(methodname As String)
        Throw New RuntimeException("Objectkinstanzfehler ('" & Me.GetType.ToString & "'): Die Methode '" & methodname & "' wurde nicht gefunden", -1)
    End Sub

    ''' <summary>
    ''' Marker argument that lets reflection pick the script-creation constructors rather than the
    ''' identifier/name constructors, whose first parameter differs.
    ''' </summary>
    Public Enum CreateInstanceConstructorFlags
        Standard = 0
    End Enum
    Public Shared Function CreateInstance(classname As String, Optional p1 As Object = Nothing, Optional p2 As Object = Nothing) As ACPL.MemoryValue
        ' Example: classname "LibApplication.ACPLValue" becomes
        ' "Quavitix.CERP.LibApplication.ACPLValue".
        Dim fullClassname As String = "Quavitix.CERP." & classname

        Dim params() As Object = Nothing
        ' The flag comes first, then the arguments that are not Nothing, in order. When only p2 is
        ' given it moves into the first slot and reaches a one-argument constructor as p1.
        ' Example: ("LibApplication.ACPLValue", "int", 5) builds {Standard, "int", 5} and selects
        ' New(cf, p1, p2).
        If p1 IsNot Nothing AndAlso p2 IsNot Nothing Then
            params = {CreateInstanceConstructorFlags.Standard, p1, p2}
        ElseIf p1 IsNot Nothing AndAlso p2 Is Nothing Then
            params = {CreateInstanceConstructorFlags.Standard, p1}
        ElseIf p2 IsNot Nothing AndAlso p1 Is Nothing Then
            params = {CreateInstanceConstructorFlags.Standard, p2}
        Else
            params = {CreateInstanceConstructorFlags.Standard}
        End If

        Dim obj As Object = Nothing

        Dim asms() As [Assembly] = AppDomain.CurrentDomain.GetAssemblies
        ' Assemblies are searched in load order with case-insensitive type lookup, and the first
        ' match wins.
        For Each asm As [Assembly] In asms
            Dim t As Type = asm.GetType(fullClassname, False, True)
            If t IsNot Nothing Then
                ' A constructor that throws surfaces here wrapped in a TargetInvocationException,
                ' and a found type that is not an ACPLObject fails the cast.
                obj = CType(asm.CreateInstance(fullClassname, True, BindingFlags.CreateInstance, Nothing, params, Nothing, Nothing), ACPLObject)
                Exit For
            End If
        Next

        ' Reached when no loaded assembly defines the type.
        If obj Is Nothing Then Throw New InvalidOperationException("Die Klasse '" & fullClassname & "' konnte in keiner geladenen Assembly gefunden werden.")

        Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, obj)
    End Function

End Class

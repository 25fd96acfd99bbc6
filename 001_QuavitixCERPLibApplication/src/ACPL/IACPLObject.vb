' Contract for objects reporting a type name, running methods chosen by name on MemoryValue
' arguments, and disposing.
Imports System.Collections.Generic

Namespace ACPL
    Public Interface IACPLObject

        ReadOnly Property ObjectTypeName As String

        Function ExecuteMethod(ByVal methodname As String, ByVal [params] As List(Of MemoryValue)) As MemoryValue

        Function Dispose() As Boolean

    End Interface

End Namespace

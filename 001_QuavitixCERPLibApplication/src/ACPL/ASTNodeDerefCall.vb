' One link of a dereference chain that holds either a base object identifier or a function call.
' The constructor that runs picks the kind and records it in DerefType. NextCall points to the
' following link, so walking it visits the chain in order.
Namespace ACPL
Public Class ASTNodeDerefCall
    Inherits ASTNode

    Enum DerefTypes
        BaseObject = 1
        FunctionCall
    End Enum

    Property VarObj As ASTNodeIdentifier


    Property FunctionCall As ASTNodeDerefFunctionCall

    Property NextCall As ASTNodeDerefCall
    ''' <summary>
    ''' Only the constructors set this field, and each leaves the property of the other kind at
    ''' Nothing.
    ''' </summary>
    Private mDerefType As DerefTypes

    ReadOnly Property DerefType As DerefTypes
        Get
            Return mDerefType
        End Get
    End Property

    Sub New(ByVal position As Integer, ByVal scope As String, ByVal functioncall As ASTNodeDerefFunctionCall, ByVal nextcall As ASTNodeDerefCall)
        MyBase.New(position, scope)
        Me.FunctionCall = functioncall
        Me.NextCall = nextcall
        Me.mDerefType = DerefTypes.FunctionCall
    End Sub

    Sub New(ByVal position As Integer, ByVal scope As String, ByVal varobj As ASTNodeIdentifier, ByVal nextcall As ASTNodeDerefCall)
        MyBase.New(position, scope)
        Me.VarObj = varobj
        Me.NextCall = nextcall
        Me.mDerefType = DerefTypes.BaseObject
    End Sub

End Class
End Namespace

' Root compound node that adds nothing beyond its base's position, scope and children.
Namespace ACPL

Public Class ASTNodeProgram
	Inherits ASTNodeCompound

Public Sub new(position As Integer, scope As string)
MyBase.New(position, scope)
End Sub
End Class
End Namespace

' Declares the class with an empty body; this file defines no members for it.
Namespace CERP.LibControls
Public Class WinWebEditorColumns2

End Class
End Namespace

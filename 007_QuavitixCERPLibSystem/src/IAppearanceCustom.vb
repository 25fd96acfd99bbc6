' Hooks that let a type apply its own appearance, then act once styling completes.
Imports System.Runtime.InteropServices
Public Interface IAppearanceCustom
    Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)

    Sub OnSetAppearanceFinished()
End Interface

Imports System.Runtime.InteropServices
Public Interface IAppearanceCustom
    ''' <summary>
    ''' ByRef lets the implementer hand a value back. It defaults to False.
    ''' </summary>
    Sub OnSetAppearance(<[Optional]()> <DefaultParameterValue(False)> ByRef bDontStyle As Boolean)

    Sub OnSetAppearanceFinished()
End Interface

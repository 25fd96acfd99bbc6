' Control with no behaviour of its own; both appearance hooks are empty, so no custom styling is
' applied.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class SocialThreadNoEntries : Implements IAppearanceCustom

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub
End Class
End Namespace

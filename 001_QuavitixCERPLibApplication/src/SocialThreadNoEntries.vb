' Declares a class whose IAppearanceCustom hooks are both empty, so appearance calls leave it
' unchanged.
Imports Quavitix.CERP.LibSystem
Public Class SocialThreadNoEntries
  Implements IAppearanceCustom


  Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

  End Sub

  Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

  End Sub
End Class

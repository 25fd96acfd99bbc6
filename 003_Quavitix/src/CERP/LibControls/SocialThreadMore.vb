' Link control that raises ShowMoreEntries with itself as sender when its link is clicked, so the
' hosting form can load further entries.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class SocialThreadMore : Implements IAppearanceCustom

    Public Event ShowMoreEntries(sender As Control)

    Private Sub linkMore_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkMore.LinkClicked
        RaiseEvent ShowMoreEntries(Me)
    End Sub

    ''' <summary>
    ''' Both appearance hooks are empty, so no custom styling is applied.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub
End Class
End Namespace

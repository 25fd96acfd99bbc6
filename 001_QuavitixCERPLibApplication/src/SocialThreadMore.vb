''' <summary>
''' Turns a click on the linkMore link into a ShowMoreEntries event that passes this control as the
''' sender. Both IAppearanceCustom hooks are empty, so appearance calls change nothing here.
''' </summary>
Public Class SocialThreadMore
  Implements LibSystem.IAppearanceCustom


  Private Sub linkMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMore.LinkClicked
    RaiseEvent ShowMoreEntries(Me)
  End Sub


  Public Event ShowMoreEntries(ByVal sender As System.Windows.Forms.Control)


    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance

    End Sub


    Public Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub
End Class

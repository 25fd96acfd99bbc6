''' <summary>
''' Whenever the dialog resizes, the inner content panel is stretched to end 100 pixels above the
''' client bottom, and a second baseline is centred across that bottom edge and made wider than the
''' form.
''' </summary>
Public Class CERPDialogWhite
    Inherits CERPDialog

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)

        If InnerPanelContent IsNot Nothing Then
            Dim adjust As Integer = 0
            If Not IsCaptionArea Then
                adjust += PanelTitle.Height
            End If
            ' With client height 400, top 50 and a caption area, the height is 400-100-50 = 250.
            InnerPanelContent.Height = Me.ClientSize.Height - 100 + adjust - InnerPanelContent.Top
        End If

        If CerpBaseLine2 IsNot Nothing Then
            CerpBaseLine2.Top = Me.InnerPanelContent.Top + Me.InnerPanelContent.Height - CInt(CerpBaseLine2.Height / 2)
            CerpBaseLine2.Left = -6
            CerpBaseLine2.Width = Me.Width + 100
        End If
    End Sub

End Class

' Resizes the inner content panel to fill its container's width and its height less 55 pixels and
' BottomOffset, and keeps a baseline control on that panel's bottom edge, overrunning the form's
' width.
Partial Public Class CERPWindowOffice2016ExDialogWhite
    Inherits CERPWindowOffice2016ExDialog
    Public Property BottomOffset As Integer = 0
   
#Region "Ctor"

    Sub New()
        AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        If Me.InnerPanelContent IsNot Nothing Then
            Dim extra As Integer = 0

            If Not m_isloading Then
                Application.DoEvents()
            End If
            If Not Me.IsCaptionArea Then
                extra += PanelTitle.Height
            End If
            ' A 400-pixel container with BottomOffset 10 gives a 335-pixel panel.
            InnerPanelContent.Height = PanelContentContainer.Height - 55 - BottomOffset
            InnerPanelContent.Width = PanelContentContainer.Width
            If CerpBaseLine2 IsNot Nothing Then
                ' Subtracting half the baseline's height makes it straddle the panel's bottom
                ' edge.
                CerpBaseLine2.Top = InnerPanelContent.Top + InnerPanelContent.Height - CInt(CerpBaseLine2.Height / 2)
                CerpBaseLine2.Left = -6
                CerpBaseLine2.Width = Width + 100
            End If
        End If
    End Sub


#End Region

End Class

Namespace CERP.LibControls
''' <summary>
''' Wait notice of the folder lists: a spinner that turns between AnimationStart and AnimationStop.
''' </summary>
Public Class CERPUpdateInfo
    Inherits UserControl

    Public ReadOnly Property LoadingCircle As New VisualIndicators.LoadingCircle With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Size = New Size(60, 60)
        Me.Controls.Add(LoadingCircle)
    End Sub

    Public Sub AnimationStart()
        LoadingCircle.Active = True
    End Sub

    Public Sub AnimationStop()
        LoadingCircle.Active = False
    End Sub
End Class
End Namespace

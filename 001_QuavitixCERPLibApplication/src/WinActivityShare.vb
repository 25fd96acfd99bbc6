''' <summary>
''' Windows Forms container whose constructor applies a shared auto-scale mode before building its
''' designer controls.
''' </summary>
Public Class WinActivityShare

    Public Sub New()
        ' Scale mode is taken from the framework setting before InitializeComponent runs.
        AutoScaleMode = LibSystem.FrameWork.GetAutoScaleMode()
        InitializeComponent()
    End Sub

End Class

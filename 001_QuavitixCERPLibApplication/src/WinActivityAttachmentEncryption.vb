Imports Quavitix.CERP.LibSystem

''' <summary>
''' Shows the attachment password in a read-only, centred box that users cannot edit.
''' </summary>
Public Class WinActivityAttachmentEncryption
    Sub New()

        ' This call is required by the designer.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class

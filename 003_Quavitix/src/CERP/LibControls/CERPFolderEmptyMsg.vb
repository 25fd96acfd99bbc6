Namespace CERP.LibControls
''' <summary>
''' Panel that shows the designer-set notice that a folder has no contents.
''' </summary>
Public Class CERPFolderEmptyMsg

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
End Namespace

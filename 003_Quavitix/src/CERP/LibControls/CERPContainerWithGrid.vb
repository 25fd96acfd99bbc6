Namespace CERP.LibControls
''' <summary>
''' Panel that frames its content like a grid; VisualStyle names the grid look it follows.
''' </summary>
Public Class CERPContainerWithGrid
    Inherits Panel

    Public Property VisualStyle As Janus.Windows.GridEX.VisualStyle
End Class
End Namespace

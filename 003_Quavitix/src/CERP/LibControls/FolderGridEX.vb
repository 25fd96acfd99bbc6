Namespace CERP.LibControls
''' <summary>
''' The list grid of the folders and object pickers: a CERPGridEX that FolderGridEXEditable
''' extends.
''' </summary>
Public Class FolderGridEX
    Inherits CERPGridEX
End Class
End Namespace

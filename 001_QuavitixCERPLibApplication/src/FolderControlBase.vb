''' <summary>
''' Base of the control that a folder shows in the work place (FolderBase.m_folderctl).
''' </summary>
Public Class FolderControlBase

    Inherits UserControl

End Class

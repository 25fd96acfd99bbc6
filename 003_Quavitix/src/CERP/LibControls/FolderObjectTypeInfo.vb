Namespace CERP.LibControls

    ''' <summary>
    ''' Links one ObjectTypeInfo to how a folder offers creating it; unset flags stay False.
    ''' </summary>
    Public Class FolderObjectTypeInfo
        Public ObjectTypeInfo As ObjectTypeInfo
        Public Position As Integer = 0 'for ordering
        Public ShowCreateInRibbon As Boolean 'desired only for classes
        Public ShowCreateInRibbonlist As Boolean
        Public ShowCreateInContextMenu As Boolean 'desired only for classes

    End Class
End Namespace

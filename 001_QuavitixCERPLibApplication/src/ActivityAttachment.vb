''' <summary>
''' Holds one attachment record as plain properties: its identity, name and type, a new file
''' pointer, a link to a related object, read-only and encryption flags, and a State that starts as
''' Unchanged.
''' </summary>
Public Class ActivityAttachment
    Public Property AttachmentID As Integer
    Public Property AttachmentName As String
    Public Property AttachmentType As String
    Public Property AttachmentNewFilePointer As String
    Public Property isReadOnly As Boolean = False
    Public Property relatedObjectType As String
    Public Property relatedObjectID As Integer
    Public Property relatedObjectData As String
    Public Property IsEncrypted As Boolean
    Public Property State As AttachmentStates = AttachmentStates.Unchanged

    Public Enum AttachmentStates
        Unchanged
        Modified
        Deleted
        Created
    End Enum
End Class

''' <summary>
''' Declares inbox-source registration, a string folder ID, a new-item count, and item updates keyed
''' by mode and integer ID.
''' </summary>
Public Interface IFolderInbox

    Sub OnRegisterInboxSources()
    Function GetFolderID() As String
    Function CheckNewItemCount() As Integer

    Sub UpdateItem(ByVal mode As String, ByVal id As Integer)

End Interface

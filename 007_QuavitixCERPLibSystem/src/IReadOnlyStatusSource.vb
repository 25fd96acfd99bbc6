''' <summary>
''' Exposes a read-only flag together with a text reason for it.
''' </summary>
Public Interface IReadOnlyStatusSource

    Property IsReadOnly As Boolean
    Property IsReadOnlyReason As String

End Interface

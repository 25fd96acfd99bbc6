''' <summary>
''' Lets a control switch itself into read-only mode when asked.
''' </summary>
Public Interface IReadOnlyAwareControl

    Sub SetReadOnly()

End Interface

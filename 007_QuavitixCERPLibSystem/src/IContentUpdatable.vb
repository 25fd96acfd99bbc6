''' <summary>
''' Contract for refreshing content, signalling completion, and reporting whether creation happened.
''' </summary>
Public Interface IContentUpdatable

    Sub ContentUpdate()

    Sub ContentUpdateFinished()

    Function IsCreated() As Boolean

End Interface

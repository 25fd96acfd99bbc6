''' <summary>
''' Contract for a control whose displayed data can be reloaded on demand; the flag defaults to
''' False.
''' </summary>
Public Interface IFilestorageControl

    Sub ReloadData(Optional ByVal IsNoTreeChange As Boolean = False)
End Interface

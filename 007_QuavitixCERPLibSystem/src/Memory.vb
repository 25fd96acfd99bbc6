''' <summary>
''' Freigabe von Objekten.
''' </summary>
Public Class Memory

    ''' <summary>
    ''' Disposes obj when it is IDisposable and sets the caller's variable to Nothing, so that a caller that builds its
    ''' object again only when the variable is Nothing builds a new one.
    ''' </summary>
    Public Shared Sub DisposeObject(Of T)(ByRef obj As T)
        Dim d As IDisposable = TryCast(obj, IDisposable)
        If d IsNot Nothing Then d.Dispose()
        obj = Nothing
    End Sub

End Class

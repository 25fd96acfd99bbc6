''' <summary>
''' Freigabe von Objekten.
''' </summary>
Public Class Memory

    ''' <summary>
    ''' Disposes obj when it is IDisposable; Nothing and other objects are left alone.
    ''' </summary>
    Public Shared Sub DisposeObject(ByVal obj As Object)
        Dim d As IDisposable = TryCast(obj, IDisposable)
        If d IsNot Nothing Then d.Dispose()
    End Sub

End Class

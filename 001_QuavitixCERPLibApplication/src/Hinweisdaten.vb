''' <summary>
''' Dieser Abschnitt ist obsolte
''' </summary>
''' <remarks></remarks>
Public Class Hinweisdaten


End Class

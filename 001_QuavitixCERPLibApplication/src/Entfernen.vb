''' <summary>
''' dieser Abschnitt ist obsolte
''' </summary>
''' <remarks></remarks>
Public Class Entfernen


End Class

''' <summary>
''' Name, unter dem viele Aufrufer StringHelper kennen.
''' </summary>
Public Class UtilString
    Inherits StringHelper
End Class

''' <summary>
''' Name, unter dem die Aufrufer DateTimeHelper kennen.
''' </summary>
Public Class UtilDateTime
    Inherits DateTimeHelper
End Class

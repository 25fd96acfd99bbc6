''' <summary>
''' Declares a class that defines no fields, methods or events of its own here.
''' </summary>
Public Class WinBackupServicePreviousFailed

End Class

''' <summary>
''' Declares an empty public class whose instances carry no state or behavior.
''' </summary>
Public Class WinDatabaseLoadingStatus
End Class

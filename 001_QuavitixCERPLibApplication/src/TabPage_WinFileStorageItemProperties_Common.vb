''' <summary>
''' Declares a public class whose body here defines no members or behavior.
''' </summary>
Public Class TabPage_WinFileStorageItemProperties_Common


End Class

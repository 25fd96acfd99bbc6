''' <summary>
''' Derives from the OK/Cancel dialog window and declares nothing further here.
''' </summary>
Public Class WinFileStorageItemValidUntil
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel


End Class

''' <summary>
''' Subclasses the OK/Cancel dialog base window without adding code in this declaration.
''' </summary>
Public Class WinFileStorageItemFollowup
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel


End Class

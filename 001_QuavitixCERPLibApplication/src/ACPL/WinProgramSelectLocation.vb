' Dialog window type derived from CERPWindowOffice2016ExDialog, with no members of its own.
Imports System.Windows.Forms
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.CERPWindowSessionManager.Client

Namespace ACPL
Public Class WinProgramSelectLocation
    Inherits CERPWindowOffice2016ExDialog
End Class
End Namespace

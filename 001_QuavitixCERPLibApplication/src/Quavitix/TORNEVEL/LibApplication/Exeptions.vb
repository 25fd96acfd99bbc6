' Declares two exception types with no members of their own, so callers can tell them apart only
' by type.
Imports Quavitix.CERP.LibApplication
Namespace Global.Quavitix.TORNEVEL.LibApplication

    Public Class AlreadyCheckedOutException
        Inherits System.Exception

    End Class

    Public Class BadCacheFileFormatException
        Inherits System.Exception

    End Class

End Namespace

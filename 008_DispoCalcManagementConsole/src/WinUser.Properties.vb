Partial Class WinUser
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    ''' <summary>
    ''' Auto-implemented, so it stays Nothing until a caller assigns it.
    ''' </summary>
    Public Property UserData As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject
    ''' <summary>
    ''' Also Nothing until assigned; nothing in this class sets it.
    ''' </summary>
    Public Property Database As Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase
End Class

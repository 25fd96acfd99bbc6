''' <summary>
''' Eine Datenbank, die ein Add-In beim Update mit aktualisieren lässt
''' (IAddInHostInterface.GetUpdateDatabaseInfo). Die Add-Ins leiten davon ab.
''' </summary>
Public Class UpdateDatabaseInfo

End Class

''' <summary>
''' Ein Frontend-Anbieter (Portal), den ein Add-In aus einer Konfigurationszeile erstellt
''' (IAddInInterface.CreateFrontEndProvider). Die Add-Ins leiten davon ab.
''' </summary>
Public Class FrontEndProvider

End Class

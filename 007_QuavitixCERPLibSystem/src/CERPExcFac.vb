''' <summary>
''' Fehlernummern für CERPException nach Art des Fehlers.
''' </summary>
Public Enum CERPExcFac
    Warning = 1
End Enum

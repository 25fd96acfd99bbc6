''' <summary>
''' Liste von Optionen zur Steuerung von Filestorages (z.B. globale Einstellungen)
''' </summary>
''' <remarks></remarks>
Public Class FileStorageSettings
#Region "Properties"
    ''' <summary>
    ''' Enthält Konfiguration für die Location in den Bereichen
    ''' </summary>
    ''' <remarks>Häufig wird die Location direkt durch die Objekt-Klasse vorgeprägt
    ''' und ggf. vom Benutzer in den Einstellungen modifizierbar.
    ''' </remarks>
    Public Property ServerLocation As FileStorageLocation
    ''' <summary>
    ''' Like ServerLocation, this may be Nothing; FileStorage_Legacy joins whichever locations are
    ''' set, in the order Server, Base, Library.
    ''' </summary>
    Public Property BaseLocation As FileStorageLocation
    Public Property LibraryLocation As FileStorageLocation
#End Region
End Class

''' <summary>
''' Hilfsfunktionen für E-Mail-Adressen
''' </summary>
Public Class UtilEMail

    ''' <summary>
    ''' True, wenn mail eine formal gültige E-Mail-Adresse (name@domain.tld) ist.
    ''' </summary>
    Public Shared Function CheckMail(mail As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(mail, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

End Class

''' <summary>
''' Anwendungsweite Voreinstellungen der Fenster und Dialoge.
''' </summary>
Public Class FrameWork

    ''' <summary>
    ''' Icon for windows that bring none of their own; Nothing keeps the form's icon.
    ''' </summary>
    Public Shared Property DefaultWindowIcon As Icon

    ''' <summary>
    ''' Forms scale with the system font.
    ''' </summary>
    Public Shared Function GetAutoScaleMode() As AutoScaleMode
        Return AutoScaleMode.Font
    End Function

    ''' <summary>
    ''' Address to which error reports are posted.
    ''' </summary>
    Public Shared Function LogExceptionUrl() As String
        Return My.Resources.LogExceptionUrl
    End Function

    ''' <summary>
    ''' Settings that every dialog reads when it loads.
    ''' </summary>
    Public Class Options_Dialog
        Public Shared Property HeaderLogo As Image
        Public Shared Property SuppressCaptionAreaIcon As Boolean = False
        Public Shared Property IsHelpButton As Boolean = False
    End Class

End Class

''' <summary>
''' Kontexthilfe der Anwendung.
''' </summary>
Public Class HelpSystem

    ''' <summary>
    ''' Opens the help (file or URL from the setting paths\help) at the topic context; without
    ''' that setting or context nothing happens.
    ''' </summary>
    Public Shared Sub ShowContextHelp(ByVal context As String)
        Dim helpurl As String = Conv.ToString(CERPApplicationSettings.GetInstance.GetSettingValue("paths", "help", ""), "")
        If helpurl.Length = 0 OrElse String.IsNullOrEmpty(context) Then Return
        Help.ShowHelp(Nothing, helpurl, HelpNavigator.Topic, context)
    End Sub

End Class

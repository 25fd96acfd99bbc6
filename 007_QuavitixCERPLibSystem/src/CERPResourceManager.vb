''' <summary>
''' Texte der Anwendung aus den Ressourcen: Platzhalter %Name% in Texten werden durch die
''' gleichnamige Ressource ersetzt, z. B. "%ProductShortName% beenden".
''' </summary>
Public Class CERPResourceManager

    Public Shared ReadOnly Property ResourceManager As Resources.ResourceManager
        Get
            Return My.Resources.Resources.ResourceManager
        End Get
    End Property

    ''' <summary>
    ''' Placeholders that name no string resource stay as they are.
    ''' </summary>
    Public Shared Function SetText(ByVal text As String) As String
        If String.IsNullOrEmpty(text) OrElse Not text.Contains("%") Then Return text
        Return System.Text.RegularExpressions.Regex.Replace(text, "%(\w+)%", Function(m) If(ResourceManager.GetString(m.Groups(1).Value), m.Value))
    End Function

    ''' <summary>
    ''' SetText for the Text of ctl and of all controls below it.
    ''' </summary>
    Public Shared Sub SetTextForAllControls(ByVal ctl As Control)
        ctl.Text = SetText(ctl.Text)
        For Each c As Control In Util.GetAllControls(ctl)
            c.Text = SetText(c.Text)
        Next
    End Sub

End Class

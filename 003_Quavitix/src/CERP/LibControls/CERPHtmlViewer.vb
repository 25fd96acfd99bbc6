Namespace CERP.LibControls
''' <summary>
''' Shows an HTML page. With LinkTargetNewWindow, a link the user follows opens in the default
''' browser and the page shown stays.
''' </summary>
Public Class CERPHtmlViewer
    Inherits WebBrowser

    Public Property LinkTargetNewWindow As Boolean = False
    Public Property BorderStyle As BorderStyle = BorderStyle.None

    Protected Overrides Sub OnNavigating(e As WebBrowserNavigatingEventArgs)
        ' Only links followed from a loaded page count; setting DocumentText navigates to about:blank.
        If LinkTargetNewWindow AndAlso Me.Document IsNot Nothing AndAlso e.Url.Scheme <> "about" Then
            e.Cancel = True
            Process.Start(e.Url.ToString)
            Return
        End If
        MyBase.OnNavigating(e)
    End Sub
End Class
End Namespace

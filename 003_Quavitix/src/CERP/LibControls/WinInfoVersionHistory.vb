' Shows a dialog that downloads a version history as XML from a web service and lists each change
' as a row in a grid. OnLoad applies an optional proxy from the registry, appends the from and to
' serials to the request address and starts an asynchronous download. The WebClient's completion
' handler parses the XML and adds one row per item. The grid's row formatting captions group rows
' from their first child row and gives each record's type cell an icon. The wait cursor set in
' OnLoad is reset either in its catch blocks or at the end of the completion handler.
Option Explicit On
Option Strict On

Imports System.Net
Imports System.Xml
Imports Janus.Windows
Imports Quavitix.CERP.LibSystem


Namespace CERP.LibControls
Public Class WinInfoVersionHistory
    Inherits CERPDialogWhite

    ''' <summary>
    ''' Appended unescaped as the fromversion and toversion query values in OnLoad, so they must be
    ''' set before the dialog loads.
    ''' </summary>
    Protected m_fromversion As String
    Protected m_toversion As String
    Protected m_toversion_readable As String = ""

    ''' <summary>
    ''' WithEvents lets wc_DownloadStringCompleted receive this client's completion event, and the
    ''' same instance carries any proxy set in OnLoad.
    ''' </summary>
    Protected WithEvents wc As New System.Net.WebClient()
    ''' <summary>
    ''' The version parameters are appended with "&amp;", so this address must already contain a
    ''' query string.
    ''' </summary>
    Protected m_url As String = "https://history.example/webservices/application_history/solution_history_data.php?username=YOUR_USERNAME&password=YOUR_PASSWORD&solutionid=1"

    Public Property FromVersionSerial As String
        Get
            Return m_fromversion
        End Get
        Set(value As String)
            m_fromversion = value
        End Set
    End Property
    Public Property ToVersionSerial As String
        Get
            Return m_toversion
        End Get
        Set(value As String)
            m_toversion = value
        End Set
    End Property
    Public Property ToVersion As String
        Get
            Return m_toversion_readable
        End Get
        Set(value As String)
            m_toversion_readable = value
        End Set
    End Property
    Public Property URL As String
        Get
            Return m_url
        End Get
        Set(value As String)
            m_url = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        Me.Cursor = Cursors.WaitCursor

        Dim proxy_url As String = ""
        ' An empty ProxyURL means no proxy is set, and the port defaults to 0 when absent.
        proxy_url = CType(CERPRegistry.GetValue("", "ProxyURL", ""), String)
        Dim proxy_port As Integer = CType(CERPRegistry.GetValue("", "ProxyPort", 0), Integer)
        If (proxy_url <> "") Then
            ' Einen Proxyserver anlegen
            CERPTracing.GetInstance.Trace("Ein Proxyserver wurde angegeben (" & proxy_url & ":" & proxy_port & "). Dieser Proxyserver wird für die ausgehende HTTP-Verbindung verwendet.", CERPTracing.TraceLevels.L5_SYSTEM_DEBUG_INFO)
            wc.Proxy = New System.Net.WebProxy(proxy_url, proxy_port)
            wc.Proxy.Credentials = CredentialCache.DefaultCredentials
        End If

        ' Shown while the grid stays empty, until rows arrive or an error message replaces it.
        grid.BuiltInTexts(GridEX.GridEXBuiltInText.NoDataMessage) = "Die Versionsgeschichte wird geladen..."

        Try
            ' Versionsgeschichte vom Server laden
            Dim webAddress As String

            ' For example, serials 100 and 120 make the address end in
            ' "&fromversion=100&toversion=120".
            webAddress = m_url + "&fromversion=" + m_fromversion + "&toversion=" + m_toversion

            ' Returns at once, and the response is handled in wc_DownloadStringCompleted, so these
            ' catches only see errors raised before the request is under way, such as a malformed
            ' address.
            Call wc.DownloadStringAsync(New Uri(webAddress))

        Catch ex As XmlException
            grid.BuiltInTexts(GridEX.GridEXBuiltInText.NoDataMessage) = "Die Änderungs-Historie konnte nicht geladen werden (XML-Fehler)."
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            grid.BuiltInTexts(GridEX.GridEXBuiltInText.NoDataMessage) = "Die Änderungs-Historie konnte nicht geladen werden."
            Me.Cursor = Cursors.Default
        Finally

        End Try

    End Sub

    Private Sub grid_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grid.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupRow Then
            ' Every row added for one version carries the same readable version and date, so the
            ' first child row stands for its group.
            Dim group_subrow = e.Row.GetChildRows()(0)

            Dim versions_zeichenfolge As String = group_subrow.Cells("version_readable").Value.ToString
            Dim datum_zeichenfolge As String = group_subrow.Cells("date").Value.ToString

            e.Row.GroupCaption = "Version " & versions_zeichenfolge & " (" & datum_zeichenfolge & ")"
        ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' A record with no type value gets no icon.
            If e.Row.Cells("type").Value Is Nothing Then

            Else
                ' Lower-casing makes the match case-insensitive, so "Feature" gets the lit LED,
                ' while "bugfix" and any other type get the unlit one.
                Dim type As String = e.Row.Cells("type").Value.ToString.ToLower()
                If type = "bugfix" Then
                    e.Row.Cells("type").Image = My.Resources.ico_16_led_off
                ElseIf type = "feature" Then
                    e.Row.Cells("type").Image = My.Resources.ico_16_led_on
                Else
                    e.Row.Cells("type").Image = My.Resources.ico_16_led_off
                End If
            End If
        End If
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reading e.Result throws if the download failed or was cancelled, which lands in the catch
    ''' below.
    ''' </summary>
    Private Sub wc_DownloadStringCompleted(sender As Object, e As System.Net.DownloadStringCompletedEventArgs) Handles wc.DownloadStringCompleted

        Dim result As String = ""
        Dim xmldoc As New XmlDocument()
        ' With no resolver, external DTDs or entities referenced by the response are not fetched
        ' while parsing.
        xmldoc.XmlResolver = Nothing
        Try
            result = e.Result
            xmldoc.LoadXml(result.Trim)

            ' Patch-Notes einfügen
            Dim version_node As XmlNode
            For Each version_node In xmldoc.SelectNodes("history/version")
                Dim versionnumber As String
                Dim versionnumber_readable As String
                Dim updatedate As String
                ' Attributes are read by position, so each version element must list serial,
                ' readable version and date as its first three attributes, and each item must have
                ' its type as its first attribute.
                versionnumber = version_node.Attributes(0).InnerText
                versionnumber_readable = version_node.Attributes(1).InnerText
                updatedate = version_node.Attributes(2).InnerText

                For Each itemNode As XmlNode In version_node.SelectNodes("item")
                    Dim type As String = itemNode.Attributes(0).InnerText
                    Dim description As String = itemNode.InnerText

                    ' Each item becomes one row, so a version with no items adds nothing.
                    Dim row = grid.AddItem()
                    row.BeginEdit()
                    row.Cells("version").Value = versionnumber
                    row.Cells("version_readable").Value = versionnumber_readable
                    row.Cells("type").Value = type
                    row.Cells("date").Value = updatedate
                    row.Cells("description").Value = description
                    row.EndEdit()
                Next
            Next

        Catch ex As Exception
            ' Rows already added before a parse error stay in the grid.
            grid.BuiltInTexts(GridEX.GridEXBuiltInText.NoDataMessage) = "Fehler beim Laden der Versionsgeschichte"
        End Try

        ' Gitterlinienstil aus den Einstellungen laden
        grid.GridLines = CType(CERPRegistry.GetValue("userinterface", "gridlinestyle", 1), Janus.Windows.GridEX.GridLines)

        ' Runs whether or not parsing succeeded, ending the wait cursor set in OnLoad.
        Me.Cursor = Cursors.Default


    End Sub
End Class
End Namespace

Imports Quavitix.CERP.LibSystem

Public Class MailHelper

    Public Enum HTMLTargets

        HTMLBody_Begin = 2
        HTMLBody_End = 3

    End Enum

    ''' <summary>
    ''' Liefert eine MailBee Mailmessage aufgrund des Msg-Inhaltes
    ''' </summary>
    ''' <param name="bodyhtml"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetMailBeeMessageFromHTML(bodyhtml As String, Optional workingFolder As String = "") As MailBee.Mime.MailMessage
        ' LoadBodyText reads from a path, so the HTML goes through a temp file. The message is
        ' fully loaded before the Using block disposes the file.
        Using t As New TempFile("", "", "")
            ' WriteAllText without an encoding writes UTF-8, which matches the UTF8 passed to
            ' LoadBodyText.
            My.Computer.FileSystem.WriteAllText(t.Path, bodyhtml, False)
            Dim emailmessage As New MailBee.Mime.MailMessage
            ' Relative image references are resolved against this folder. URI references are
            ' fetched as well because of ImportRelatedFilesFromUris.
            If workingFolder.Length > 0 Then
                emailmessage.Builder.RelatedFilesFolder = workingFolder
            End If

            emailmessage.LoadBodyText(t.Path, MailBee.Mime.MessageBodyType.Html, System.Text.Encoding.UTF8, MailBee.Mime.ImportBodyOptions.ImportRelatedFiles Or MailBee.Mime.ImportBodyOptions.ImportRelatedFilesFromUris)
            Return emailmessage
        End Using
    End Function

    ''' <summary>
    ''' Liefert eine MailBee Mailmessage aufgrund des Mime-Strings
    ''' </summary>
    ''' <param name="mimestring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetMailBeeMessageFromMimeString(mimestring As String) As MailBee.Mime.MailMessage
        Using t As New TempFile("", "", "")
            My.Computer.FileSystem.WriteAllText(t.Path, mimestring, False)

            Dim emailmessage As New MailBee.Mime.MailMessage
            ' The file is parsed completely before the Using block disposes it.
            emailmessage.LoadMessage(t.Path)
            Return emailmessage
        End Using
    End Function

    ''' <summary>
    ''' Liefert den MimeString einer Mailbee Mailmessage
    ''' </summary>
    ''' <param name="mmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetMimeString(mmb As MailBee.Mime.MailMessage) As String
        Using t As New TempFile("", "", "")
            mmb.SaveMessage(t.Path)
            Return My.Computer.FileSystem.ReadAllText(t.Path)
        End Using
    End Function

    ''' <summary>
    ''' Liefert einen MimeString aufgrund des Msg-Inhaltes
    ''' </summary>
    ''' <param name="bodyhtml"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetMimeStringFromHTML(bodyhtml As String, Optional workingFolder As String = "") As String
        Return GetMimeString(GetMailBeeMessageFromHTML(bodyhtml, workingFolder))
    End Function

    ''' <summary>
    ''' Liefert alle Anhänge als Tempdateien aus der Mailbee-Message. Optional kann die referenz der tempdateien auf die anhänge in der mailbee-message aufgelöst werden
    ''' (Anhänge aus HTML-Inhalt bleiben immer in der Mailbee-Message)
    ''' </summary>
    ''' <param name="mmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAttachmentFiles(mmb As MailBee.Mime.MailMessage, Optional deleteAttachmentsFromMessage As Boolean = False) As List(Of String)
        Dim retval As New List(Of String)
        Dim attachmentstobeserialized As New List(Of MailBee.Mime.Attachment)
        For Each att As MailBee.Mime.Attachment In mmb.Attachments
            ' Inline parts, such as images embedded in the HTML body, are skipped and always
            ' stay in the message.
            If Not att.IsInline Then
                ' The temp file is not disposed here, because the caller receives and uses its
                ' path.
                Dim t As New TempFile("", att.FilenameOriginal, "")
                att.Save(t.Path, True)
                attachmentstobeserialized.Add(att)
                retval.Add(t.Path)
            End If
        Next
        ' Removal runs after the loop, since removing inside the For Each would change the
        ' collection being enumerated.
        If deleteAttachmentsFromMessage Then
            For Each a In attachmentstobeserialized
                mmb.Attachments.Remove(a.Filename)
            Next
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Liefert eine aufbereitetes HTML-Document aufgrund der mailbee mailmessage info
    ''' </summary>
    ''' <param name="mmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetReadableDocumentHTML(mmb As MailBee.Mime.MailMessage, Optional ByRef currentAssetPath As String = "") As String
        ' Every call creates a new folder for the saved related files. Its path is handed back
        ' through currentAssetPath.
        currentAssetPath = TempDirs.CreateLocalTempDir()
        mmb.Parser.WorkingFolder = currentAssetPath
        If mmb.ContentType = "text/plain" Then
            ' Plain text bypasses the parser, so no related files are saved.
            Return ConvertPlainTextToDocumentHTML(mmb.BodyPlainText)
        Else
            Return mmb.GetHtmlAndSaveRelatedFiles
        End If
    End Function

    ''' <summary>
    ''' Liefert einen HTML Code des übergebenen Textes, um als body eines DocumentHTML zu funktionieren
    ''' </summary>
    ''' <param name="txt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertPlainTextToDocumentHTML(txt As String) As String
        Dim proc As New MailBee.Html.Processor
        ' The editor template supplies the surrounding document.
        proc.Dom.OuterHtml = My.Resources.MailEditorDocumentHTML
        Dim body = proc.Dom.GetAllElementsByName("body")
        If body.Count() = 0 Then
            ' If the template has no body element, a body is appended after the whole
            ' template.
            Return My.Resources.MailEditorDocumentHTML + "<body>" + System.Net.WebUtility.HtmlEncode(txt).Replace(vbCrLf, "<br/>") + "</body>"
        Else
            ' Only CRLF becomes <br/>. A lone LF stays as it is.
            body(0).InnerHtml = "<p>" + System.Net.WebUtility.HtmlEncode(txt).Replace(vbCrLf, "<br/>") + "</p>"
            Return proc.Dom.OuterHtml
        End If

    End Function

    ''' <summary>
    ''' Liefert ein aufbereitetes HTML-Document aufgrund einer mimestring information
    ''' </summary>
    ''' <param name="mimestring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetReadableDocumentHTMLFromMimeString(mimestring As String, Optional ByRef currentAssetPath As String = "") As String
        Dim mmb = GetMailBeeMessageFromMimeString(mimestring)
        Return GetReadableDocumentHTML(mmb, currentAssetPath:=currentAssetPath)
    End Function

    ''' <summary>
    ''' Liefert den InnerHTML zum BodyTag
    ''' </summary>
    ''' <param name="mmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetBodyHTML(mmb As MailBee.Mime.MailMessage) As String
        Dim html As String
        If mmb.ContentType = "text/plain" Then
            html = ConvertPlainTextToDocumentHTML(mmb.BodyPlainText)
        Else
            html = mmb.BodyHtmlText
        End If

        Dim proc As New MailBee.Html.Processor
        proc.Dom.OuterHtml = html

        Dim body = proc.Dom.GetAllElementsByName("body")
        ' Without a body element, the entire HTML is returned.
        If body.Count() = 0 Then
            Return html
        Else
            Return body(0).InnerHtml
        End If
    End Function

    ''' <summary>
    ''' Setzt den InnerHTML zum BodyTag
    ''' </summary>
    ''' <param name="mmb"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetBodyHTML(mmb As MailBee.Mime.MailMessage, bodyhtml As String)
        Dim html As String
        If mmb.ContentType = "text/plain" Then
            html = ConvertPlainTextToDocumentHTML(mmb.BodyPlainText)
        Else
            html = mmb.BodyHtmlText
        End If

        Dim proc As New MailBee.Html.Processor
        proc.Dom.OuterHtml = html

        Dim body = proc.Dom.GetAllElementsByName("body")
        ' Without a body element the message is left unchanged. For a plain-text message,
        ' BodyHtmlText is set from the converted text.
        If body.Count() = 0 Then
            Return
        Else
            body(0).InnerHtml = bodyhtml
            mmb.BodyHtmlText = proc.Dom.OuterHtml
        End If
    End Sub
    Public Shared Function SetBodyHTML(htmldoc As String, bodyhtml As String) As String
        Dim proc As New MailBee.Html.Processor
        proc.Dom.OuterHtml = htmldoc

        Dim body = proc.Dom.GetAllElementsByName("body")
        ' The document is always re-serialized, even when no body element is found.
        If body.Count() > 0 Then
            body(0).InnerHtml = bodyhtml
        End If
        Return proc.Dom.OuterHtml
    End Function

    ''' <summary>
    ''' Liefern den InnerHTML code zum Bodytag und die Bilder im Html-Inhalt als anhänge an die übergebene mailbeemessage (alternativ)
    ''' </summary>
    ''' <param name="mmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetReadableBodyHtml(mmb As MailBee.Mime.MailMessage, Optional ByRef currentAssetPath As String = "") As String
        currentAssetPath = TempDirs.CreateLocalTempDir()
        mmb.Parser.WorkingFolder = currentAssetPath
        If mmb.ContentType = "text/plain" Then
            ' This branch returns a whole document, while the HTML branch returns only the
            ' body content.
            Return ConvertPlainTextToDocumentHTML(mmb.BodyPlainText)
        Else
            Dim html = mmb.GetHtmlAndSaveRelatedFiles
            Dim proc As New MailBee.Html.Processor
            proc.Dom.OuterHtml = html

            Dim body = proc.Dom.GetAllElementsByName("body")
            If body.Count() = 0 Then
                Return html
            Else
                Return body(0).InnerHtml
            End If
        End If
    End Function

    ''' <summary>
    ''' liefert den InnerHTML code zum Bodytag und die Bilder im Html-Inhalt als anhänge an die übergebene mailbeemessage (alternativ) als Textstring
    ''' </summary>
    ''' <param name="mimestring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetReadableBodyHTMLFromMimeString(mimestring As String, Optional ByRef currentAssetPath As String = "") As String
        Dim mmb = GetMailBeeMessageFromMimeString(mimestring)
        Return GetReadableBodyHtml(mmb, currentAssetPath:=currentAssetPath)
    End Function

    ''' <summary>
    ''' Sucht ein div tag mit der name property = oldsignatureid, wenn gefunden, ersetzt es den inhalt mit dem neuen html signature code, und gibt den gesamten html string zurück
    ''' </summary>
    ''' <param name="oldsignatureid"></param>
    ''' <param name="newsignatureid"></param>
    ''' <param name="html"></param>
    ''' <param name="signature"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function InsertSignatureInHTML(oldsignatureid As String, newsignatureid As String, html As String, signature As String) As String
        ' Placeholders are filled only when an application instance exists. Otherwise they
        ' stay in the signature as literal text.
        If CERPApplication.Instance IsNot Nothing Then
            Dim userdata = CERPApplication.Instance.GetUserData(CERPApplication.Instance.UserInfo.UserSystemName)
            signature = signature.Replace("[USERNAME_FULL_READABLE]", Conv.ToString(userdata("username_full_readable"), ""))
            signature = signature.Replace("[USERPOSITION]", Conv.ToString(userdata("userposition"), ""))
            signature = signature.Replace("[USERPHONE]", Conv.ToString(userdata("userphone"), ""))
            signature = signature.Replace("[USERCELLPHONE]", Conv.ToString(userdata("usercellphone"), ""))
            signature = signature.Replace("[USERMAIL]", Conv.ToString(userdata("usermail"), ""))

        End If

        Dim newsignature As String = "<div name=""" + newsignatureid + """>" + signature + "</div>"
        Dim proc As New MailBee.Html.Processor
        proc.Dom.OuterHtml = html
        Dim tags = proc.Dom.GetAllElementsByName("div")
        For Each t As MailBee.Html.Element In tags
            Dim nam = t.GetAttributeByName("name")
            ' Contains matches substrings, so an old ID "sig" also matches "sig2". Only the
            ' first matching div is replaced.
            If nam IsNot Nothing AndAlso nam.Value.Contains(oldsignatureid) Then
                t.OuterHtml = "<br/>" + newsignature
                Return proc.Dom.OuterHtml
            End If
        Next

        'hier wird als ausweichmöglichkeit die signatur vor dem erstverfassten div quote-div eingefügt 
        For Each t As MailBee.Html.Element In proc.Dom.GetAllElementsByName("div")
            Dim nam = t.GetAttributeByName("name")
            If nam IsNot Nothing AndAlso nam.Value.Contains("quote") Then
                ' Fallback: the signature goes before the first div whose name contains
                ' "quote", so it sits above quoted text.
                t.OuterHtml = "<br/>" + newsignature + t.OuterHtml
                Return proc.Dom.OuterHtml
            End If
        Next

        'last chance... append
        proc.Dom.OuterHtml += newsignature
        ' Otherwise the signature is appended after the whole document.
        Return proc.Dom.OuterHtml
    End Function

    Public Shared Sub InsertHTML(ByRef mmb As MailBee.Mime.MailMessage, html As String, Optional target As HTMLTargets = HTMLTargets.HTMLBody_Begin)
        Dim bodyhtml = mmb.BodyHtmlText
        Dim proc As New MailBee.Html.Processor
        proc.Dom.OuterHtml = bodyhtml
        ' An unknown target, or no body element, leaves the body content unchanged, but
        ' BodyHtmlText is still re-serialized.
        Select Case target
            Case HTMLTargets.HTMLBody_Begin
                Dim body = proc.Dom.GetAllElementsByName("body")
                If body.Count() > 0 Then
                    body(0).InnerHtml = html + body(0).InnerHtml
                End If
            Case HTMLTargets.HTMLBody_End
                Dim body = proc.Dom.GetAllElementsByName("body")
                If body.Count() > 0 Then
                    body(0).InnerHtml = body(0).InnerHtml + html
                End If
        End Select

        mmb.BodyHtmlText = proc.Dom.OuterHtml
    End Sub

    Public Shared Function SetHTMLField(htmldoc As String, field As String, html As String) As String
        ' Replaces every occurrence of field, case-sensitively.
        Return htmldoc.Replace(field, html)
    End Function
End Class

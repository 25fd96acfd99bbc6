' Stand-in for MailBee.NET's message classes (MailBee.Mime): the message is built, loaded and saved
' as MIME through MimeKit.
Imports System.IO
Imports System.Text.RegularExpressions
Imports MimeKit

Namespace MailBee.Mime
    ''' <summary>
    ''' Converts messages to and from MimeKit on demand. ToMimeMessage builds a new MimeMessage from
    ''' the properties on every call, so ContentType and SaveMessage each rebuild it.
    ''' FromMimeMessage overwrites the properties when a message is loaded. Unlike MailBee, loading
    ''' keeps only the X- headers in Headers. The ImportRelatedFilesFromUris option is ignored, so
    ''' only local files are embedded as inline parts.
    ''' </summary>
    Public Enum MessageBodyType
        PlainText = 0
        Html = 1
    End Enum

    <Flags>
    Public Enum ImportBodyOptions
        None = 0
        ImportRelatedFiles = 1
        ImportRelatedFilesFromUris = 2
    End Enum

    Public Class EmailAddress
        Public Property Email As String = ""
        Public Property DisplayName As String = ""
        Public Sub New()
        End Sub
        Public Sub New(address As String)
            Dim mb As MailboxAddress = Nothing
            If MailboxAddress.TryParse(If(address, ""), mb) Then
                Email = mb.Address
                DisplayName = If(mb.Name, "")
            Else
                Email = If(address, "")
            End If
        End Sub
        Friend Function ToMailbox() As MailboxAddress
            Return New MailboxAddress(DisplayName, Email)
        End Function
        Public Overrides Function ToString() As String
            If Email = "" Then Return ""
            Return ToMailbox().ToString()
        End Function
        Public Shared Widening Operator CType(a As EmailAddress) As String
            Return If(a Is Nothing, Nothing, a.ToString())
        End Operator
    End Class

    Public Class EmailAddressCollection
        Inherits List(Of EmailAddress)
        Public Overloads Sub Add(address As EmailAddress)
            MyBase.Add(address)
        End Sub
        Public Overloads Sub Add(address As String)
            AddFromString(address)
        End Sub
        Public Sub AddFromString(addresses As String)
            Dim list As InternetAddressList = Nothing
            If Not InternetAddressList.TryParse(If(addresses, ""), list) Then Return
            For Each mb In list.Mailboxes
                MyBase.Add(New EmailAddress With {.Email = mb.Address, .DisplayName = If(mb.Name, "")})
            Next
        End Sub
        Public ReadOnly Property AsString As String
            Get
                Return String.Join(", ", Me.Select(Function(a) a.ToString()))
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return AsString
        End Function
    End Class

    Public Class Attachment
        Friend ReadOnly Entity As MimeEntity
        Public Property IsInline As Boolean
        Friend Sub New(entity As MimeEntity, isInline As Boolean)
            Me.Entity = entity
            Me.IsInline = isInline
        End Sub
        Public ReadOnly Property Filename As String
            Get
                Dim n = If(Entity.ContentDisposition?.FileName, Entity.ContentType.Name)
                If String.IsNullOrEmpty(n) Then n = If(Entity.ContentId, "attachment") & If(TypeOf Entity Is MessagePart, ".eml", "")
                Return n
            End Get
        End Property
        Public ReadOnly Property FilenameOriginal As String
            Get
                Return Filename
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return Filename
            End Get
        End Property
        Public ReadOnly Property ContentID As String
            Get
                Return If(Entity.ContentId, "")
            End Get
        End Property
        Public Function Save(filename As String, overwrite As Boolean) As Boolean
            If File.Exists(filename) AndAlso Not overwrite Then Return False
            Using fs = File.Create(filename)
                If TypeOf Entity Is MessagePart Then
                    CType(Entity, MessagePart).Message.WriteTo(fs)
                Else
                    CType(Entity, MimePart).Content.DecodeTo(fs)
                End If
            End Using
            Return True
        End Function
    End Class

    Public Class AttachmentCollection
        Inherits List(Of Attachment)
        Public Overloads Sub Remove(filename As String)
            RemoveAll(Function(a) a.Filename = filename)
        End Sub
    End Class

    Public Class HeaderCollection
        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, String))
        Public Sub Add(name As String, value As String, replaceIfExists As Boolean)
            If replaceIfExists Then Items.RemoveAll(Function(h) String.Equals(h.Key, name, StringComparison.OrdinalIgnoreCase))
            Items.Add(New KeyValuePair(Of String, String)(name, value))
        End Sub
    End Class

    Public Class MessageBuilderConfig
        Public Property RelatedFilesFolder As String = ""
    End Class

    Public Class MessageParserConfig
        Public Property WorkingFolder As String = ""
    End Class

    Public Class MailMessage
        Implements IDisposable

        Public Property From As New EmailAddress
        Public Property Sender As New EmailAddress
        Public Property [To] As New EmailAddressCollection
        Public Property Cc As New EmailAddressCollection
        Public Property Bcc As New EmailAddressCollection
        Public Property Subject As String = ""
        Public Property BodyPlainText As String = ""
        Public Property BodyHtmlText As String = ""
        Public Property DateReceived As Date = Date.MinValue
        Public ReadOnly Property Attachments As New AttachmentCollection
        Public ReadOnly Property Headers As New HeaderCollection
        Public ReadOnly Property Builder As New MessageBuilderConfig
        Public ReadOnly Property Parser As New MessageParserConfig

        ''' <summary>The MIME type of the message's top part, e.g. "text/plain".</summary>
        Public ReadOnly Property ContentType As String
            Get
                Return ToMimeMessage().Body.ContentType.MimeType.ToLowerInvariant()
            End Get
        End Property

        Public Sub LoadBodyText(filename As String, bodyType As MessageBodyType, encoding As System.Text.Encoding, options As ImportBodyOptions)
            Dim text = File.ReadAllText(filename, encoding)
            If bodyType = MessageBodyType.PlainText Then
                BodyPlainText = text
                Return
            End If
            If options.HasFlag(ImportBodyOptions.ImportRelatedFiles) Then
                Dim folder = If(Builder.RelatedFilesFolder <> "", Builder.RelatedFilesFolder, Path.GetDirectoryName(filename))
                ' Local files named by src/background attributes go into the message as inline parts.
                text = Regex.Replace(text, "(?<a>\b(?:src|background)\s*=\s*[""'])(?<u>[^""']+)", Function(m)
                    Dim u = m.Groups("u").Value
                    If Regex.IsMatch(u, "^(cid|data|https?|mailto):", RegexOptions.IgnoreCase) Then Return m.Value
                    Dim p = If(u.StartsWith("file:", StringComparison.OrdinalIgnoreCase), New Uri(u).LocalPath, u)
                    If Not Path.IsPathRooted(p) Then p = Path.Combine(folder, p)
                    If Not File.Exists(p) Then Return m.Value
                    Dim part As New MimePart(MimeTypes.GetMimeType(p)) With {.Content = New MimeContent(New MemoryStream(File.ReadAllBytes(p))),
                        .ContentDisposition = New ContentDisposition(ContentDisposition.Inline), .ContentTransferEncoding = ContentEncoding.Base64,
                        .FileName = Path.GetFileName(p), .ContentId = MimeKit.Utils.MimeUtils.GenerateMessageId()}
                    Attachments.Add(New Attachment(part, True))
                    Return m.Groups("a").Value & "cid:" & part.ContentId
                End Function, RegexOptions.IgnoreCase)
            End If
            BodyHtmlText = text
        End Sub

        Public Sub LoadMessage(filename As String)
            FromMimeMessage(MimeMessage.Load(filename))
        End Sub

        Public Sub SaveMessage(filename As String)
            ToMimeMessage().WriteTo(filename)
        End Sub

        ''' <summary>Saves the inline parts into Parser.WorkingFolder and returns the HTML body pointing at them.</summary>
        Public Function GetHtmlAndSaveRelatedFiles() As String
            Dim html = BodyHtmlText
            If html = "" Then html = "<html><body>" & System.Net.WebUtility.HtmlEncode(BodyPlainText).Replace(vbCrLf, "<br/>").Replace(vbLf, "<br/>") & "</body></html>"
            For Each a In Attachments.Where(Function(x) x.IsInline AndAlso x.ContentID <> "")
                Dim p = Path.Combine(If(Parser.WorkingFolder <> "", Parser.WorkingFolder, Path.GetTempPath()), a.Filename)
                a.Save(p, True)
                html = html.Replace("cid:" & a.ContentID, p)
            Next
            Return html
        End Function

        Public Sub MakePlainBodyFromHtmlBody()
            Dim doc As New HtmlAgilityPack.HtmlDocument
            doc.LoadHtml(If(BodyHtmlText, ""))
            For Each n In doc.DocumentNode.Descendants().Where(Function(x) x.Name = "script" OrElse x.Name = "style" OrElse x.Name = "head").ToList
                n.Remove()
            Next
            For Each n In doc.DocumentNode.Descendants().Where(Function(x) x.Name = "br" OrElse x.Name = "p" OrElse x.Name = "div").ToList
                n.ParentNode.InsertBefore(doc.CreateTextNode(vbCrLf), n)
            Next
            BodyPlainText = HtmlAgilityPack.HtmlEntity.DeEntitize(doc.DocumentNode.InnerText).Trim()
        End Sub

        Friend Sub FromMimeMessage(m As MimeMessage)
            Dim fm = m.From.Mailboxes.FirstOrDefault()
            From = If(fm Is Nothing, New EmailAddress, New EmailAddress With {.Email = fm.Address, .DisplayName = If(fm.Name, "")})
            Sender = If(m.Sender Is Nothing, From, New EmailAddress With {.Email = m.Sender.Address, .DisplayName = If(m.Sender.Name, "")})
            [To] = New EmailAddressCollection : [To].AddFromString(m.To.ToString())
            Cc = New EmailAddressCollection : Cc.AddFromString(m.Cc.ToString())
            Bcc = New EmailAddressCollection : Bcc.AddFromString(m.Bcc.ToString())
            Subject = If(m.Subject, "")
            DateReceived = m.Date.LocalDateTime
            BodyPlainText = If(m.TextBody, "")
            BodyHtmlText = If(m.HtmlBody, "")
            Attachments.Clear()
            For Each part In m.BodyParts
                If TypeOf part Is TextPart AndAlso Not part.IsAttachment Then Continue For
                Attachments.Add(New Attachment(part, Not part.IsAttachment))
            Next
            Headers.Items.Clear()
            For Each h In m.Headers.Where(Function(x) x.Field.StartsWith("X-", StringComparison.OrdinalIgnoreCase))
                Headers.Items.Add(New KeyValuePair(Of String, String)(h.Field, h.Value))
            Next
        End Sub

        Friend Function ToMimeMessage() As MimeMessage
            Dim m As New MimeMessage
            If From.Email <> "" Then m.From.Add(From.ToMailbox())
            If Sender.Email <> "" AndAlso Sender.Email <> From.Email Then m.Sender = Sender.ToMailbox()
            m.To.AddRange([To].Select(Function(a) a.ToMailbox()))
            m.Cc.AddRange(Cc.Select(Function(a) a.ToMailbox()))
            m.Bcc.AddRange(Bcc.Select(Function(a) a.ToMailbox()))
            m.Subject = Subject
            If DateReceived <> Date.MinValue Then m.Date = DateReceived
            For Each h In Headers.Items
                m.Headers.Add(h.Key, h.Value)
            Next
            Dim bb As New BodyBuilder
            If BodyPlainText <> "" OrElse BodyHtmlText = "" Then bb.TextBody = BodyPlainText
            If BodyHtmlText <> "" Then bb.HtmlBody = BodyHtmlText
            For Each a In Attachments
                If a.IsInline Then bb.LinkedResources.Add(a.Entity) Else bb.Attachments.Add(a.Entity)
            Next
            m.Body = bb.ToMessageBody()
            Return m
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

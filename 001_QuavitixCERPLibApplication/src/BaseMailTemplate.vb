' Builds outgoing HTML mails from stored templates. EMailTemplate takes subject, body and flags
' from one database row. A caller fills Fields, then calls Initialize to substitute placeholders,
' then calls GetMailBeeMessage, which refuses to run before Initialize. The body is wrapped in a
' layout from BaseEMailTemplate, which reads HTML and font files from a customization folder under
' the registry-configured repository. When those files are missing or unreadable, it falls back to
' an embedded resource and Calibri 11pt.
Imports Quavitix.CERP.LibSystem

Public Class EMailTemplate
    Dim m_subject As String
    ''' <summary>
    ''' A new BaseEMailTemplate is created per EMailTemplate, so every construction rereads the
    ''' customization files.
    ''' </summary>
    Dim m_basemailtemplate As BaseEMailTemplate
    Dim m_bodyhtml As String
    ''' <summary>
    ''' Set only by Initialize; GetMailBeeMessage checks it to enforce the call order.
    ''' </summary>
    Dim m_isreplacedfields As Boolean = False
    Dim m_is_dontusesubject As Boolean = False

    Public ReadOnly Property TemplateID As Integer
    Public ReadOnly Property TemplateName As String
    Public ReadOnly Property TemplateKey As String

    Public ReadOnly Property Subject As String
        Get
            Return Me.m_subject
        End Get
    End Property

    Public ReadOnly Property BodyHTML As String
        Get
            Return Me.m_bodyhtml
        End Get
    End Property

    Public ReadOnly Property DocumentHTML As String
        Get
            ' Uses the current body, so reading this before Initialize returns the layout with the
            ' placeholders still unreplaced.
            Return LibApplication.MailHelper.SetBodyHTML(Me.m_basemailtemplate.HTML, Me.BodyHTML)
        End Get
    End Property


    Public ReadOnly Property DontUseSubject As Boolean
        Get
            Return Me.m_is_dontusesubject
        End Get
    End Property

    Public ReadOnly Property DefaultFontName As String = ""
    Public ReadOnly Property DefaultFontSize As String = ""

    ''' <summary>
    ''' Maps placeholder names to replacement values; must be filled before Initialize, which reads
    ''' it once.
    ''' </summary>
    Public ReadOnly Property Fields As New SortedList(Of String, String)

    Public Sub New(row As DataRow)
        Me.m_basemailtemplate = New BaseEMailTemplate

        Me.TemplateID = Conv.ToInteger(row("id"), 0)
        Me.TemplateKey = Conv.ToString(row("template_key"), "")
        Me.TemplateName = Conv.ToString(row("template_name"), "")

        Me.m_subject = Conv.ToString(row("template_subject"), "")
        Me.m_bodyhtml = Conv.ToString(row("template_body"), "")
        Me.m_is_dontusesubject = Conv.ToBool(row("is_dontusesubject"), False)
    End Sub

    ''' <summary>
    ''' Runs two passes, first "{KEY}" and then "[KEY]". Each key is trimmed and uppercased, so "
    ''' name " matches "{NAME}" but not "{name}". The plain-text option turns line breaks into
    ''' &lt;br/&gt; only in the body. CrLf is replaced first, so "a\r\nb" becomes "a&lt;br/&gt;b"
    ''' and not two breaks. A value inserted in the first pass that itself contains "[KEY]" text is
    ''' replaced again in the second pass.
    ''' </summary>
    Public Sub Initialize(Optional isBodyPlainText As Boolean = False)
        For Each key In Me.Fields.Keys
            Dim fieldKey = "{" & key.ToUpper.Trim & "}"
            Me.m_subject = Me.m_subject.Replace(fieldKey, Me.Fields.Item(key))
            If isBodyPlainText Then
                Me.m_bodyhtml = Me.m_bodyhtml.Replace(fieldKey, Me.Fields.Item(key).Replace(vbCrLf, "<br/>").Replace(vbCr, "<br/>").Replace(vbLf, "<br/>"))
            Else
                Me.m_bodyhtml = Me.m_bodyhtml.Replace(fieldKey, Me.Fields.Item(key))
            End If
        Next

        For Each key In Me.Fields.Keys
            Dim fieldKey = "[" & key.ToUpper.Trim & "]"
            Me.m_subject = Me.m_subject.Replace(fieldKey, Me.Fields.Item(key))
            If isBodyPlainText Then
                Me.m_bodyhtml = Me.m_bodyhtml.Replace(fieldKey, Me.Fields.Item(key).Replace(vbCrLf, "<br/>").Replace(vbCr, "<br/>").Replace(vbLf, "<br/>"))
            Else
                Me.m_bodyhtml = Me.m_bodyhtml.Replace(fieldKey, Me.Fields.Item(key))
            End If
        Next


        Me.m_isreplacedfields = True
    End Sub

    ''' <summary>
    ''' Throws InvalidOperationException until Initialize has run. It then builds the message from
    ''' the wrapped document, sets the replaced subject, and adds the template ID as a custom
    ''' header.
    ''' </summary>
    Public Function GetMailBeeMessage() As MailBee.Mime.MailMessage
        If Not Me.m_isreplacedfields Then
            Throw New InvalidOperationException("Die Mailvorlage wurde noch nicht initialisiert")
        End If

        Dim m As MailBee.Mime.MailMessage
        m = LibApplication.MailHelper.GetMailBeeMessageFromHTML(Me.DocumentHTML, "")
        m.Subject = Subject

        m.Headers.Add("X-DispoCalcTemplateID", TemplateID.ToString, True)

        Return m
    End Function
End Class

''' <summary>
''' Each property is assigned on every path through the constructor, including the catch branch, so
''' callers never see a null HTML.
''' </summary>
Public Class BaseEMailTemplate
    Public ReadOnly Property HTML As String
    Public ReadOnly Property DefaultFontName As String
    Public ReadOnly Property DefaultFontSize As String

    Public Sub New()
        Dim fileHtml As String = ""
        Dim fileFont As String = ""
        Try
            ' Read from the current user's registry hive, defaulting to "C:\", so the files are
            ' looked for in C:\customization when no repository is configured.
            Dim repository = CERPRegistry.GetStringValue("paths", "repository", "C:\", CERPRegistry.Hives.CurrentUser)
            repository = My.Computer.FileSystem.CombinePath(repository, "customization")

            fileHtml = My.Computer.FileSystem.CombinePath(repository, "BaseMailTemplate.html")
            fileFont = My.Computer.FileSystem.CombinePath(repository, "BaseMailTemplate.font")

            If My.Computer.FileSystem.FileExists(fileHtml) Then
                Me.HTML = My.Computer.FileSystem.ReadAllText(fileHtml)
            Else
                Me.HTML = My.Resources.MailEditorDocumentHTML
            End If

            If My.Computer.FileSystem.FileExists(fileFont) Then
                Dim datFont As String = My.Computer.FileSystem.ReadAllText(fileFont)
                ' The font file is expected as "Name|Size"; for example, "Arial|10pt" gives Arial
                ' and 10pt. Text after a second pipe is ignored, and "Arial|" yields an empty
                ' size.
                If Not datFont.Contains("|") Then
                    CERPTracing.GetInstance.Trace("Die Angabe für den DefaultFont in der BaseMailTemplate-Datei '" & fileFont & "' ist ungültig. Es wird der Standard verwendet (Calibri 11pt).", CERPTracing.TraceLevels.Warning, 1, False)
                    Me.DefaultFontName = "Calibri"
                    Me.DefaultFontSize = "11pt"
                Else
                    Dim lst As String() = datFont.Split("|"c)
                    Me.DefaultFontName = lst(0)
                    Me.DefaultFontSize = lst(1)
                End If
            Else
                Me.DefaultFontName = "Calibri"
                Me.DefaultFontSize = "11pt"
            End If

        Catch ex As Exception
            ' Any failure in the registry, path or file reads lands here, and the already-read
            ' HTML is overwritten with the resource default.
            CERPTracing.GetInstance.Trace("Fehler beim Einlesen der MailTemplate-Datei '" & fileHtml & "/" & fileFont & "': " & ex.Message & ". Das Standard-Template wird verwendet", CERPTracing.TraceLevels.Warning, 1, False)
            Me.HTML = My.Resources.MailEditorDocumentHTML
            Me.DefaultFontName = "Calibri"
            Me.DefaultFontSize = "11pt"
        End Try
    End Sub

End Class

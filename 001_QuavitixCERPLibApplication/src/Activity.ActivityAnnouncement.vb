' Keeps an announcement's text as a MIME message string and parses it again through MailBee on
' every read, to give HTML and plain-text views. DocumentHTML swaps the HTML body of that message
' and serializes it back into m_text. BodyHTML works one level deeper: it edits only the inner
' HTML of the body element and then writes the whole document back through DocumentHTML. Both
' constructors allow the Regarding member type, and the loading constructor converts stored text
' that is not MIME. Printing takes the plain text once per job and draws a header block on the
' first page before the body text. Publishing notifies each row of the user value list.
Imports Quavitix.CERP.LibController
Imports Quavitix.CERP.LibSystem

Public Class ActivityAnnouncement : Inherits Activity

    ''' <summary>
    ''' Text used while printing
    ''' </summary>
    Protected m_ptext As String

#Region " Properties "

    Public Overrides ReadOnly Property ActivityType() As Activity.ActivityTypes
        Get
            Return Activity.ActivityTypes.Announcement
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName() As String
        Get
            Return "Ankündigung"
        End Get
    End Property

    ''' <summary>
    ''' Das Activity.ActivityMemberTypes.Regarding
    ''' </summary>
    Public ReadOnly Property Regarding() As SortedList(Of String, ActivityMember)
        Get
            Return MyBase.Item(Activity.ActivityMemberTypes.Regarding)
        End Get
    End Property

    ''' <summary>
    ''' Gets the mailbee message object
    ''' </summary>
    ''' <remarks>
    ''' Must be disposed!!!
    ''' </remarks>
    Public ReadOnly Property MailBeeMessage() As MailBee.Mime.MailMessage
        Get
            ' Text is parsed again on every access, and a null Text is treated as an empty string.
            ' Each call returns a separate message object, so editing that object does not change
            ' the stored string.
            Return MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Text, ""))
        End Get
    End Property

    Public Overrides ReadOnly Property TextReadable() As Object
        Get
            ' Reads m_text directly, not Text. The plain body is rebuilt from the HTML body, and
            ' the Using block disposes the parsed message after the string is taken from it.
            Using mailbee_doc As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(m_text, ""))
                mailbee_doc.MakePlainBodyFromHtmlBody()
                Return mailbee_doc.BodyPlainText
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Das ganze HTML-Document dieser Ankündigung
    ''' </summary>
    Public Property DocumentHTML() As String
        Get
            Using mailbee_doc As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(m_text, ""))
                Return mailbee_doc.BodyHtmlText
            End Using
        End Get
        Set(ByVal value As String)
            ' The stored MIME string is replaced by the edited message serialized again. This
            ' setter does not set m_isdirty itself; BodyHTML does that after calling it.
            Using mailbee_doc As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(m_text, ""))
                mailbee_doc.BodyHtmlText = value
                m_text = MailHelper.GetMimeString(mailbee_doc)
            End Using

        End Set
    End Property

    Public Property BodyHTML() As String
        Get
            Dim html_engine As New MailBee.Html.Processor()
            html_engine.Dom.OuterHtml = DocumentHTML
            Dim body_elements As MailBee.Html.ElementReadOnlyCollection = html_engine.Dom.GetAllElementsByName("body")
            ' If the parsed DOM has no body element, for example a bare HTML fragment, the whole
            ' document stands in for the body.
            If body_elements.Count = 0 Then
                Return html_engine.Dom.OuterHtml
            Else
                Return body_elements(0).InnerHtml
            End If
        End Get
        Set(ByVal value As String)
            Dim html_engine As New MailBee.Html.Processor()
            html_engine.Dom.OuterHtml = DocumentHTML
            Dim body_elements As MailBee.Html.ElementReadOnlyCollection = html_engine.Dom.GetAllElementsByName("body")
            ' If the current document has no body element, the editor template resource becomes
            ' the document. If that template has no body either, the value becomes the entire
            ' document.
            If body_elements.Count = 0 Then
                html_engine.Dom.OuterHtml = My.Resources.MailEditorDocumentHTML
                Dim body_elements2 As MailBee.Html.ElementReadOnlyCollection = html_engine.Dom.GetAllElementsByName("body")
                If body_elements2.Count = 0 Then
                    html_engine.Dom.OuterHtml = value
                Else
                    body_elements2(0).InnerHtml = value
                End If
            Else
                body_elements(0).InnerHtml = value
            End If
            ' DocumentHTML replaces only the HTML body of the stored MIME message; the activity is
            ' then marked changed, as the Text setter does.
            DocumentHTML = html_engine.Dom.OuterHtml
            m_isdirty = True
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        ' The Or adds the Regarding flag to the allowed types. This must happen before
        ' InsertMember adds a Regarding member.
        Me.m_allowedmembertypes = Me.m_allowedmembertypes Or Activity.ActivityMemberTypes.Regarding
        ' A new announcement starts with one Regarding member, "announcement_all", at index 0.
        Me.InsertMember(0, "announcement_all", Activity.ActivityMemberTypes.Regarding, "")

        m_texttype = "mime"
        ' The initial content is the base e-mail template's HTML, wrapped as MIME and set through
        ' the Text property.
        Text = MailHelper.GetMimeStringFromHTML(New BaseEMailTemplate().HTML, "")

    End Sub

    Public Sub New(ByVal id As Integer, ByVal row_activity As System.Data.DataRow)
        MyBase.New(id, row_activity)
        Me.m_allowedmembertypes = Me.m_allowedmembertypes Or Activity.ActivityMemberTypes.Regarding
        ' Loaded text of any other type is treated as HTML and wrapped into MIME, so every other
        ' member can assume the text is MIME.
        If m_texttype <> "mime" Then
            ' convert any other format to mime
            Text = MailHelper.GetMimeStringFromHTML(Conv.ToString(m_text, ""), "")
            m_texttype = "mime"
        End If
        m_lockeditmode = LockEditModes.OnlyOwner
    End Sub


#End Region

#Region " Methods "

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityAnnouncement
    End Function

#Region " Printing "

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Protected Overrides Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.Print_PrintPage(sender, e)
        Dim font As New Drawing.Font("Segoe UI", 11, FontStyle.Regular)
        Dim font_emph As New Drawing.Font("Segoe UI", 11, FontStyle.Bold)


        e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

        Dim margin_left As Integer = m_printdoc.DefaultPageSettings.Margins.Left
        Dim margin_right As Integer = m_printdoc.DefaultPageSettings.Margins.Right
        Dim margin_top As Integer = m_printdoc.DefaultPageSettings.Margins.Top
        Dim margin_bottom As Integer = m_printdoc.DefaultPageSettings.Margins.Bottom

        Dim fwidth As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Width - margin_left - margin_right
        Dim fheight As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Height - margin_top - margin_bottom

        Dim bounds As Drawing.Rectangle = e.MarginBounds
        ' Only the first page gets the header of responsible owner, date, referred-to members and
        ' subject, followed by a rule. Later pages start the body at the top margin.
        If m_pagecount = 1 Then


            m_x = margin_left
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.responsible & ": ", m_x, m_y, font_emph, True, False, Drawing.GraphicsUnit.Millimeter)
            Dim data_left As Integer = m_x + 5
            ' With no owner, the label is drawn without a name.
            If Me.Owner.Count > 0 Then
                Print_DrawString(e.Graphics, Me.Owner.Values(0).MemberName, m_x, m_y, font, False, True, Drawing.GraphicsUnit.Millimeter)
            End If
            m_y += 2
            m_x = margin_left
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.date_string & ": ", m_x, m_y, font_emph, False, False, Drawing.GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Format(Me.Date_Start, "d"), data_left, m_y, font, False, True, Drawing.GraphicsUnit.Millimeter)
            m_y += 2
            m_x = margin_left
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.referred_to & ": ", m_x, m_y, font_emph, False, False, Drawing.GraphicsUnit.Millimeter)


            Dim regards As String = ""

            ' The member names are joined with ", ". Members A and B give "A, B", and no members
            ' give an empty string.
            For Each member As ActivityMember In Me.Regarding.Values
                If regards.Length > 0 Then
                    regards &= ", "
                End If
                regards &= member.MemberName
            Next
            Print_DrawString(e.Graphics, regards, data_left, m_y, font, False, True, Drawing.GraphicsUnit.Millimeter)

            m_y += 2

            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.subject & ": ", m_x, m_y, font_emph, False, False, Drawing.GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Conv.ToString(Subject, ""), data_left, m_y, font, True, False, Drawing.GraphicsUnit.Millimeter)
            m_x = margin_left
            m_y += 2
            m_y += 3
            Using pen As New Drawing.Pen(Drawing.Color.Black, 0.2F)
                e.Graphics.DrawLine(pen, New Drawing.Point(m_x, m_y), New Drawing.Point(m_x + fwidth, m_y))
            End Using
            m_y += 5
            ' The height keeps the bottom edge at the bottom of the printable area. With fheight
            ' 250, margin_top 20 and m_y 60, the height is 210, so the bottom sits at 270, which
            ' equals margin_top + fheight.
            bounds = New Rectangle(margin_left, m_y, fwidth, fheight - m_y + margin_top)
        Else
            bounds = New Rectangle(margin_left, margin_top, fwidth, fheight)
        End If
        ' Print_DrawBody's result decides whether another page follows. Every page draws from the
        ' same m_ptext taken in Print_Begin.
        e.HasMorePages = Print_DrawBody(e.Graphics, m_ptext, bounds, font, Drawing.GraphicsUnit.Millimeter)

        ' The fonts are created anew for every page, so they are released here at the end of each
        ' page.
        Memory.DisposeObject(font)
        Memory.DisposeObject(font_emph)
    End Sub

    Protected Overrides Sub Print_Begin(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.Print_Begin(sender, e)
        ' The readable text is taken once when the print job starts, and every page draws from this copy.
        m_ptext = Conv.ToString(TextReadable, "")
    End Sub
#End Region

    ''' <summary>
    ''' Notifies every user that a new announcement has been published
    ''' </summary>
    Protected Overrides Sub SendNotifies()
        MyBase.SendNotifies()

        ' Both filter arguments are empty strings. One notification goes out per returned row, and
        ' a null usersystemname becomes an empty recipient name.
        For Each urow As DataRow In CERPApplication.Instance.ValueList("user").GetFirstTableSelect("", "")
            NotifyHelper.Notify("activity.newannouncement", "Neue Ankündigung", "Eine neue Ankündigung mit dem Titel '" & Conv.ToString(Subject, "") & "' wurde veröffentlicht.", Conv.ToString(urow("usersystemname"), ""), "activity", ID, False)
        Next
    End Sub

#End Region

End Class

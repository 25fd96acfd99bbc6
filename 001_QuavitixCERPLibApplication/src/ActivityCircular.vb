' Models a circular as a MIME mail message addressed to EMailTo recipients, with Regarding members
' as references, and adds printing and notification to the Activity base. The activity text lives
' in m_text as a MIME string. DocumentHTML parses that string, reads or replaces its HTML body,
' and serializes it back, while BodyHTML works one level deeper, on the markup inside the body
' element. TextReadable turns the HTML body into plain text, which Print_Begin stores in m_ptext
' before Print_PrintPage draws it under a header that appears only on the first page. SendNotifies
' takes one of two branches: when the current user is the owner it alerts recipient users about
' the circular, and otherwise it tells the owner that the circular was confirmed.
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Rundschreiben
''' </summary>
Public Class ActivityCircular
    Inherits Activity

    ''' <summary>
    ''' Plain text captured by Print_Begin and read by every Print_PrintPage call, so all pages of
    ''' one print job draw from the same string.
    ''' </summary>
    Protected m_ptext As String

    Public Overrides ReadOnly Property ActivityType As Activity.ActivityTypes
        Get
            Return Activity.ActivityTypes.Circular
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName As String
        Get
            Return "Rundschreiben"
        End Get
    End Property

    'Shortcuts
    Public ReadOnly Property Regarding As SortedList(Of String, ActivityMember)
        Get
            Return Me.Item(Activity.ActivityMemberTypes.Regarding)
        End Get
    End Property
    Public ReadOnly Property EMailTo As SortedList(Of String, ActivityMember)
        Get
            Return Me.Item(Activity.ActivityMemberTypes.EMailTo)
        End Get
    End Property

    ''' <summary>
    ''' Welche Mitglieder können eine Bestätigung haben?
    ''' </summary>
    Public Overrides ReadOnly Property ConfirmationMembers As ActivityMemberTypes
        Get
            ' Only EMailTo members are offered confirmations; they are the same members that
            ' SendNotifies alerts about a new circular.
            Return ActivityMemberTypes.EMailTo
        End Get
    End Property
    ''' <summary>
    ''' Kann die Bestätigungen verwenden
    ''' </summary>
    Public Overrides ReadOnly Property CanUseConfirmations As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property MailBeeMessage As MailBee.Mime.MailMessage
        Get
            ' Each read parses a new message from the MIME text, with null turned into an empty
            ' string first; the returned MailMessage is disposable and the caller owns it.
            Return MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Text, ""))
        End Get
    End Property

    Public Overrides ReadOnly Property TextReadable As Object
        Get
            ' The parsed message is disposed when the Using block exits, so only the plain-text
            ' string derived from the HTML part leaves the property.
            Using mb_m As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Me.m_text, ""))
                mb_m.MakePlainBodyFromHtmlBody()
                Return mb_m.BodyPlainText
            End Using
        End Get
    End Property

    Public Property DocumentHTML As String
        Get
            ' Nothing is cached: every read parses the whole MIME string again.
            Using mb_m As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Me.m_text, ""))
                Return mb_m.BodyHtmlText
            End Using
        End Get
        Set(value As String)
            ' Parse the current MIME text, swap only the HTML body, then serialize the whole
            ' message back into m_text, so the rest of the parsed message is written back
            ' unchanged.
            Using mail As MailBee.Mime.MailMessage = MailHelper.GetMailBeeMessageFromMimeString(Conv.ToString(Me.m_text, ""))
                mail.BodyHtmlText = value
                Me.m_text = MailHelper.GetMimeString(mail)
            End Using
        End Set
    End Property

    ''' <summary>
    ''' Reads or writes only the markup inside the first body element of DocumentHTML; the
    ''' surrounding document markup is kept as it was parsed.
    ''' </summary>
    Public Property BodyHTML() As String
        Get
            Dim aProcessor As New MailBee.Html.Processor
            aProcessor.Dom.OuterHtml = Me.DocumentHTML

            Dim aBodyColl As MailBee.Html.ElementReadOnlyCollection = aProcessor.Dom.GetAllElementsByName("body")
            ' If the document has no body element, the getter falls back to returning the whole
            ' parsed markup.
            If aBodyColl.Count = 0 Then
                'No body
                Return aProcessor.Dom.OuterHtml
            Else
                Return aBodyColl(0).InnerHtml
            End If
        End Get
        Set(ByVal value As String)
            Dim aProcessor As New MailBee.Html.Processor
            aProcessor.Dom.OuterHtml = Me.DocumentHTML

            Dim aBodyColl As MailBee.Html.ElementReadOnlyCollection = aProcessor.Dom.GetAllElementsByName("body")
            ' A document without a body is discarded and replaced by the MailEditorDocumentHTML
            ' resource, so the new content lands inside that template's body; value becomes the
            ' whole document only if the template has no body either.
            If aBodyColl.Count = 0 Then
                '' No body
                aProcessor.Dom.OuterHtml = My.Resources.MailEditorDocumentHTML

                Dim aBodyColl2 As MailBee.Html.ElementReadOnlyCollection = aProcessor.Dom.GetAllElementsByName("body")
                If aBodyColl2.Count = 0 Then
                    aProcessor.Dom.OuterHtml = value
                Else
                    aBodyColl2(0).InnerHtml = value
                End If
            Else
                aBodyColl(0).InnerHtml = value
            End If

            ' DocumentHTML replaces only the HTML body of the parsed message; the activity is then
            ' marked changed, as the Text setter does.
            Me.DocumentHTML = aProcessor.Dom.OuterHtml
            Me.m_isdirty = True
        End Set
    End Property

    ''' <summary>
    ''' Order matters here: m_texttype is set to mime before Text is assigned a MIME string built
    ''' from a fresh BaseEMailTemplate's HTML.
    ''' </summary>
    Sub New()
        MyBase.New()

        'Mitgliedstyp
        Me.m_allowedmembertypes = Me.m_allowedmembertypes _
            Or Activity.ActivityMemberTypes.Regarding _
            Or Activity.ActivityMemberTypes.EMailTo

        'Setzt den Texttyp
        Me.m_texttype = "mime"
        'Setzt den HTML Text
        Me.Text = MailHelper.GetMimeStringFromHTML((New BaseEMailTemplate).HTML, "")
    End Sub

    ''' <summary>
    ''' Loading constructor; stored text that is not MIME yet is converted once, and only the
    ''' in-memory copy takes the converted form.
    ''' </summary>
    Sub New(ByVal id As Integer, ByVal row_activity As DataRow)
        MyBase.New(id, row_activity)

        'Mitgliedstyp
        Me.m_allowedmembertypes = Me.m_allowedmembertypes _
            Or Activity.ActivityMemberTypes.Regarding _
            Or Activity.ActivityMemberTypes.EMailTo

        'Setzt den Mime-Text
        If Me.m_texttype <> "mime" Then
            ' The stored text is read as HTML and wrapped into MIME; the type switch afterwards
            ' keeps the conversion from running a second time on this object.
            Me.Text = MailHelper.GetMimeStringFromHTML(Conv.ToString(Me.m_text, ""), "")
            Me.m_texttype = "mime"
        End If


        ' A sent circular is locked completely; every other Flag_Sent value leaves it editable by
        ' the owner only.
        Select Case Me.Flag_Sent
            Case FlagSent.Sent
                Me.m_lockeditmode = LockEditModes.Complete
            Case Else
                Me.m_lockeditmode = LockEditModes.OnlyOwner
        End Select

    End Sub

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityCircular
    End Function

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Print_DrawBody's result becomes HasMorePages, so PrintDocument raises this event again for
    ''' as long as body text remains.
    ''' </summary>
    Protected Overrides Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.Print_PrintPage(sender, e)

        'Anzeige
        Dim font_body As New Font("Segoe UI", 11, FontStyle.Regular)
        Dim font_bodyBold As New Font("Segoe UI", 11, FontStyle.Bold)

        ' With millimetre page units, the margins, the paper size and every m_x and m_y step below
        ' are used as millimetre values.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim margins_left As Integer = m_printdoc.DefaultPageSettings.Margins.Left
        Dim margins_right As Integer = m_printdoc.DefaultPageSettings.Margins.Right
        Dim margins_top As Integer = m_printdoc.DefaultPageSettings.Margins.Top
        Dim margins_bottom As Integer = m_printdoc.DefaultPageSettings.Margins.Bottom

        ' Printable width and height are the paper size minus both margins in each direction.
        Dim width As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Width - margins_left - margins_right
        Dim height As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Height - margins_top - margins_bottom

        ' Only a default; both branches below replace it.
        Dim rect_body As Rectangle = e.MarginBounds

        'Titelblock drucken
        If Me.m_pagecount = 1 Then 'Nur auf der ersten Seite

            'Inhalt der Mail
            Me.m_x = margins_left

            '' Owner
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.responsible + ": ", m_x, m_y, font_bodyBold, True, False, GraphicsUnit.Millimeter)
            ' The value column starts 5 units to the right of the label's x position.
            Dim x_data As Integer = m_x + 5 'Nebendran
            If Owner.Count > 0 Then
                Print_DrawString(e.Graphics, Owner.Values(0).MemberName, m_x, m_y, font_body, False, True, GraphicsUnit.Millimeter)
            End If
            m_y += 2

            '' Erstellt am
            m_x = margins_left
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.date_string + ": ", m_x, m_y, font_bodyBold, False, False, GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Format(Date_Start, "d"), x_data, m_y, font_body, False, True, GraphicsUnit.Millimeter)
            m_y += 2

            '' Betrifft
            m_x = margins_left
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.referred_to + ": ", m_x, m_y, font_bodyBold, False, False, GraphicsUnit.Millimeter)
            Dim strRegardedTo As String = ""
            ' All Regarding names are joined with ", "; with no Regarding members an empty string
            ' is drawn.
            For Each member As ActivityMember In Me.Regarding.Values
                If strRegardedTo.Length > 0 Then
                    strRegardedTo &= ", "
                End If
                strRegardedTo &= member.MemberName
            Next
            Print_DrawString(e.Graphics, strRegardedTo, x_data, m_y, font_body, False, True, GraphicsUnit.Millimeter)
            m_y += 2

            '' Betreff
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.subject + ": ", m_x, m_y, font_bodyBold, False, False, GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Conv.ToString(Subject, ""), x_data, m_y, font_body, True, False, GraphicsUnit.Millimeter)

            'Linie
            m_x = margins_left
            ' Together with the next line, the separator rule sits 5 units below the subject, and
            ' another 5 are added after it before the body starts.
            m_y += 2
            m_y += 3
            Using pn As New Pen(Color.Black, 0.2)
                e.Graphics.DrawLine(pn, New Point(m_x, m_y), New Point(m_x + width, m_y))
            End Using
            m_y += 5

            ' The body runs from the current m_y down to the bottom of the printable area: with
            ' margins_top 20, height 257 and m_y 50, the height is 257 − 50 + 20 = 227, ending at
            ' 277 = 20 + 257.
            rect_body = New Rectangle(margins_left, m_y, width, height - m_y + margins_top)
        Else

            ' Later pages skip the header, so the body fills the whole printable area from the top
            ' margin.
            rect_body = New Rectangle(margins_left, margins_top, width, height)

        End If

        'Den Text drucken
        e.HasMorePages = Print_DrawBody(e.Graphics, m_ptext, rect_body, font_body, GraphicsUnit.Millimeter)


        'Objekte wieder freigeben
        Memory.DisposeObject(font_body)
        Memory.DisposeObject(font_bodyBold)
    End Sub

    ''' <summary>
    ''' Runs once per print job before the first page, so the MIME text is parsed and flattened to
    ''' plain text only once rather than on every page.
    ''' </summary>
    Protected Overrides Sub Print_Begin(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.Print_Begin(sender, e)

        'Erstelle Daten

        m_ptext = Conv.ToString(TextReadable, "")
    End Sub

    ''' <summary>
    ''' Runs after the base notifications; the branch depends only on whether the current user is
    ''' the owner.
    ''' </summary>
    Protected Overrides Sub SendNotifies()

        MyBase.SendNotifies()

        If Me.CurrentUserIsOwner Then   'Rundschreiben wurde erstellt

            'Benachrichtige alle Empfänger
            For Each member As ActivityMember In Me.Members.Values
                ' Only EMailTo members that point to a user object are alerted; other members, and
                ' users whose data lookup returns nothing, are skipped.
                If member.MemberType = ActivityMemberTypes.EMailTo AndAlso member.ObjectType = "user" Then
                    Dim userid As Integer = Conv.ToInteger(member.ObjectID, 0)
                    Dim aUser As DataRow = CERPApplication.Instance.GetUserData(userid)
                    If Not aUser Is Nothing Then
                        'Notify
                        NotifyHelper.Notify("activity.newcircular", "Neues Rundschreiben", "Ein neues Rundschreiben mit dem Titel '" & Conv.ToString(Me.Subject, "") & "' wurde für Sie veröffentlicht.", Conv.ToString(aUser("usersystemname"), ""), "activity", Me.ID, False)
                    End If
                End If
            Next

        Else    'Rundschreiben wurde bestätigt
            ' Without an owner nobody is notified of the confirmation.
            If Me.Owner.Count > 0 Then

                ' Stays empty if the owner's user data is missing, and the notification is then
                ' sent with an empty receiver.
                Dim sReceiver As String = ""
                ' Falls back to the login name when no user record is found for it.
                Dim sConfirmedBy As String = My.User.Name

                Dim aUser As DataRow = CERPApplication.Instance.GetUserData(Conv.ToInteger(Me.Owner.Values(0).ObjectID, 0))
                If Not aUser Is Nothing Then
                    sReceiver = Conv.ToString(aUser("usersystemname"), "")
                End If

                aUser = CERPApplication.Instance.GetUserData(My.User.Name)
                If Not aUser Is Nothing Then
                    sConfirmedBy = Conv.ToString(aUser("username_full_readable"), "")
                End If

                'Benachrichtigen
                NotifyHelper.Notify("activity.confirmedcircular", "Rundschreiben wurde bestätigt", "Das Rundschreiben mit dem Titel '" & Conv.ToString(Me.Subject, "") & "' wurde von " & sConfirmedBy & " bestätigt.", sReceiver, "activity", Me.ID, False)
            End If
        End If

    End Sub
End Class

' Models a phone call record with Regarding members and a phone number, and prints it in the same
' header-plus-body layout as the other activity types. A new call is created as already finished:
' its work state is Reached, its start time is the moment of creation, its closed flag is set, and
' its direction comes from an application setting. The loading constructor reads the phone number
' and the call direction from the activity row. Print_Begin stores Text in m_ptext once per job,
' and Print_PrintPage draws the header on page one and keeps requesting pages while Print_DrawBody
' reports more text.
Imports Quavitix.CERP.LibSystem

''' <summary>
''' Telefonanruf
''' </summary>
Public Class ActivityPhoneCall
    Inherits Activity

    ''' <summary>
    ''' Filled by Print_Begin and read by each Print_PrintPage call of the same job.
    ''' </summary>
    Protected m_ptext As String

    Public Overrides ReadOnly Property ActivityType As Activity.ActivityTypes
        Get
            Return Activity.ActivityTypes.PhoneCall
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName As String
        Get
            Return "Telefongesprächsnotiz"
        End Get
    End Property

    ''' <summary>
    ''' Resolves the owner through the member list, the same lookup that Regarding uses.
    ''' </summary>
    Public Overrides ReadOnly Property Owner As SortedList(Of String, ActivityMember)
        Get
            Return Me.Item(Activity.ActivityMemberTypes.Owner)
        End Get
    End Property

    'Shortcuts
    Public ReadOnly Property Regarding As SortedList(Of String, ActivityMember)
        Get
            Return Me.Item(Activity.ActivityMemberTypes.Regarding)
        End Get
    End Property


    ''' <summary>
    ''' The allowed member types gain Regarding and PhoneNumber, and the number starts empty.
    ''' </summary>
    Sub New()
        MyBase.New()

        'Mitgliedstyp
        Me.m_allowedmembertypes = Me.m_allowedmembertypes _
            Or Activity.ActivityMemberTypes.Regarding _
            Or Activity.ActivityMemberTypes.PhoneNumber

        'Telefonnummer
        Me.m_phonenumber = ""

        'Telefonanruf default einstellen
        Select Case Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("activitysettings.phonecalls.defaultphonecalltype", Nothing, Nothing), 0)
            ' The setting is read as an integer; only Incoming or Outgoing is taken over, and any
            ' other value gives NotSpecified.
            Case Activity.PhoneCallTypes.Incoming
                'Incoming
                m_phonecalltype = Activity.PhoneCallTypes.Incoming
            Case Activity.PhoneCallTypes.Outgoing
                'Outgoing
                m_phonecalltype = Activity.PhoneCallTypes.Outgoing
            Case Else
                'Nicht ausgewählt
                m_phonecalltype = Activity.PhoneCallTypes.NotSpecified
        End Select


        'Arbeitsstatus Erledigt
        Me.m_workstate = Activity.WorkStates.Reached

        ' A new call is stamped with the current time as its start.
        Me.m_date_start = Date.Now

        'Flag auf Erledigt stellen
        Me.m_flag_closed = 1

    End Sub

    ''' <summary>
    ''' The phone number is taken from the row as it is, and the call type as an integer with 0 as
    ''' the fallback passed to Conv.ToInteger.
    ''' </summary>
    Sub New(ByVal id As Integer, ByVal row_activity As DataRow)
        MyBase.New(id, row_activity)

        'Mitgliedstyp
        Me.m_allowedmembertypes = Me.m_allowedmembertypes _
            Or Activity.ActivityMemberTypes.Regarding _
            Or Activity.ActivityMemberTypes.PhoneNumber

        'Telefonnummer
        Me.m_phonenumber = row_activity("phonenumber")

        'Eingehend/Ausgehend
        Me.m_phonecalltype = Conv.ToInteger(row_activity("phonecalltype"), 0)
    End Sub

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityPhoneCall
    End Function

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' First-page header with owner, date, Regarding names and subject, then the body, continued on
    ''' further pages while text remains.
    ''' </summary>
    Protected Overrides Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.Print_PrintPage(sender, e)

        'Anzeige
        Dim font_body As New Font("Segoe UI", 11, FontStyle.Regular)
        Dim font_bodyBold As New Font("Segoe UI", 11, FontStyle.Bold)

        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim margins_left As Integer = m_printdoc.DefaultPageSettings.Margins.Left
        Dim margins_right As Integer = m_printdoc.DefaultPageSettings.Margins.Right
        Dim margins_top As Integer = m_printdoc.DefaultPageSettings.Margins.Top
        Dim margins_bottom As Integer = m_printdoc.DefaultPageSettings.Margins.Bottom

        Dim width As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Width - margins_left - margins_right
        Dim height As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Height - margins_top - margins_bottom

        Dim rect_body As Rectangle = e.MarginBounds

        'Titelblock drucken
        If Me.m_pagecount = 1 Then 'Nur auf der ersten Seite

            Me.m_x = margins_left

            '' Owner
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.responsible + ": ", m_x, m_y, font_bodyBold, True, False, GraphicsUnit.Millimeter)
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
            ' Regarding names joined by ", "; with none, an empty string is printed.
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
            m_y += 2
            m_y += 3
            Using pn As New Pen(Color.Black, 0.2)
                e.Graphics.DrawLine(pn, New Point(m_x, m_y), New Point(m_x + width, m_y))
            End Using
            m_y += 5

            ' Body height spans from m_y to the bottom of the printable area: top 20, height 257,
            ' m_y 50 gives 227.
            rect_body = New Rectangle(margins_left, m_y, width, height - m_y + margins_top)
        Else

            ' Pages after the first print the body only, from the top margin.
            rect_body = New Rectangle(margins_left, margins_top, width, height)

        End If

        'Den Text drucken
        e.HasMorePages = Print_DrawBody(e.Graphics, m_ptext, rect_body, font_body, GraphicsUnit.Millimeter)


        'Objekte wieder freigeben
        Memory.DisposeObject(font_body)
        Memory.DisposeObject(font_bodyBold)
    End Sub

    ''' <summary>
    ''' Text is printed as it is, with no conversion.
    ''' </summary>
    Protected Overrides Sub Print_Begin(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.Print_Begin(sender, e)

        'Erstelle Daten

        m_ptext = Conv.ToString(Text, "")
    End Sub
End Class

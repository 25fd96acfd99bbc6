' Implements the appointment kind of activity on top of the Activity base class. The constructors
' add regarding, required-attendee and optional-attendee members to the allowed member types. A
' new appointment takes its location from a stored setting, while a loaded one takes it from its
' data row. Printing works in two steps. Print_Begin stores the text in m_ptext once per job.
' Print_PrintPage then draws a header block on the first page only, moving the shared m_y cursor
' down, and lets Print_DrawBody fill the remaining area and decide whether another page follows.
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibDatabase.Tables
Imports Quavitix.CERP.LibDatabase.TagHandler
Imports Quavitix.CERP.LibSystem

''' -------------------------------------------------------------------
''' <summary>
''' Public Class ActivityAppointment
''' </summary>
''' -------------------------------------------------------------------
Public Class ActivityAppointment
    Inherits Activity

    ''' <summary>
    ''' Body text captured in Print_Begin and passed to Print_DrawBody on every page of the print
    ''' job.
    ''' </summary>
    Protected m_ptext As String

    Public Overrides ReadOnly Property ActivityType() As Activity.ActivityTypes
        Get
            Return ActivityTypes.Appointment
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName() As String
        Get
            Return My.Resources.GlobalStrings.activity_appointment
        End Get
    End Property

    ''' <summary>
    ''' Each member list comes from the default indexer, keyed by the member type flag.
    ''' </summary>
    Public ReadOnly Property Regarding() As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Regarding)
        End Get
    End Property

    Public ReadOnly Property Attendees_Required() As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Attendee_Required)
        End Get
    End Property

    Public ReadOnly Property Attendees_Optional() As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Attendee_Optional)
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' OR-ing adds the three flags to whatever the base constructor already allowed, so the
        ' flags must be distinct bits to combine.
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Attendee_Required Or ActivityMemberTypes.Attendee_Optional Or ActivityMemberTypes.Regarding

        'get default location
        m_location = CERPApplication.Instance.ContentDatabase.GetSettingValue("activitysettings.appointments.defaultlocation", Nothing, CERPSqlDatabase.ConnectionModes.Default).ToString()
    End Sub

    Public Sub New(ByVal id As Integer, ByVal row_activity As DataRow)
        MyBase.New(id, row_activity)

        ' The loaded case widens the allowed types in the same way, so new and stored appointments
        ' accept the same member kinds.
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Attendee_Required Or ActivityMemberTypes.Attendee_Optional Or ActivityMemberTypes.Regarding

        'load location
        m_location = row_activity("location")
    End Sub

    ''' <summary>
    ''' Factory used by the base class to open the edit window; the garage subclass overrides it to
    ''' open its own window.
    ''' </summary>
    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityAppointment()
    End Function

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Protected Overrides Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' The base draws its part of the page first; the header below continues from the m_x/m_y
        ' state it leaves.
        MyBase.Print_PrintPage(sender, e)

        Dim stdFont As New Font("Segoe UI", 11, FontStyle.Regular)
        Dim boldFont As New Font("Segoe UI", 11, FontStyle.Bold)
        ' From here on every coordinate and size passed to the graphics object is read as
        ' millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim MarginLeft As Integer = m_printdoc.DefaultPageSettings.Margins.Left
        Dim MarginRight As Integer = m_printdoc.DefaultPageSettings.Margins.Right
        Dim MarginTop As Integer = m_printdoc.DefaultPageSettings.Margins.Top
        Dim MarginBottom As Integer = m_printdoc.DefaultPageSettings.Margins.Bottom

        ' Usable area is the paper size minus both margins, e.g. a 210 mm wide page with 20 mm
        ' left and right margins gives 170.
        Dim m_usableWidth As Integer = LibSystem.PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Width - MarginLeft - MarginRight
        Dim m_usableHeight As Integer = LibSystem.PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Height - MarginTop - MarginBottom

        ' This initial value is replaced in both branches below before it is used.
        Dim rect As Rectangle = e.MarginBounds

        ' The header block is drawn only when m_pagecount is 1; later pages carry only body text.
        If m_pagecount = 1 Then
            m_x = MarginLeft
            Me.Print_DrawString(e.Graphics, My.Resources.GlobalStrings.responsible & ": ", m_x, m_y, boldFont, True, False, GraphicsUnit.Millimeter)

            ' Column offsets from the left margin: values at +5, the end label at +50 and the end
            ' value at +60, so a 20 mm margin gives 25, 70 and 80.
            Dim col_date As Integer = m_x + 5
            Dim col_date2 As Integer = m_x + 50
            Dim col_time2 As Integer = col_date2 + 10

            ' Only the first owner's name is printed, and the name is left blank if there is no
            ' owner.
            If Owner.Count > 0 Then
                Me.Print_DrawString(e.Graphics, Owner.Values(0).MemberName, m_x, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
            End If
            m_y += 2

            m_x = MarginLeft
            Me.Print_DrawString(e.Graphics, "Start: ", m_x, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
            Me.Print_DrawString(e.Graphics, Format(Date_Start, "dd.MM.yyyy  HH:mm"), col_date, m_y, stdFont, False, False, GraphicsUnit.Millimeter)

            Me.Print_DrawString(e.Graphics, "Ende: ", col_date2, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
            Me.Print_DrawString(e.Graphics, Format(Date_End, "dd.MM.yyyy  HH:mm"), col_time2, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
            m_y += 2

            m_x = MarginLeft
            Dim str_regarding As String = ""
            ' Names are joined with ", ", e.g. two members A and B give "A, B"; with no members
            ' the string stays empty and the whole row is skipped.
            For Each member As ActivityMember In Me.Regarding.Values
                If str_regarding.Length > 0 Then str_regarding &= ", "
                str_regarding &= member.MemberName
            Next
            If str_regarding.Trim.Length > 0 Then
                Me.Print_DrawString(e.Graphics, My.Resources.GlobalStrings.referred_to & ": ", m_x, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
                Me.Print_DrawString(e.Graphics, str_regarding, col_date, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
                m_y += 2
            End If

            m_x = MarginLeft
            Dim str_attendee_required As String = ""
            For Each member As ActivityMember In Me.Attendees_Required.Values
                If str_attendee_required.Length > 0 Then str_attendee_required &= ", "
                str_attendee_required &= member.MemberName
            Next
            If str_attendee_required.Trim.Length > 0 Then
                Me.Print_DrawString(e.Graphics, "Teilnehmer: ", m_x, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
                Me.Print_DrawString(e.Graphics, str_attendee_required, col_date, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
                m_y += 2
            End If

            m_x = MarginLeft
            Dim str_attendee_optional As String = ""
            For Each member As ActivityMember In Me.Attendees_Optional.Values
                If str_attendee_optional.Length > 0 Then str_attendee_optional &= ", "
                str_attendee_optional &= member.MemberName
            Next
            If str_attendee_optional.Trim.Length > 0 Then
                Me.Print_DrawString(e.Graphics, "Optional: ", m_x, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
                Me.Print_DrawString(e.Graphics, str_attendee_optional, col_date, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
                m_y += 2
            End If

            m_x = MarginLeft
            Me.Print_DrawString(e.Graphics, My.Resources.GlobalStrings.subject & ": ", m_x, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
            Me.Print_DrawString(e.Graphics, Conv.ToString(Subject, ""), col_date, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
            m_y += 2

            m_x = MarginLeft
            Me.Print_DrawString(e.Graphics, "Ort: ", m_x, m_y, boldFont, False, False, GraphicsUnit.Millimeter)
            Me.Print_DrawString(e.Graphics, Conv.ToString(Location, ""), col_date, m_y, stdFont, False, True, GraphicsUnit.Millimeter)
            m_y += 2

            ' Extra gap before the separator line so it does not touch the location row.
            m_y += 3

            'draw line as separtor
            m_x = MarginLeft
            ' A 0.2 mm black pen; Using disposes it right after the line is drawn.
            Using p As New Pen(Color.Black, 0.2)
                e.Graphics.DrawLine(p, New Point(m_x, m_y), New Point(m_x + m_usableWidth, m_y))
            End Using
            m_y += 5

            'calculate multi-paged rectangle
            rect = New Rectangle(MarginLeft, m_y, m_usableWidth, m_usableHeight - m_y + MarginTop)
        Else
            'for all other pages use standard bounds
            rect = New Rectangle(MarginLeft, MarginTop, m_usableWidth, m_usableHeight)
        End If

        'draw body
        e.HasMorePages = Me.Print_DrawBody(e.Graphics, m_ptext, rect, stdFont, GraphicsUnit.Millimeter)

        ' Both fonts are created anew on each page, so they are released here on each page as
        ' well.
        Memory.DisposeObject(stdFont)
        Memory.DisposeObject(boldFont)
    End Sub

    Protected Overrides Sub Print_Begin(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.Print_Begin(sender, e)

        ' Runs once before the first page; a Nothing text becomes "" so the body drawing always
        ' receives a string.
        m_ptext = Conv.ToString(Text, "")
    End Sub

End Class

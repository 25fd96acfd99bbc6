' Implements a task activity whose due date is its end date and which can be printed. The first
' printed page starts with a header: owner, start and due dates, Regarding names and subject,
' followed by a rule. Every page then fills its remaining area with the task text captured in
' Print_Begin. Print_PrintPage relies on the base class's page counter and the shared cursor m_x
' and m_y, and the body printer decides whether more pages follow. When notifications are sent,
' the creator is told if someone else has closed a task they delegated.
Imports System.Drawing
Imports System.Drawing.Printing
Imports Quavitix.CERP.LibSystem

Public Class ActivityTask
    Inherits Activity

    Public Overrides ReadOnly Property ActivityType As ActivityTypes
        Get
            Return ActivityTypes.Task
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName As String
        Get
            Return My.Resources.GlobalStrings.activity_task
        End Get
    End Property

    Public ReadOnly Property Regarding As SortedList(Of String, ActivityMember)
        Get
            Return Me(ActivityMemberTypes.Regarding)
        End Get
    End Property

    Public Overrides ReadOnly Property Date_Due As Object
        Get
            Return m_date_end
        End Get
    End Property

    Public Sub New()
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Regarding
        ' Only new tasks start flagged for follow-up; loaded tasks keep their stored flag.
        m_flag_followup = FollowupFlags.Followup
    End Sub

    Public Sub New(id As Integer, row_activity As DataRow)
        MyBase.New(id, row_activity)
        m_allowedmembertypes = m_allowedmembertypes Or ActivityMemberTypes.Regarding
    End Sub

    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityTask
    End Function

    Public Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Protected Overrides Sub Print_PrintPage(sender As Object, e As PrintPageEventArgs)
        MyBase.Print_PrintPage(sender, e)

        Dim f_normal As New Font("Segoe UI", 11.0F, FontStyle.Regular)
        Dim f_bold As New Font("Segoe UI", 11.0F, FontStyle.Bold)

        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim d_margin As Integer = m_printdoc.DefaultPageSettings.Margins.Left
        Dim d_margin_right As Integer = m_printdoc.DefaultPageSettings.Margins.Right
        Dim d_margin_top As Integer = m_printdoc.DefaultPageSettings.Margins.Top
        Dim d_margin_bottom As Integer = m_printdoc.DefaultPageSettings.Margins.Bottom
        ' Gives the printable width and height by subtracting the page margins from the paper size
        ' in millimeters.
        Dim paperwidth As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Width - d_margin - d_margin_right
        Dim paperheight As Integer = PrintingHelper.GetPaperSizeInMillimeters(m_printdoc).Height - d_margin_top - d_margin_bottom

        Dim rct As Rectangle = e.MarginBounds

        If Me.m_pagecount = 1 Then
            ' Message Header
            m_x = d_margin
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.responsible & ": ", m_x, m_y, f_bold, True, False, GraphicsUnit.Millimeter)
            ' Each value column sits 5 to the right of its label column, and c3 places the
            ' due-date label 50 to the right of the left margin.
            Dim c2 As Integer = m_x + 5
            Dim c3 As Integer = m_x + 50
            Dim c4 As Integer = c3 + 5

            ' Only the first owner is printed, and nothing is printed when the task has no owner.
            If Me.Owner.Count > 0 Then Print_DrawString(e.Graphics, Me.Owner.Values(0).MemberName, m_x, m_y, f_normal, False, True, GraphicsUnit.Millimeter)
            m_y = m_y + 2

            m_x = d_margin
            Print_DrawString(e.Graphics, "Start: ", m_x, m_y, f_bold, False, False, GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Format(Me.Date_Start, "dd.MM.yyyy  HH:mm"), c2, m_y, f_normal, False, False, GraphicsUnit.Millimeter)

            Print_DrawString(e.Graphics, "Fällig: ", c3, m_y, f_bold, False, False, GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Format(Me.Date_End, "dd.MM.yyyy  HH:mm"), c4, m_y, f_normal, False, True, GraphicsUnit.Millimeter)
            m_y = m_y + 2

            m_x = d_margin
            Dim members As String = ""
            ' Regarding names are joined with ", ", and the whole line is skipped when there are
            ' none.
            For Each member As ActivityMember In Me.Regarding.Values
                If members.Length > 0 Then members = members & ", "
                members = members & member.MemberName
            Next
            If members.Trim.Length > 0 Then
                Print_DrawString(e.Graphics, My.Resources.GlobalStrings.referred_to & ": ", m_x, m_y, f_bold, False, False, GraphicsUnit.Millimeter)
                Print_DrawString(e.Graphics, members, c2, m_y, f_normal, False, True, GraphicsUnit.Millimeter)
                m_y = m_y + 2
            End If

            m_x = d_margin
            Print_DrawString(e.Graphics, My.Resources.GlobalStrings.subject & ": ", m_x, m_y, f_bold, False, False, GraphicsUnit.Millimeter)
            Print_DrawString(e.Graphics, Conv.ToString(Me.Subject, ""), c2, m_y, f_normal, False, True, GraphicsUnit.Millimeter)
            m_y = m_y + 2

            ' Line below message header
            m_y = m_y + 3
            m_x = d_margin
            ' The rule sits 3 units below the subject line, and the body starts 5 units under it.
            Using pn As New Pen(Color.Black, 0.2F)
                e.Graphics.DrawLine(pn, New Point(m_x, m_y), New Point(m_x + paperwidth, m_y))
            End Using
            m_y = m_y + 5

            ' The body runs from below the header down to the same bottom edge as later pages:
            ' with paperheight 250, a top margin of 20 and m_y 60, the height is 250 - 60 + 20 =
            ' 210, ending at 270 = 20 + 250.
            rct = New Rectangle(d_margin, m_y, paperwidth, paperheight - m_y + d_margin_top)
        Else
            rct = New Rectangle(d_margin, d_margin_top, paperwidth, paperheight)
        End If

        ' The return value of Print_DrawBody tells the print system whether another page is
        ' needed.
        e.HasMorePages = Print_DrawBody(e.Graphics, m_ptext, rct, f_normal, GraphicsUnit.Millimeter)

        ' The fonts are created for each page and released here.
        Memory.DisposeObject(f_normal)
        Memory.DisposeObject(f_bold)
    End Sub

    ''' <summary>
    ''' Holds Text as it stood when printing began, or empty when Text is null, so every page prints
    ''' from the same snapshot.
    ''' </summary>
    Protected m_ptext As String
    Protected Overrides Sub Print_Begin(sender As Object, e As PrintEventArgs)
        MyBase.Print_Begin(sender, e)
        m_ptext = Conv.ToString(Text, "")
    End Sub

    Protected Overrides Sub SendNotifies()
        MyBase.SendNotifies()
        ' The creator's user id is read from their user data and stays 0 when no data is found.
        Dim drUsr As DataRow = CERPApplication.Instance.GetUserData(m_user_created)
        Dim id As Integer = 0
        If drUsr IsNot Nothing Then
            id = Conv.ToInteger(drUsr("id"), 0)
        End If
        ' Notifies only when the task was open in its stored original state and is closed now, the
        ' current owner is unset or differs from the creator, and the closing user is not the
        ' creator; for example, a task created by user 7, owned by 12 and closed by 12 notifies
        ' user 7.
        If (m_flag_closed <> 0 And m_flag_closed_original = 0 And (m_currentownerid = 0 Or m_currentownerid <> id)) Then
            If (id <> CERPApplication.Instance.UserInfo.ID) Then
                Dim def As String = "%p1% hat die von Ihnen erstellte und delegierte Aktivität %p2% : %p3% geschlossen"
                ' The placeholders %p1% to %p3% receive the closing user's full name, the activity
                ' type name and the subject.
                NotifyHelper.Notify("activity.delegatedclosed", "Eine von Ihnen delegierte Aktivität wurde geschlossen", LocalizationHelper.LocalizeParameters(def, CERPApplication.Instance.UserInfo.UsernameFull, Me.ActivityTypeName, Conv.ToString(m_subject, ""), ""), m_user_created, "", 0, False)
            End If
        End If
    End Sub

End Class

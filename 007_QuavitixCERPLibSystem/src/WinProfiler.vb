''' <summary>
''' Collects timestamped text entries and draws them on the timeline control tl when the form is
''' shown. Entries stay sorted by time, and each bar spans from its own timestamp to the next
''' entry's, with the last lasting 100 ticks. Add moves a colliding timestamp forward one tick at a
''' time until it is free, so a second entry at time T is stored at T + 1 tick and both are kept.
''' </summary>
Public Class WinProfiler
    Protected m_profilerdata As New SortedList(Of Date, String)


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub Add(ByVal d As Date, ByVal txt As String)
        Do While m_profilerdata.ContainsKey(d)
            d = d.AddTicks(1)
        Loop
        m_profilerdata.Add(d, txt)
    End Sub
    Public Sub Add(ByVal txt As String)
        Dim d As Date = Date.Now()
        Do While m_profilerdata.ContainsKey(d)
            d = d.AddTicks(1)
        Loop
        m_profilerdata.Add(d, txt)
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        tl.BottomTier.Interval = Janus.Windows.TimeLine.TimeLineInterval.Ticks
        tl.MiddleTier.Interval = Janus.Windows.TimeLine.TimeLineInterval.Milliseconds
        tl.TopTier.Interval = Janus.Windows.TimeLine.TimeLineInterval.Seconds

        ' This needs at least one entry; Keys(0) is the earliest timestamp and sets the timeline
        ' start.
        Dim fd As DateTime = m_profilerdata.Keys(0)
        tl.FirstDate = fd
        Dim dEnd As DateTime = #1/1/1900#
        For i As Integer = 0 To m_profilerdata.Keys.Count - 1
            Dim d As DateTime = m_profilerdata.Keys.Item(i)
            If i < m_profilerdata.Keys.Count - 1 Then
                dEnd = m_profilerdata.Keys.Item(i + 1)
            Else
                dEnd = d.AddTicks(100)
            End If

            Dim ti As New Janus.Windows.TimeLine.TimeLineItem
            ti.StartTime = d
            ti.EndTime = dEnd
            ti.Text = m_profilerdata.Values(i)
            tl.Items.Add(ti)
        Next
        tl.ItemLayoutMode = Janus.Windows.TimeLine.ItemLayoutMode.NormalMode
        Me.TopMost = True
    End Sub

End Class

' Builds a legend strip by placing one LegendItem per ColorLegend entry inside panelLegend,
' rebuilding it each time ItemList is assigned. In vertical mode items are stacked and the panel
' grows by their combined height, which is remembered so the next rebuild can shrink it back. In
' horizontal mode items sit side by side and the right edge of the last one is recorded for
' scrolling. Vertical and AutoScrollIfOverflow are read only during a rebuild, so they must be set
' before ItemList to take effect.
Namespace CERP.LibControls
Public Class Legend

    Private m_itemlist As List(Of Quavitix.CERP.LibSystem.DataClasses.ColorLegend)
    Private m_autoScrollIfOverflow As Boolean = False
    ''' <summary>
    ''' Horizontal scroll offset in pixels, moved by the timer and pushed to
    ''' panelLegend.AutoScrollPosition.
    ''' </summary>
    Private m_currentScrollPos As Integer
    ''' <summary>
    ''' Step per tick: +1 scrolls right, -1 scrolls left.
    ''' </summary>
    Private m_horizontalScrolldirection As Integer = 1
    Private m_isVertical As Boolean = False
    ''' <summary>
    ''' Right edge of the last horizontal item; stays 0 in vertical mode, so the timer never scrolls
    ''' then.
    ''' </summary>
    Private m_maxXPos As Integer
    ''' <summary>
    ''' Height added to panelLegend by the last vertical rebuild, kept so it can be subtracted next
    ''' time.
    ''' </summary>
    Private m_addedHeight As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property AutoScrollIfOverflow() As Boolean
        Get
            Return m_autoScrollIfOverflow
        End Get
        Set(ByVal value As Boolean)
            m_autoScrollIfOverflow = value
        End Set
    End Property

    Public Property ItemList() As List(Of Quavitix.CERP.LibSystem.DataClasses.ColorLegend)
        Get
            Return m_itemlist
        End Get
        Set(ByVal value As List(Of Quavitix.CERP.LibSystem.DataClasses.ColorLegend))
            m_itemlist = value
            ' Assigning the list, even the same instance, always discards and rebuilds every item.
            CreateLegend()
        End Set
    End Property

    Public Property Vertical() As Boolean
        Get
            Return m_isVertical
        End Get
        Set(ByVal value As Boolean)
            m_isVertical = value
        End Set
    End Property

    ''' <summary>
    ''' Creates the legend according to specifications
    ''' </summary>
    Private Sub CreateLegend()
        Dim x, y As Integer

        ' Iterates backwards because disposing a child removes it from Controls, shifting the
        ' indices of later children.
        For i As Integer = panelLegend.Controls.Count - 1 To 0 Step -1
            panelLegend.Controls(i).Dispose()
        Next
        ' Undoes the previous vertical growth so repeated rebuilds do not keep enlarging the
        ' panel.
        panelLegend.Height -= m_addedHeight
        m_addedHeight = 0
        m_maxXPos = 0

        If Not m_itemlist Is Nothing Then

            For Each myitem In m_itemlist
                Dim leg As New LegendItem(myitem.Text, myitem.Color)
                leg.Location = New Point(x, y)
                panelLegend.Controls.Add(leg)
                If m_isVertical Then
                    y += leg.Height
                    panelLegend.Height += leg.Height
                    m_addedHeight += leg.Height
                Else
                    x += leg.Width
                    ' For example, three items each 100 wide leave m_maxXPos at 300.
                    m_maxXPos = x
                End If
            Next
        End If


        panelLegend.HorizontalScroll.Minimum = 0
        ' With m_maxXPos 300 and a panel 200 wide, the scrollable range is 0 to 100.
        panelLegend.HorizontalScroll.Maximum = m_maxXPos - panelLegend.Width
        panelLegend.AutoScrollMinSize = New Size(0, 0)
        panelLegend.AutoScroll = True

        If m_autoScrollIfOverflow Then
            Timer1.Start()
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.SuspendLayout()

        If m_maxXPos > panelLegend.Width Then
            ' Moving right, the position climbs until it reaches the overflow amount, for example
            ' 100.
            If m_currentScrollPos < m_maxXPos - panelLegend.Width And m_horizontalScrolldirection > 0 Then
                m_currentScrollPos += m_horizontalScrolldirection
            Else
                ' Forces the direction negative, so the position walks back down to 0.
                m_horizontalScrolldirection = 0 - Math.Abs(m_horizontalScrolldirection)
                If m_currentScrollPos > 0 Then
                    m_currentScrollPos += m_horizontalScrolldirection
                Else
                    ' At 0 the direction flips back to +1, so the strip keeps sweeping back and
                    ' forth one pixel per tick.
                    m_horizontalScrolldirection *= -1
                End If
            End If
            panelLegend.AutoScrollPosition = New Point(m_currentScrollPos, 0)
        End If
        Me.ResumeLayout()
    End Sub
End Class
End Namespace

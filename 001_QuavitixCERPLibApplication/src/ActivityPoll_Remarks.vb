''' <summary>
''' A control that reports edits of its text box to listeners through ValueChanged, tagged with its
''' ID, and paints a dotted light-gray line along its bottom edge.
''' </summary>
Public Class ActivityPoll_Remarks
    Public Delegate Sub ValueChangedEventHandler(ByVal id As Integer, ByVal value As Object)

    Public Property [ID] As Integer
    Public Event ValueChanged As ValueChangedEventHandler
    ''' <summary>
    ''' Starts True, so text set during setup raises nothing; the owner must set it False before
    ''' user edits are reported.
    ''' </summary>
    Public Property [IsLoading] As Boolean = True
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Using p = New Pen(Color.LightGray, 1)
            p.DashStyle = Drawing2D.DashStyle.Dot

            ' The line ends ten pixels past the right edge, so it always reaches the far side;
            ' drawing outside the client area is clipped.
            e.Graphics.DrawLine(p, 0, Me.ClientSize.Height - 1, Me.ClientSize.Width + 10, Me.ClientSize.Height - 1)
        End Using
    End Sub
    Private Sub txtText_TextChanged(sender As Object, e As EventArgs) Handles txtText.TextChanged
        If Not Me.IsLoading Then
            RaiseEvent ValueChanged(Me.ID, Me.txtText.Text)
        End If
    End Sub
End Class

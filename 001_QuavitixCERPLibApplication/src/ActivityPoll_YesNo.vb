''' <summary>
''' A control with three check boxes for yes, no and unknown that raises ValueChanged with its ID
''' and the chosen code as a string once IsLoading is False. It paints the same dotted bottom line
''' as the remarks control.
''' </summary>
Public Class ActivityPoll_YesNo
    Public Delegate Sub ValueChangedEventHandler(ByVal id As Integer, ByVal value As Object)
    ''' <summary>
    ''' The values 1 to 3 match the strings "1" to "3" raised by the handlers below, so a listener
    ''' can map the value back to this enum.
    ''' </summary>
    Public Enum yesNoUnknown
        yes = 1
        No = 2
        unknown = 3
    End Enum
    Public Property [ID] As Integer
    Public Event ValueChanged As ValueChangedEventHandler
        ''' <summary>
        ''' Starts True so that setting check boxes during setup raises no events; the owner sets it
        ''' False afterwards.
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

            e.Graphics.DrawLine(p, 0, Me.ClientSize.Height - 1, Me.ClientSize.Width + 10, Me.ClientSize.Height - 1)
            e.Graphics.DrawLine(p, 0, Me.ClientSize.Height - 1, Me.ClientSize.Width + 10, Me.ClientSize.Height - 1)
        End Using
    End Sub
    ''' <summary>
    ''' Also fires for the button being cleared; only a checked box raises the value.
    ''' </summary>
    Private Sub chkyes_CheckedChanged(sender As Object, e As EventArgs) Handles chkyes.CheckedChanged
        If Not Me.IsLoading AndAlso chkyes.Checked Then
            RaiseEvent ValueChanged(Me.ID, "1")
        End If
    End Sub

    Private Sub chkno_CheckedChanged(sender As Object, e As EventArgs) Handles chkno.CheckedChanged
        If Not Me.IsLoading AndAlso chkno.Checked Then
            RaiseEvent ValueChanged(Me.ID, "2")
        End If

    End Sub

    ''' <summary>
    ''' Like the other two handlers, this only reports a box that has just been checked.
    ''' </summary>
    Private Sub chkunknown_CheckedChanged(sender As Object, e As EventArgs) Handles chkunknown.CheckedChanged
        If Not Me.IsLoading AndAlso chkunknown.Checked Then
            RaiseEvent ValueChanged(Me.ID, "3")
        End If
    End Sub
End Class

Namespace CERP.LibControls.ShellControl
''' <summary>
''' Text box that shows CueText in gray while it is empty and has no focus.
''' </summary>
Public Class CueTextBox
    Inherits TextBox

    Private m_cue As New Label With {.ForeColor = SystemColors.GrayText, .BackColor = Color.Transparent, .Dock = DockStyle.Fill}

    Public Sub New()
        Me.Controls.Add(m_cue)
        AddHandler m_cue.Click, Sub() Me.Focus()
    End Sub

    Public Property CueText As String
        Get
            Return m_cue.Text
        End Get
        Set(value As String)
            m_cue.Text = value
        End Set
    End Property

    Private Sub UpdateCue()
        m_cue.Visible = (Me.TextLength = 0 AndAlso Not Me.Focused)
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        UpdateCue()
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        UpdateCue()
    End Sub

    Protected Overrides Sub OnLostFocus(e As EventArgs)
        MyBase.OnLostFocus(e)
        UpdateCue()
    End Sub
End Class

''' <summary>
''' The multi-line variant used by the social thread post box.
''' </summary>
Public Class CueTextBox2
    Inherits CueTextBox
End Class
End Namespace

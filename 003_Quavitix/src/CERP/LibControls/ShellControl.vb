Namespace CERP.LibControls.ShellControl
''' <summary>
''' Carries the line the user entered after the prompt.
''' </summary>
Public Class CommandEnteredEventArgs
    Inherits EventArgs

    Public ReadOnly Property Command As String

    Public Sub New(ByVal command As String)
        Me.Command = command
    End Sub
End Class

''' <summary>
''' Console window: shows the two init lines and the prompt; Enter raises CommandEntered with the
''' text typed after the prompt; WriteText appends output.
''' </summary>
Public Class ShellControl
    Inherits UserControl

    Private WithEvents m_text As New RichTextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .BackColor = Color.Black, .ForeColor = Color.LawnGreen, .Font = New Font("Courier New", 9.0F), .DetectUrls = False}
    ''' <summary>
    ''' Start of the current input line: text before it is output and can't be edited.
    ''' </summary>
    Private m_inputstart As Integer = 0

    Public Event CommandEntered(ByVal sender As Object, ByVal e As CommandEnteredEventArgs)

    Public Property Prompt As String = ">"
    Public Property InitText1 As String = ""
    Public Property InitText2 As String = ""

    Public Sub New()
        Me.Controls.Add(m_text)
    End Sub

    Public Property ShellTextBackColor As Color
        Get
            Return m_text.BackColor
        End Get
        Set(value As Color)
            m_text.BackColor = value
        End Set
    End Property

    Public Property ShellTextForeColor As Color
        Get
            Return m_text.ForeColor
        End Get
        Set(value As Color)
            m_text.ForeColor = value
        End Set
    End Property

    Public Property ShellTextFont As Font
        Get
            Return m_text.Font
        End Get
        Set(value As Font)
            m_text.Font = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the console and writes the init lines and the prompt.
    ''' </summary>
    Public Sub Init()
        m_text.Clear()
        m_inputstart = 0
        If InitText1 <> "" Then WriteText(InitText1 & vbCrLf)
        If InitText2 <> "" Then WriteText(InitText2 & vbCrLf)
        If InitText1 <> "" OrElse InitText2 <> "" Then WriteText(vbCrLf)
        WriteText(Prompt)
    End Sub

    Public Sub Clear()
        m_text.Clear()
        m_inputstart = 0
    End Sub

    Public Sub WriteText(ByVal text As String)
        m_text.AppendText(text)
        m_inputstart = m_text.TextLength
        m_text.SelectionStart = m_inputstart
        m_text.ScrollToCaret()
    End Sub

    Private Sub m_text_KeyDown(sender As Object, e As KeyEventArgs) Handles m_text.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Dim command As String = m_text.Text.Substring(Math.Min(m_inputstart, m_text.TextLength))
                WriteText(vbCrLf)
                RaiseEvent CommandEntered(Me, New CommandEnteredEventArgs(command))
                WriteText(Prompt)
            Case Keys.Back, Keys.Left
                ' The prompt and the output before it stay as they are.
                If m_text.SelectionStart <= m_inputstart AndAlso m_text.SelectionLength = 0 Then e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub m_text_KeyPress(sender As Object, e As KeyPressEventArgs) Handles m_text.KeyPress
        If m_text.SelectionStart < m_inputstart Then m_text.SelectionStart = m_text.TextLength
    End Sub
End Class
End Namespace

''' <summary>
''' Wraps a text box for writing a new post. Enter without Shift raises EnterPressed and swallows
''' the keystroke, and Escape clears the text. Each text change resizes the box to its line count
''' and the control around it. Focus changes and these keys keep the IsWriting flag up to date. A
''' PromptCueText set before load is kept instead of the default cue.
''' </summary>
Public Class SocialThreadNewPost
  Implements LibSystem.IAppearanceCustom

  Public Event EnterPressed(ByVal sender As Windows.Forms.Control)

  Protected Overrides Sub OnLoad(e As EventArgs)
    MyBase.OnLoad(e)

    ' The default cue is applied only when PromptCueText was not set beforehand, so a cue set by
    ' the caller before load survives.
    If Not m_promptcueset Then Me.txtPost.CueText = My.Resources.GlobalStrings.share_news_with_your_colleagues
    ' Calls the resize handler directly so the starting height fits the current text before any
    ' typing.
    Me.txtPost_TextChanged(Nothing, Nothing)

  End Sub

  Protected m_iswriting As Boolean = False
  Protected m_promptcueset As Boolean = False

  ReadOnly Property IsWriting As Boolean
    Get
      Return m_iswriting
    End Get
  End Property

  Property PromptCueText As String
    Get
      Return txtPost.Cuetext
    End Get
    Set(value As String)
      Me.txtPost.CueText = value
      m_promptcueset = True
    End Set
  End Property

  Private Sub txtPost_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPost.KeyDown

    ' EnterPressed is raised before m_iswriting is cleared, so handlers still see IsWriting as
    ' True; suppressing the key keeps Enter out of the text.
    If (e.KeyCode = Keys.Enter) And (Not e.Shift) Then
      RaiseEvent EnterPressed(Me)
      e.Handled = True
      e.SuppressKeyPress = True

      m_iswriting = False

    End If

    ' Setting the text to empty also fires TextChanged when the text changes, which shrinks the
    ' box back.
    If e.KeyCode = Keys.Escape Then
      Me.txtPost.Text = ""
      m_iswriting = False
    End If

  End Sub

  Private Sub txtPost_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPost.TextChanged

    Dim iTextMargin = 3
    ' Line count is the zero-based line index of the last character plus one; text spanning two
    ' lines gives index 1, so 2 lines.
    Dim TextLines As Integer = txtPost.GetLineFromCharIndex(txtPost.TextLength) + 1  ' "+ 1" --> some comarison for ">"-Check
    Dim TextBoxEdgeHeight As Integer = txtPost.Height - txtPost.ClientSize.Height

    ' Example: font height 13, two lines and 4 pixels of border give 13*2+3+4 = 33.
    Dim iheight = txtPost.Font.Height * TextLines + iTextMargin + TextBoxEdgeHeight
    ' Any result under 21 is replaced by 19, so the box never drops below 19 pixels; a computed 20
    ' also becomes 19.
    If iheight < 21 Then iheight = 19

    txtPost.Height = iheight
    Me.Line1.Top = txtPost.Top + txtPost.Height - 4
    ' The control ends 13 pixels below the text box, which leaves room for Line1 just under its
    ' bottom edge.
    Me.Height = txtPost.Top + txtPost.Height + 4 + 5 + 4

  End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance


    End Sub

    Public Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub

  Private Sub txtPost_LostFocus(sender As Object, e As EventArgs) Handles txtPost.LostFocus

    m_iswriting = False

  End Sub

  Private Sub txtPost_GotFocus(sender As Object, e As EventArgs) Handles txtPost.GotFocus

    m_iswriting = True

  End Sub
End Class

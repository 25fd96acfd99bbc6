' Replaces the standard Windows Forms message box with a dialog built on CERPWindowOffice2016Base
' that maps up to three fixed buttons to DialogResult values. The shared Show method turns Visual
' Basic MsgBoxStyle flags into Buttons, DefaultButton and IconStyle, and sets the title and
' prompt. It then shows this form modally or, when a registry setting asks for it, falls back to
' MsgBox. On Load the form reveals the needed buttons, fills their captions and results, picks the
' icon and widens the window until the prompt fits; on Shown it places the buttons along the
' bottom edge and focuses the default one. A click stores that button's result and closes the
' form, and ShowDialog returns it.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Reflection.Assembly

''' <summary>
''' Buttons fill from the right: cmdButton3 is used in every set, cmdButton2 when there are two or
''' three buttons, and cmdButton1 only when there are three.
''' </summary>
Public Class MessageBox
    Inherits CERPWindowOffice2016Base
    Protected m_buttons As MessageBoxButtons
    Protected m_defaultbutton As MessageBoxDefaultButton
    ''' <summary>
    ''' Result for cmdButton1, 2 and 3. Load assigns them for the chosen button set, and
    ''' Buttons_Click copies the clicked button's value into DialogResult.
    ''' </summary>
    Protected m_buttonresult1 As DialogResult
    Protected m_buttonresult2 As DialogResult
    Protected m_buttonresult3 As DialogResult
    Protected m_icon As MessageBoxIcon
    Protected m_prompt As String
    ''' <summary>
    ''' Number of visible buttons, set by Load and read by the Shown handler to choose which button
    ''' gets focus.
    ''' </summary>
    Protected m_buttoncount As Integer = 0
    Protected m_isEnglish As Boolean = False
    ''' <summary>
    ''' Button captions chosen in the constructor from the UI culture; Load prefixes most of them
    ''' with &amp; so their first letter becomes an Alt access key.
    ''' </summary>
    Protected m_yes As String
    Protected m_no As String
    Protected m_cancel As String
    Protected m_retry As String
    Protected m_ignore As String
    Protected m_abort As String

    ''' <summary>
    ''' Load reads this once to build the buttons, so it must be set before the form loads; the
    ''' constructor makes OK the default.
    ''' </summary>
    Public Property Buttons() As System.Windows.Forms.MessageBoxButtons
        Get
            Buttons = m_buttons
        End Get
        Set(ByVal Value As System.Windows.Forms.MessageBoxButtons)
            m_buttons = Value
        End Set
    End Property

    Public Property DefaultButton() As MessageBoxDefaultButton
        Get
            DefaultButton = m_defaultbutton
        End Get
        Set(ByVal Value As System.Windows.Forms.MessageBoxDefaultButton)
            m_defaultbutton = Value
        End Set
    End Property
    Public Property IconStyle() As MessageBoxIcon
        Get
            IconStyle = m_icon
        End Get
        Set(ByVal Value As System.Windows.Forms.MessageBoxIcon)
            m_icon = Value
        End Set
    End Property

    ''' <summary>
    ''' The value passes through CERPResourceManager.SetText before it is stored, and Load copies
    ''' the stored text into Label1.
    ''' </summary>
    Public Property Prompt() As String
        Get
            Prompt = m_prompt
        End Get
        Set(ByVal Value As String)
            m_prompt = CERPResourceManager.SetText(Value)
        End Set
    End Property

    Sub New()
        AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()
        Me.ShowIcon = False
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        m_buttons = MessageBoxButtons.OK
        ' Starting icon. Load replaces it only for Error, Exclamation, Information and Question,
        ' so if IconStyle stays at None the critical icon remains.
        picIcon.Image = New System.Drawing.Icon(My.Resources.win_critical, 32, 32).ToBitmap

        ' Only the exact culture name de-DE gets German captions; every other culture, including
        ' other German variants, gets English.
        If My.Application.UICulture.Name = "de-DE" Then
            m_yes = "Ja"
            m_no = "Nein"
            m_cancel = "Abbrechen"
            m_retry = "Wiederholen"
            m_ignore = "Ignorieren"
            m_abort = "Abbrechen"
        Else
            m_yes = "Yes"
            m_no = "No"
            m_cancel = "Cancel"
            m_retry = "Retry"
            m_ignore = "Ignore"
            m_abort = "Abort"
        End If

        m_HelpButtonMode = HelpButtonModes.Disabled
        CustomFadeInEnabled = True

    End Sub

    Private Sub CERPMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Load
        cmdButton1.Hide()
        cmdButton2.Hide()
        cmdButton3.Hide()

        Select Case m_buttons
            Case MessageBoxButtons.OK
                cmdButton3.Text = "OK"
                cmdButton3.Show()
                ' With a single button, Enter and Esc both trigger cmdButton3, so either key
                ' returns OK.
                Me.AcceptButton = cmdButton3
                Me.CancelButton = cmdButton3
                m_buttonresult3 = DialogResult.OK
                m_buttoncount = 1
            Case MessageBoxButtons.YesNo
                cmdButton2.Text = "&" & m_yes
                cmdButton2.Show()
                cmdButton3.Text = "&" & m_no
                cmdButton3.Show()
                m_buttonresult2 = DialogResult.Yes
                m_buttonresult3 = DialogResult.No
                Me.CancelButton = cmdButton3
                m_buttoncount = 2
            Case MessageBoxButtons.OKCancel
                cmdButton2.Text = "OK"
                cmdButton2.Show()
                cmdButton3.Text = m_cancel
                cmdButton3.Show()
                Me.CancelButton = cmdButton3
                m_buttonresult2 = DialogResult.OK
                m_buttonresult3 = DialogResult.Cancel
                m_buttoncount = 2
            Case MessageBoxButtons.YesNoCancel
                cmdButton1.Text = "&" & m_yes
                cmdButton1.Show()
                cmdButton2.Text = "&" & m_no
                cmdButton2.Show()
                cmdButton3.Text = "&" & m_cancel
                cmdButton3.Show()
                Me.CancelButton = cmdButton3
                m_buttonresult1 = DialogResult.Yes
                m_buttonresult2 = DialogResult.No
                m_buttonresult3 = DialogResult.Cancel
                m_buttoncount = 3
            Case MessageBoxButtons.RetryCancel
                cmdButton2.Text = "&" & m_retry
                cmdButton2.Show()
                cmdButton3.Text = "&" & m_cancel
                cmdButton3.Show()
                Me.CancelButton = cmdButton3
                m_buttonresult2 = DialogResult.Retry
                m_buttonresult3 = DialogResult.Cancel
                m_buttoncount = 2
            Case MessageBoxButtons.AbortRetryIgnore
                cmdButton1.Text = "&" & m_abort
                cmdButton1.Show()
                cmdButton2.Text = "&" & m_retry
                cmdButton2.Show()
                cmdButton3.Text = "&" & m_ignore
                cmdButton3.Show()
                ' Esc triggers cmdButton1 here, so pressing it returns Abort, whereas in the other
                ' sets Esc hits the rightmost button.
                Me.CancelButton = cmdButton1
                m_buttonresult1 = DialogResult.Abort
                m_buttonresult2 = DialogResult.Retry
                m_buttonresult3 = DialogResult.Ignore
                m_buttoncount = 3
        End Select

        Select Case m_icon
            Case MessageBoxIcon.Error
                picIcon.Image = New System.Drawing.Icon(My.Resources.win_critical, 32, 32).ToBitmap
            Case MessageBoxIcon.Exclamation
                picIcon.Image = New System.Drawing.Icon(My.Resources.win_warning, 32, 32).ToBitmap
            Case MessageBoxIcon.Information
                picIcon.Image = New System.Drawing.Icon(My.Resources.win_information, 32, 32).ToBitmap
            Case MessageBoxIcon.Question
                picIcon.Image = New System.Drawing.Icon(My.Resources.win_question, 32, 32).ToBitmap
        End Select

        Me.Text = CERPResourceManager.SetText(Me.Text)
        Label1.Text = m_prompt
        ' Starting from MinimumSize lets the loop below only grow the form, so the result depends
        ' on the prompt and not on an earlier size.
        Me.Size = Me.MinimumSize
        CalcHeight()
        ' Each pass widens the form by 30 pixels and measures the wrapped height again. A form at
        ' 690 pixels still passes the test, so the width can end at 720.
        While (Me.Height >= MinimumSize.Height And Me.Width <= 690)
            Dim intw As Integer = CalcWidth()
            CalcHeight()
            ' CalcWidth returns the unwrapped width of the prompt's longest line. Once that width
            ' is below Label1's width, the text fits without wrapping and widening stops.
            If intw < Label1.Width Then
                Exit While
            End If
        End While

        ' Keeps Panel1 inset from the right by the same margin as its Left, which is 3 pixels with
        ' composition and 0 without.
        Panel1.Width = ClientSize.Width - 2 * Panel1.Left

        ' Centres again because the form may have grown since StartPosition centred it at its
        ' initial size.
        CenterToScreen()
    End Sub

    ''' <summary>
    ''' Measures the prompt wrapped at Label1's current width and returns its height without
    ''' changing any layout.
    ''' </summary>
    Private Function GetCurrentTextHeight() As Integer
        Dim Text As String = Label1.Text
        Dim TextFont As Drawing.Font = Label1.Font
        Dim LayoutArea As New SizeF(Label1.Width, 5000) ' The height is irrelevant as long as it is longer than necessary
        Dim g As Drawing.Graphics = System.Drawing.Graphics.FromHwnd(Label1.Handle)
        Dim DrawArea As SizeF = g.MeasureString(Text, TextFont, LayoutArea)

        Return DrawArea.Height
    End Function

    ''' <summary>
    ''' Resets the form to its minimum height, fits Label1 to the wrapped prompt, grows the form to
    ''' match, then lays out Panel1 and BottomLine from the new client height.
    ''' </summary>
    Private Function CalcHeight() As Integer
        Me.Height = MinimumSize.Height

        Dim Text As String = Label1.Text
        Dim TextFont As Drawing.Font = Label1.Font
        Dim LayoutArea As New SizeF(Label1.Width, 5000) ' The height is irrelevant as long as it is longer than necessary

        Dim g As Drawing.Graphics = System.Drawing.Graphics.FromHwnd(Label1.Handle)
        Dim DrawArea As SizeF = g.MeasureString(Text, TextFont, LayoutArea)
        g.Dispose()

        ' Adds 28 pixels of padding; for example, text measured at 60 pixels gives a label of 88,
        ' which exceeds 71 by 17, so the form grows by 17.
        Label1.Height = DrawArea.Height + 28

        If Label1.Height > 71 Then Me.Height += Label1.Height - 71

        ' With the inherited composition flag set, Panel1 is inset 32 pixels from the top and 3
        ' from the left; otherwise it sits at the client origin.
        If m_dwmcompositionenabled Then
            Panel1.Top = 32
            Panel1.Left = 3
            ' Panel1 stops one button height plus 28 pixels above the client bottom, which leaves
            ' room for the buttons that Shown places 14 pixels from the edge.
            Panel1.Height = ClientSize.Height - Panel1.Top - cmdButton1.Height - 28

            ' Centres BottomLine vertically on Panel1's bottom edge by moving it up half its own
            ' height.
            BottomLine.Top = Panel1.Top + Panel1.Height + 1 - CInt(BottomLine.Height / 2) - 1
            BottomLine.Left = 1
            BottomLine.Width = Me.Width - 4
        Else
            Panel1.Top = 0
            Panel1.Left = 0
            Panel1.Height = ClientSize.Height - Panel1.Top - cmdButton1.Height - 28

            BottomLine.Top = Panel1.Top + Panel1.Height + 1 - CInt(BottomLine.Height / 2) - 1
            BottomLine.Left = -5
            BottomLine.Width = Me.Width - 4
        End If

        Return DrawArea.Height
    End Function

    ''' <summary>
    ''' Measures in an area 5000 pixels wide, so the returned width is the unwrapped line width. It
    ''' also widens the form by 30 pixels and stretches Panel1 to match.
    ''' </summary>
    Private Function CalcWidth() As Integer

        Dim Text As String = Label1.Text
        Dim TextFont As Drawing.Font = Label1.Font
        Dim LayoutArea As New SizeF(5000, Label1.Width)
        Dim g As Drawing.Graphics = System.Drawing.Graphics.FromHwnd(Label1.Handle)
        Dim DrawArea As SizeF = g.MeasureString(Text, TextFont, LayoutArea)
        g.Dispose()

        Me.Width += 30


        Panel1.Width = ClientSize.Width - 2 * Panel1.Left

        Return DrawArea.Width
    End Function

    ''' <summary>
    ''' Shadows Form.Show so that callers get a modal dialog and its result. The Using block
    ''' disposes the form on both return paths.
    ''' </summary>
    Public Shared Shadows Function Show(prompt As String, Optional style As MsgBoxStyle = Global.Microsoft.VisualBasic.MsgBoxStyle.Information, Optional title As String = "", Optional winParent As Form = Nothing) As DialogResult

        Using myMessageBox As New MessageBox
        myMessageBox.Buttons = System.Windows.Forms.MessageBoxButtons.OK

        ' Flags are tested in order and later matches overwrite earlier ones. For example,
        ' YesNoCancel (3) sets OKCancel here and then YesNoCancel at the next test, because it
        ' contains both the OkCancel (1) and AbortRetryIgnore (2) bits.
        If (style And MsgBoxStyle.OkCancel) = MsgBoxStyle.OkCancel Then
            myMessageBox.Buttons = System.Windows.Forms.MessageBoxButtons.OKCancel
        End If
        If (style And MsgBoxStyle.AbortRetryIgnore) = MsgBoxStyle.AbortRetryIgnore Then
            If (style And MsgBoxStyle.OkCancel) = MsgBoxStyle.OkCancel Then
                myMessageBox.Buttons = System.Windows.Forms.MessageBoxButtons.YesNoCancel
            Else
                myMessageBox.Buttons = System.Windows.Forms.MessageBoxButtons.AbortRetryIgnore
            End If
        End If
        ' RetryCancel (5) contains both the YesNo (4) and OkCancel (1) bits, so it is told apart
        ' from YesNo here.
        If (style And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo Then
            If (style And MsgBoxStyle.RetryCancel) = MsgBoxStyle.RetryCancel Then
                myMessageBox.Buttons = System.Windows.Forms.MessageBoxButtons.RetryCancel
            Else
                myMessageBox.Buttons = System.Windows.Forms.MessageBoxButtons.YesNo
            End If
        End If
        ' OkOnly is zero, so this test holds for every style and makes Button1 the starting
        ' default, which the two tests below may replace.
        If (style And MsgBoxStyle.OkOnly) = MsgBoxStyle.OkOnly Then
            myMessageBox.DefaultButton = MessageBoxDefaultButton.Button1
        End If
        If (style And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then
            myMessageBox.DefaultButton = MessageBoxDefaultButton.Button2
        End If
        If (style And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3 Then
            myMessageBox.DefaultButton = MessageBoxDefaultButton.Button3
        End If
        ' Exclamation (48) is the sum of Critical (16) and Question (32), so for it all three
        ' tests match and the Exclamation test, being last, wins.
        If (style And MsgBoxStyle.Critical) = MsgBoxStyle.Critical Then
            myMessageBox.IconStyle = System.Windows.Forms.MessageBoxIcon.Error
        End If
        If (style And MsgBoxStyle.Information) = MsgBoxStyle.Information Then
            myMessageBox.IconStyle = System.Windows.Forms.MessageBoxIcon.Information
        End If
        If (style And MsgBoxStyle.Question) = MsgBoxStyle.Question Then
            myMessageBox.IconStyle = System.Windows.Forms.MessageBoxIcon.Question
        End If
        If (style And MsgBoxStyle.Exclamation) = MsgBoxStyle.Exclamation Then
            myMessageBox.IconStyle = System.Windows.Forms.MessageBoxIcon.Exclamation
        End If

        myMessageBox.FormBorderStyle = FormBorderStyle.FixedDialog
        myMessageBox.Text = title
        myMessageBox.Prompt = prompt
        myMessageBox.ShowInTaskbar = False
        myMessageBox.TopMost = True

        ' A nonzero registry value bypasses this form and shows the standard MsgBox with the
        ' unchanged style and title.
        If CERPRegistry.GetValue("userinterface", "UseDefaultMessagebox", 0, CERPRegistry.Hives.UsePredefined) Then
            Return MsgBox(prompt, style, title)
        Else
            ' A parent of Nothing is allowed, and the result is whatever Buttons_Click or the Esc
            ' and Enter keys stored.
            Return myMessageBox.ShowDialog(winParent)
        End If
        End Using
    End Function

    Public Shared Function ShowInfo(msg As String, Optional title As String = "Information", Optional parent As Form = Nothing) As Windows.Forms.DialogResult
        Return Show(msg, MsgBoxStyle.Information, title, parent)
    End Function

    Public Shared Function ShowError(msg As String, Optional title As String = "Fehler", Optional parent As Form = Nothing) As Windows.Forms.DialogResult
        Return Show(msg, MsgBoxStyle.Critical, title, parent)
    End Function

    Public Shared Function ShowWarning(msg As String, Optional title As String = "Warnung", Optional parent As Form = Nothing) As Windows.Forms.DialogResult
        Return Show(msg, MsgBoxStyle.Exclamation, title, parent)
    End Function

    Public Shared Function ShowWarningOKCancel(msg As String, Optional title As String = "Warnung", Optional parent As Form = Nothing) As Windows.Forms.DialogResult
        ' Critical plus Question equals Exclamation, so the warning icon appears; DefaultButton2
        ' makes the Shown handler focus cmdButton3, which is Cancel.
        Return Show(msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, title, parent)
    End Function

    Public Shared Function ShowWarningYesNo(msg As String, Optional title As String = "Warnung", Optional parent As Form = Nothing) As Windows.Forms.DialogResult
        ' Shows the same warning icon as the OK/Cancel variant, with No focused because of
        ' DefaultButton2.
        Return Show(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, title, parent)
    End Function

    Public Shared Function ShowQuestionYesNo(msg As String, Optional title As String = "Frage", Optional parent As Form = Nothing) As Windows.Forms.DialogResult
        ' Without a default-button flag, Button1 stays the default, so the Shown handler focuses
        ' cmdButton2, which is Yes.
        Return Show(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, title, parent)
    End Function

    ''' <summary>
    ''' The Esc key and each of the three buttons end here, and the sender picks which stored result
    ''' the dialog returns.
    ''' </summary>
    Private Sub Buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdButton1.Click, cmdButton2.Click, cmdButton3.Click
        If sender Is cmdButton1 Then
            Me.DialogResult = m_buttonresult1
        End If
        If sender Is cmdButton2 Then
            Me.DialogResult = m_buttonresult2
        End If
        If sender Is cmdButton3 Then
            Me.DialogResult = m_buttonresult3
        End If

        ' For a modal form, setting DialogResult already ends ShowDialog; Close keeps the same
        ' result.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after the form reaches its final size, so the buttons can be anchored 14 pixels from
    ''' the bottom-right corner with 10-pixel gaps. Hidden buttons are moved too but stay invisible.
    ''' </summary>
    Private Sub CERPMsgBox_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.cmdButton3.Top = ClientSize.Height - cmdButton3.Height - 14
        Me.cmdButton2.Top = cmdButton3.Top
        Me.cmdButton1.Top = cmdButton3.Top
        Me.cmdButton3.Left = ClientSize.Width - Me.cmdButton3.Width - 14
        Me.cmdButton2.Left = Me.cmdButton3.Left - Me.cmdButton2.Width - 10
        Me.cmdButton1.Left = Me.cmdButton2.Left - Me.cmdButton1.Width - 10

        Select Case m_buttoncount
            Case 1
                cmdButton3.Focus()
            Case 2
                ' With two buttons, Button1 means the left visible button, cmdButton2, and any
                ' other default means cmdButton3.
                If m_defaultbutton = MessageBoxDefaultButton.Button1 Then
                    cmdButton2.Focus()
                Else
                    cmdButton3.Focus()
                End If
            Case 3
                If m_defaultbutton = MessageBoxDefaultButton.Button1 Then
                    cmdButton1.Focus()
                ElseIf m_defaultbutton = MessageBoxDefaultButton.Button2 Then
                    cmdButton2.Focus()
                Else
                    cmdButton3.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows Panel1's current Top value in a standard message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox(panel1.Top)
    End Sub
End Class

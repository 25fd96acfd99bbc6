' Shows an unexpected exception to the user in a dialog and can post a report of it to a web
' endpoint. The constructor reads the auto-send setting from the registry and records the caption
' of the form that was active. Load then renders a short summary into txtError and, with auto-send
' on, submits the report at once. The details button enlarges the dialog and renders the full
' report, which adds data entries, context, the stack trace and every inner exception. A
' successful send sets mIsSent, so later renderings carry a "sent" marker. CurrentException must
' be set before the form loads.
Imports System.Runtime.InteropServices.Marshal
Imports System.Text
Imports System.Web
Imports Janus.Windows
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.ComponentModel
Imports Janus.Windows.UI
Imports Janus.Windows.UI.Dock

Public Class CERPExceptionDialog
    Inherits CERPWindowOffice2016ExDialog

    ''' <summary>
    ''' Must be assigned before Load, because every rendering reads ex.Message from this value.
    ''' </summary>
    Public Property CurrentException As Exception
        Get
            Return mException
        End Get
        Set(ByVal value As Exception)
            mException = value
        End Set
    End Property
    ''' <summary>
    ''' Set once the server reply has been read; WriteExceptionContents checks it to add the sent
    ''' marker.
    ''' </summary>
    Private mIsSent As Boolean
    ''' <summary>
    ''' Parsed from the first three characters of the server reply.
    ''' </summary>
    Private mSentStatusCode As Integer
    Private mException As Exception
    Private mAutoSend As Boolean = False

    ''' <summary>
    ''' Kept when no form is active at construction time.
    ''' </summary>
    Private mActiveFormCaption As String = My.Resources.GlobalStrings.no_active_window

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        AddHandler txtError.GotFocus, AddressOf TextBoxErrorGotFocusHandler

        ' Add any initialization after the InitializeComponent() call.
        PanelManager.Panels(0).BorderCaption = InheritableBoolean.True
        PanelManager.Panels(0).BorderPanel = InheritableBoolean.False

        ' Reads Logging/AutoErrorReport, defaulting to False. When it is true the link is hidden,
        ' because Load sends the report without asking.
        mAutoSend = CBool(CERPRegistry.GetValue("Logging", "AutoErrorReport", False, CERPRegistry.Hives.UsePredefined))
        If mAutoSend Then
            linkSend.Hide()
        End If
        ' Read in the constructor, before this dialog is shown, so ActiveForm cannot yet be this
        ' dialog.
        If Form.ActiveForm IsNot Nothing Then
            mActiveFormCaption = Form.ActiveForm.Text
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        MyBase.OnClosing(e)
        ' Detaches the handler that the constructor attached by AddHandler.
        RemoveHandler txtError.GotFocus, AddressOf TextBoxErrorGotFocusHandler
    End Sub

    Private Sub CERPExceptionDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WriteException(mException, txtError, False)
        If mAutoSend Then
            ' The handler ignores sender and e. With mAutoSend set, it skips the comment prompt
            ' and posts straight away.
            linkSend_LinkClicked(Nothing, Nothing)
        End If
    End Sub

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)

        Dim myColor As Color
        ' Starts from the library's default panel color, then applies the saturation and
        ' brightness factors. The top uses brightness 1.2 and the bottom 1.0, giving a vertical
        ' gradient.
        myColor = UIPanelManager.GetDefaultColor(PanelColors.Current, PanelVisualStyle.Office2003, False)

        myColor = RGBHSL.ModifySaturation(myColor, 1)
        PanelTitle.InnerContainerFormatStyle.BackColor = RGBHSL.ModifyBrightness(myColor, 1.2)
        PanelTitle.InnerContainerFormatStyle.BackColorGradient = RGBHSL.ModifyBrightness(myColor, 1.0)
        PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = BackgroundGradientMode.Vertical
    End Sub

    Private Sub cmdDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetails.Click

        ' Moving up 150 while growing by 300 keeps the vertical center fixed, since 150 is added
        ' above and 150 below.
        Top -= 150
        Height += 300

        Refresh()

        ' A disabled button later tells linkSend_LinkClicked that the detailed view is showing.
        cmdDetails.Enabled = False

        ' The box stays hidden while it is refilled, and Timer_Tick shows it again one tick later.
        txtError.Hide()
        WriteException(mException, txtError, True)
        Timer.Start()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Close()
    End Sub

    Private Sub linkSend_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSend.LinkClicked
        ' Created even in auto-send mode, so txtComment can still be read without the dialog ever
        ' being shown.
        Dim dlg As New CERPExceptionDialogSend
        dlg.TopMost = True

        If Not mAutoSend Then
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If

        Dim client As New WebClient
        ' An offscreen box holds a detailed rendering, so the report always carries full details
        ' whatever txtError currently shows.
        Dim txt As New RichTextBox

        WriteException(mException, txt, True)

        Dim exDetails As String = HttpUtility.UrlEncode(txt.Text)

        Dim CommentText As String = HttpUtility.UrlEncode(dlg.txtComment.Text)

        ' Collects the entry assembly's title and version plus the UI library version, one per
        ' line, as the application_version field.
        Dim exVersion As String = CERPReflection.GetAssemblyTitle(CERPReflection.AssemblyTypes.EntryAssembly) + " v" + CERPReflection.GetAssemblyVersion(CERPReflection.AssemblyTypes.EntryAssembly) + vbLf

        exVersion = exVersion + "Janus UI components Version " + Janus.Windows.UI.CommandBars.UICommandManager.GetUIVersionString() + vbLf

        exDetails = exDetails.Replace(vbCrLf, vbLf)
        CommentText = CommentText.Replace(vbCrLf, vbLf)

        Dim exSerial As String = ""
        Dim exForeVersion As String = HttpUtility.UrlEncode(exVersion)
        Dim exForeSerial As String = HttpUtility.UrlEncode(exSerial)
        Dim exUser As String = HttpUtility.UrlEncode(My.User.Name())
        Dim exLicensee As String = HttpUtility.UrlEncode(CERPLicensing.LicenseeCompany + ", " + CERPLicensing.LicenseeUser)


        client.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        ' Builds a form-encoded body of name=value pairs joined by "&". The exception message is
        ' URL-encoded here, and the other values were encoded above.
        Dim r As Byte() = Encoding.UTF8.GetBytes("error_information=" + HttpUtility.UrlEncode(mException.Message) + "&error_details=" + exDetails + "&error_comments=" + CommentText & "&application_version=" + exForeVersion + " &  application_serial=" & exForeSerial & "&application_user=" & exUser & "&application_licensee=" & exLicensee)

        Try
            Dim res As Byte() = client.UploadData(My.Resources.LogExceptionUrl, "POST", r)
            Dim ReadString As String = Encoding.ASCII.GetString(res)
            mIsSent = True
            ' If the reply is shorter than three characters or not numeric, this throws, and the
            ' Catch block reports it as a send failure.
            mSentStatusCode = CInt(ReadString.Substring(0, 3))
            If mSentStatusCode <> 250 Then
                MessageBox.Show(My.Resources.GlobalStrings.an_error_occurred_when_attempting_send_error_report_to_quavitix + vbCrLf + My.Resources.GlobalStrings.the_error_message_the_server_is + ": " + ReadString, MsgBoxStyle.Exclamation, My.Resources.GlobalStrings.send_bug_report, Nothing)
            Else
                ' A disabled details button means the detailed view is open, so it is re-rendered
                ' at the same level to show the sent marker.
                If cmdDetails.Enabled Then
                    WriteException(mException, txtError, False)
                Else
                    WriteException(mException, txtError, True)
                End If
            End If
        Catch ex As Exception
            ' Network and parsing errors both end up here and are shown with their own message.
            MessageBox.Show(My.Resources.GlobalStrings.an_error_occurred_when_attempting_send_error_report_to_quavitix + vbCrLf + My.Resources.GlobalStrings.the_error_message_is + ": " & ex.Message, MsgBoxStyle.Exclamation, My.Resources.GlobalStrings.send_bug_report, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Win32 call that hides the caret of the given window. It is called after focus, click and
    ''' each re-render, because the caret reappears in the read-only box.
    ''' </summary>
    <DllImport("user32")> Private Shared Function HideCaret(ByVal hWnd As IntPtr) As Boolean
    End Function

    Private Sub TextBoxErrorGotFocusHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtError.GotFocus, txtError.Click
        HideCaret(txtError.Handle)
    End Sub

    Private Sub WriteException(ByVal ex As Exception, ByVal txt As System.Windows.Forms.RichTextBox, Optional ByVal IsWithDetails As Boolean = False)
        ' Clears the box and writes a small spacer line before the contents, then hides the caret.
        txt.Clear()
        txt.SelectionFont = New Font("Tahoma", 6, FontStyle.Regular)
        txt.SelectedText = " " + vbCrLf
        WriteExceptionContents(ex, txt, IsWithDetails)

        HideCaret(txtError.Handle)
    End Sub

    ''' <summary>
    ''' Writes a header and the message for one exception. With details on, it adds data entries,
    ''' context, the stack trace and then recurses into InnerException. For a chain of two nested
    ''' exceptions this yields three blocks.
    ''' </summary>
    Private Sub WriteExceptionContents(ByVal ex As Exception, ByVal txt As System.Windows.Forms.RichTextBox, Optional ByVal IsWithDetails As Boolean = False)
        Dim key As String
        Dim fnt As Font = txt.Font
        txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Regular)

        txt.SelectionColor = SystemColors.GrayText
        txt.SelectedText = My.Resources.GlobalStrings.unfortunately_an_unexpected_error_occurred + vbCrLf
        txt.SelectionColor = SystemColors.ControlText
        ' Avoids a blank line when the message already ends with a line break.
        If ex.Message.EndsWith(vbCrLf) Then
            txt.SelectedText = ex.Message
        Else
            txt.SelectedText = ex.Message + vbCrLf
        End If

        ' Inner exceptions are never mException, so only the outermost block gets the marker.
        If mIsSent And ex Is mException Then
            txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Bold)
            txt.SelectionColor = SystemColors.Highlight
            txt.SelectedText = "** " + My.Resources.GlobalStrings.this_error_was_sent_to_quavitix + " **" & vbCrLf
        End If
        ' A 4-point line acts as a thin spacer.
        txt.SelectionFont = New Font(fnt.Name, 4, FontStyle.Regular)
        txt.SelectedText = " " & vbCrLf

        If IsWithDetails Then

            Dim handler As Reflection.MethodBase = Nothing
            ' The "error.handler" entry holds a MethodBase, which is printed later as the handler
            ' line. Every other entry is printed as "key: value".
            If ex.Data.Keys.Count > 0 Then
                For Each key In ex.Data.Keys
                    If key = "error.handler" Then
                        handler = CType(ex.Data(key), Reflection.MethodBase)
                    Else
                        txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Regular)
                        txt.SelectedText += key + ": " + ex.Data.Item(key).ToString() + vbCrLf
                    End If
                Next
            End If

            txt.SelectedText = My.Resources.GlobalStrings.active_window + ": " + mActiveFormCaption + vbCrLf
            ' Uses the thread rendering the dialog, which may have no name, leaving the value
            ' empty.
            txt.SelectedText = My.Resources.GlobalStrings.current_thread + ": " + Thread.CurrentThread.Name + vbCrLf

            ' Builds Namespace.Type.Method from the method that threw.
            If ex.TargetSite IsNot Nothing Then
                txt.SelectedText = My.Resources.GlobalStrings.source + ": " + ex.TargetSite.DeclaringType.Namespace + "." + ex.TargetSite.DeclaringType.Name + "." + ex.TargetSite.Name + vbCrLf
            End If
            If handler IsNot Nothing Then
                txt.SelectedText = My.Resources.GlobalStrings.handler + ": " + handler.DeclaringType.Namespace + "." + handler.DeclaringType.Name + "." + handler.Name + vbCrLf
            End If
            If ex.Source <> "" Then
                txt.SelectedText = My.Resources.GlobalStrings.exception_occurred_in_module + ": " + ex.Source & vbCrLf
            End If

            txt.SelectionFont = New Font(fnt.Name, 4, FontStyle.Regular)
            txt.SelectedText = " " + vbCrLf

            txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Italic)

            txt.SelectedText += My.Resources.GlobalStrings.method_call_list & ":" & vbCrLf

            txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Regular)
            txt.SelectionColor = SystemColors.GrayText

            If ex.StackTrace <> "" Then
                Dim ln As String = "  "
                Dim lnPrvS As String = ""
                ' Splits the stack trace on carriage returns. Each piece is trimmed and written as
                ' a bulleted entry indented by two spaces.
                For Each lnPrev As String In ex.StackTrace.Split(Microsoft.VisualBasic.vbCr)
                    ln += Trim(lnPrvS + Trim(lnPrev))
                    txt.SelectionBullet = True
                    txt.SelectedText = ln
                    ln = "  "
                    lnPrvS = lnPrvS & ""
                Next
            Else
                ' With no stack trace, the note shown depends on whether an inner exception
                ' exists.
                If Not ex.InnerException Is Nothing Then
                    txt.SelectedText += My.Resources.GlobalStrings.stack_trace_not_available_exception_was_generated
                Else
                    txt.SelectedText += My.Resources.GlobalStrings.stack_trace_not_available
                End If
            End If
            txt.SelectedText = vbCrLf
            txt.SelectionBullet = False
            ' The inner exception goes under a bold, underlined heading and is rendered by the
            ' same method with the same detail level.
            If Not ex.InnerException Is Nothing Then
                txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Bold Or FontStyle.Underline)
                txt.SelectedText = vbCrLf & My.Resources.GlobalStrings.exception_was_caused_following_internal_exception & ":" + vbCrLf
                txt.SelectionFont = New Font(fnt.Name, fnt.Size, FontStyle.Regular)

                WriteExceptionContents(ex.InnerException, txt, IsWithDetails)
            End If
        End If
        ' Returns the caret to the start so the view opens at the top.
        txt.SelectionStart = 0
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Stopped first so it fires once per details click.
        Timer.Stop()
        HideCaret(txtError.Handle)
        txtError.Show()
    End Sub
End Class

Option Strict On
Option Explicit On
Option Infer Off

Imports Quavitix.CERP.LibSystem
Imports MailBee.Mime
Imports MailBee
Imports Quavitix.CERP.LibDatabase

Public Class MailClientMessagePreview

  ''' <summary>
  ''' Must be set before an attachment token is double-clicked, because the click handler walks its
  ''' attachments.
  ''' </summary>
  Public Property Mail As MailMessage

  Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
    MyBase.OnLoad(e)

    Me.MessagePreview.EditorMode = CType(2, SpiceLogic.HtmlEditorControl.Domain.BOs.EditorModes)
    Me.MessagePreview.ShowToolbar = False

  End Sub

  Private Sub CurrentAttachments_TokenClicked(ByVal sender As Object, ByVal e As TokenProject.TokenEventArgs) Handles CurrentAttachments.TokenClicked

    ' Acts only on a left-button double click; single clicks and other buttons are ignored.
    If (e.Button = System.Windows.Forms.MouseButtons.Left And e.DoubleClicked) Then

      ' compare ding here
      Dim CompareData As String = Conv.ToString(e.TokenItem, "")

      ' Each attachment whose ContentID equals the token's text is opened, so duplicate IDs open
      ' several files.
      For Each File As Attachment In Mail.Attachments

        If (File.ContentID = CompareData) Then
          Dim tf As TempFile = New TempFile("", "", "")
          File.Save(tf.Path, True)
          ' GetFileName drops any directory part of the attachment's file name before renaming.
          tf.RenameFile(System.IO.Path.GetFileName(File.Filename))

          ProcessManager.StartProcess(tf.Path)

        End If

      Next

    End If

  End Sub

End Class

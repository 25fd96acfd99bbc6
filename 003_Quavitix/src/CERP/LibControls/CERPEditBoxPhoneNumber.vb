' Normalises phone numbers typed into a Janus edit box. On validation it parses the text with
' StringHelper.ParsePhoneNumber and writes the parsed complete number back. If parsing changed the
' significant characters, or the country or region prefix is missing, it first opens
' WinPhoneNumberCheck, and cancelling that dialog blocks leaving the field. The ellipsis button
' opens the same dialog on demand.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX.EditControls
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace CERP.LibControls
Public Class CERpEditBoxPhoneNumber
    Inherits Janus.Windows.GridEX.EditControls.EditBox


    Public Property AutoFormat As Boolean = True
    Public Property AutoFormatWindow As Boolean = True

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        MyBase.OnValidating(e)
        Dim txt As String = Me.Text
        If txt.Trim.Length > 0 Then
            ' Text that is empty or only whitespace, a read-only box, or AutoFormat switched off
            ' leaves the text untouched.
            If AutoFormat AndAlso Me.ReadOnly = False Then
                Dim oPhoneNumber As StringHelper.PhoneNumber = StringHelper.ParsePhoneNumber(txt)
                Dim sTextCompleteNumber As String = oPhoneNumber.CompleteNumber
                Dim doneIt As Boolean = False
                ' Only digits, #, *, +, - and whitespace are compared, with spaces then removed,
                ' so separators alone don't trigger the dialog; for example "+49 30/123" reduces
                ' to "+4930123".
                If Regex.Replace(sTextCompleteNumber, "[^0123456789#\*\+\-\s]", String.Empty, RegexOptions.IgnoreCase).Replace(" ", "") <>
           Regex.Replace(txt, "[^0123456789#\*\+\-\s]", String.Empty, RegexOptions.IgnoreCase).Replace(" ", "") Then
                    doneIt = True
                End If
                ' The check also runs when either prefix is missing; Or evaluates both sides.
                If oPhoneNumber.CountryPrefix.Trim.Length = 0 Or oPhoneNumber.RegionPrefix.Trim.Length = 0 Then
                    doneIt = True
                End If
                If doneIt AndAlso AutoFormatWindow Then
                    Using oWinNumberCheck As New WinPhoneNumberCheck
                    oWinNumberCheck.TopMost = True
                    oWinNumberCheck.PhoneNumber = oPhoneNumber
                    If oWinNumberCheck.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        'OK pressed
                    Else
                        ' Setting e.Cancel keeps focus in the box, and Exit Sub skips the
                        ' write-back, so the typed text stays as it was.
                        e.Cancel = True
                        Exit Sub
                    End If
                    End Using

                End If
                Me.Text = oPhoneNumber.CompleteNumber
            End If
        End If
    End Sub

    Protected Overrides Sub OnButtonClick(e As EventArgs)
        MyBase.OnButtonClick(e)

        Dim txt As String = Me.Text
        Dim oPhoneNumber As StringHelper.PhoneNumber = StringHelper.ParsePhoneNumber(txt)

        Using oWinNumberCheck As New WinPhoneNumberCheck
        oWinNumberCheck.TopMost = True
        oWinNumberCheck.PhoneNumber = oPhoneNumber
        ' The text is replaced only on OK and is read from the dialog's PhoneNumber; any other
        ' result leaves it unchanged.
        If oWinNumberCheck.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            'OK pressed
            Me.Text = oWinNumberCheck.PhoneNumber.CompleteNumber
        End If
        End Using
    End Sub

    Private Sub InitializeComponent()
        SuspendLayout()
        '
        'CERpEditBoxPhoneNumber
        '
        Me.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis

        ResumeLayout(False)
        PerformLayout()

    End Sub
End Class
End Namespace

' Checks e-mail input when the box is validated, which only happens if AddressValidationEnabled is
' true and the text is not blank. The text is split on semicolons, and each piece must parse as a
' MailAddress and then pass EmailAddressAttribute. The first failure shows a message, turns the
' text dark red and cancels validation. If every piece passes, the text is rewritten as a
' lowercase, de-duplicated list joined by "; ".
#Region " Imports "
#End Region ' Imports

Namespace TORNEVEL.LibControls


  ''' <summary>
  ''' Liefert ein TextFeld in Standardgröße für die Eingabe von E-Mail Adressen.
  ''' </summary>
  Partial Public Class TORNEVELEditBoxEMail
    Inherits Janus.Windows.GridEX.EditControls.EditBox


#Region " Constructors "

    Sub New()
      ' This call is required by the designer.
      InitializeComponent()
      ' Validation is on by default. Setting it to false makes OnValidating return right after the
      ' base call.
      Me.AddressValidationEnabled = True
    End Sub

#End Region ' Constructors


#Region " Private Methods "

    Private Sub NotifyUser(ByVal email As String)
      Me.ForeColor = Drawing.Color.DarkRed
      CERP.LibSystem.MessageBox.Show("Die E-Mail-Adresse '" & email.Trim & "' besitzt ein ungültiges Format.", MsgBoxStyle.Exclamation, "E-Mail Adressprüfung", Nothing)
    End Sub

#End Region ' Private Methods


#Region " Protected Methods "

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
      MyBase.OnValidating(e)

      If Not Me.AddressValidationEnabled Then
        Return
      End If


      ' Blank or whitespace-only text passes unchanged.
      If Me.Text.Trim.Length = 0 Then Return

      'Parse email(s) in textbox:
      Dim emailsInTextBox As String() = Me.Text.Split(";"c)

      Dim vals As New List(Of String)


      ' Parse single mail-address:
      For Each myEmail As String In emailsInTextBox
        Dim parsed As Boolean = False
        Dim parsedAddr As Net.Mail.MailAddress = Nothing
        Try
          ' An empty piece, such as the one after a trailing ";", makes the constructor throw and
          ' so fails validation.
          parsedAddr = New Net.Mail.MailAddress(myEmail.Trim.ToLower)
          parsed = True
        Catch ex As Exception
        End Try

        If (Not parsed) Then
          Me.NotifyUser(myEmail)
          ' Cancelling keeps focus in the box and leaves the typed text as it is.
          e.Cancel = True
          Return
        End If

        Debug.Assert(parsedAddr IsNot Nothing)

        Dim checker As New System.ComponentModel.DataAnnotations.EmailAddressAttribute()
        Dim isvalid As Boolean = checker.IsValid(parsedAddr.Address)
        If Not isvalid Then
          Me.NotifyUser(myEmail)
          e.Cancel = True
          Return
        End If

        If Not vals.Contains(parsedAddr.Address.Trim.ToLower) Then
          vals.Add(parsedAddr.Address.Trim.ToLower)
        End If

      Next

      Dim ToText As String = ""

      For Each _emailToWrite As String In vals
        If ToText.Length > 0 Then
          ToText &= "; "
        End If
        ToText &= _emailToWrite.Trim.ToLower
      Next


      Me.Text = ToText
      Me.ForeColor = Drawing.SystemColors.HotTrack
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
      MyBase.OnKeyDown(e)
      ' Typing resets the dark red error color to the normal color.
      Me.ForeColor = Drawing.SystemColors.HotTrack
    End Sub

#End Region ' Protected Methods


#Region " Public Properties "

    Public Property AddressValidationEnabled As Boolean

#End Region ' Public Properties

  End Class

End Namespace

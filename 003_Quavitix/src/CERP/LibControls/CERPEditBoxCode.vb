' An edit box that filters its text on every change, dropping characters not found in
' AllowedCharacters (compared case-insensitively) and optionally upper-casing the rest, then
' restoring the caret.
Namespace CERP.LibControls
Partial Public Class CERPEditBoxCode
    Inherits Janus.Windows.GridEX.EditControls.EditBox

    Property AllowedCharacters As String = "abcdefghijklmnopqrstuvwxyz1234567890äöü"
    Property LimitToUppercase As Boolean = True

    ''' <summary>
    ''' Guards against re-entry, since assigning Text inside OnTextChanged raises the event again.
    ''' </summary>
    Private mIsTextChanging As Boolean = False

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)
        If Not mIsTextChanging Then
            Dim mychar As String
            Dim mytextafter As String
            Dim mycursor As Integer
            Dim mycount As Integer = 0
            If Me.Text.Length > 0 Then
                mIsTextChanging = True
                mytextafter = Me.Text
                mycursor = Me.SelectionStart
                For myindex As Integer = 0 To Me.Text.Length - 1

                    mychar = Me.Text.Substring(myindex, 1)
                    If Not AllowedCharacters.ToUpper().Contains(mychar.ToUpper()) Then
                        ' Replace removes every occurrence of the character, not just this one;
                        ' the loop keeps reading the unchanged Text, so its indexes stay valid.
                        mytextafter = mytextafter.Replace(mychar, String.Empty)
                        mycount = 1
                    Else
                        If LimitToUppercase Then mytextafter = mytextafter.Replace(mychar, mychar.ToUpper())
                    End If
                Next
                Me.Text = mytextafter
                ' The caret moves back by one when anything was removed, whatever the count; a
                ' disallowed character typed with the caret ending at 3 leaves it at 2.
                If mycursor - mycount > -1 Then
                    Me.Select(mycursor - mycount, 0)
                End If
                mIsTextChanging = False
            End If
        End If
    End Sub
End Class
End Namespace

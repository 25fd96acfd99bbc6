' Lets the user edit a phone number split into country prefix, region prefix, number and place,
' and shows the combined number as they type. OnLoad copies the PhoneNumber property into the text
' boxes and strips the country prefix down to its digits. Each TextChanged handler filters its box
' and writes the result back to PhoneNumber, then refreshes the label. On OK, OnFormClosing writes
' all four fields once more. PhoneNumber must be assigned before the form loads, because OnLoad
' reads it.
Imports System.Text.RegularExpressions
Imports Quavitix.CERP.LibSystem
Namespace CERP.LibControls
Public Class WinPhoneNumberCheck
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    Public Property PhoneNumber As StringHelper.PhoneNumber

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        Dim phonecountry As String = PhoneNumber.CountryPrefix
        ' The loop is needed because one Replace pass is not enough: "+++49" becomes "++49" after
        ' the first pass and "+49" after the second.
        While (phonecountry.Contains("++"))
            phonecountry = phonecountry.Replace("++", "+")
        End While
        ' These checks run in order, so "+49" and "0049" both end up as "49" in the box.
        If phonecountry.StartsWith("+") Then phonecountry = phonecountry.Substring(1)
        If phonecountry.StartsWith("00") Then phonecountry = phonecountry.Substring(2)
        If phonecountry.StartsWith("01") Then phonecountry = phonecountry.Substring(2)
        ' Setting Text raises the TextChanged handlers, so PhoneNumber is rewritten with a "+"
        ' prefix and the label is filled during load.
        Me.txtCountryPrefix.Text = phonecountry
        Me.txtRegionPrefix.Text = PhoneNumber.RegionPrefix
        Me.txtNumber.Text = PhoneNumber.Number
        Me.txtPlace.Text = PhoneNumber.Place
    End Sub

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim phonecountry As String = Me.txtCountryPrefix.Text.Trim
            While (phonecountry.Contains("++"))
                phonecountry = phonecountry.Replace("++", "+")
            End While
            ' A prefix that already starts with "+", "00" or "01" is kept as entered. Any other
            ' non-empty prefix gets a "+", so "49" becomes "+49". An empty prefix stays empty.
            If phonecountry.StartsWith("+") Or phonecountry.StartsWith("00") Or phonecountry.StartsWith("01") Then

            Else
                'it is not a complete international number. Add + if not empty
                If phonecountry.Trim.Length > 0 Then phonecountry = "+" & phonecountry
            End If

            ' Only the country prefix may keep "+". All fields keep digits, '#' and '*', so "+4 9"
            ' becomes "+49".
            Me.PhoneNumber.CountryPrefix = Regex.Replace(phonecountry, "[^0123456789#\*\+]", String.Empty, RegexOptions.IgnoreCase)
            Me.PhoneNumber.RegionPrefix = Regex.Replace(Me.txtRegionPrefix.Text, "[^0123456789#\*]", String.Empty, RegexOptions.IgnoreCase)
            Me.PhoneNumber.Number = Regex.Replace(Me.txtNumber.Text, "[^0123456789#\*]", String.Empty, RegexOptions.IgnoreCase)
            Me.PhoneNumber.Place = Regex.Replace(Me.txtPlace.Text, "[^0123456789#\*]", String.Empty, RegexOptions.IgnoreCase)
        End If


    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        Me.txtCountryPrefix.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same prefix rule as OnFormClosing, so the label shows what will be saved.
    ''' </summary>
    Private Sub txtCountryPrefix_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCountryPrefix.TextChanged
        Dim phonecountry As String = Me.txtCountryPrefix.Text.Trim
        While (phonecountry.Contains("++"))
            phonecountry = phonecountry.Replace("++", "+")
        End While
        If phonecountry.StartsWith("+") Or phonecountry.StartsWith("00") Or phonecountry.StartsWith("01") Then

        Else
            'it is not a complete international number. Add + if not empty
            If phonecountry.Trim.Length > 0 Then phonecountry = "+" & phonecountry
        End If

        Me.PhoneNumber.CountryPrefix = Regex.Replace(phonecountry, "[^0123456789#\*\+]", String.Empty, RegexOptions.IgnoreCase)

        UpdateDisplay()
    End Sub

    Private Sub txtRegionPrefix_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRegionPrefix.TextChanged
        Me.PhoneNumber.RegionPrefix = Regex.Replace(Me.txtRegionPrefix.Text, "[^0123456789#\*]", String.Empty, RegexOptions.IgnoreCase)

        UpdateDisplay()
    End Sub

    Private Sub txtNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNumber.TextChanged
        Me.PhoneNumber.Number = Regex.Replace(Me.txtNumber.Text, "[^0123456789#\*]", String.Empty, RegexOptions.IgnoreCase)

        UpdateDisplay()
    End Sub

    Private Sub txtPlace_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPlace.TextChanged
        Me.PhoneNumber.Place = Regex.Replace(Me.txtPlace.Text, "[^0123456789#\*]", String.Empty, RegexOptions.IgnoreCase)

        UpdateDisplay()
    End Sub

    Private Sub UpdateDisplay()
        Me.lblCompleteNumber.Text = Me.PhoneNumber.CompleteNumber
    End Sub

End Class
End Namespace

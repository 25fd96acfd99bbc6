Imports System.ComponentModel

Namespace CERP.LibControls
Partial Public Class CERPEditBoxCountry
    Inherits Janus.Windows.GridEX.EditControls.EditBox

    Private m_countrycode As String
    Public Event CountryCodeChanged()

    'NOTE: changing the readonly property of a component is not possible. This is by design. 
    <Browsable(False), Bindable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)>
    Public Shadows Property [ReadOnly] As Boolean

    Private m_match As String = ""
    Private m_selectorshown As Boolean

    Public Property CountryList() As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject

    Public Property CountryCode() As String
        Get
            Return m_countrycode
        End Get
        Set(ByVal Value As String)
            m_countrycode = Value
            UpdateDisplay()
        End Set
    End Property

    ReadOnly Property CountryName() As String
        Get
            ' Single quotes are doubled so the code fits inside the quoted filter expression. An
            ' unknown code gives an empty name.
            Dim dr As DataRow = CountryList().GetFirstTableRow("countrycode='" & Replace(m_countrycode, "'", "''") & "'")
            If dr Is Nothing Then
                Return ""
            Else
                Return dr("country").ToString
            End If
        End Get
    End Property


    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Typed text never reaches the box. Keystrokes only drive the code lookup, and the box
        ' shows the resolved name.
        MyBase.ReadOnly = True

    End Sub
    Public Event BeforeSelectorShown()
    Public Event AfterSelectorShown()

    Private Sub UpdateDisplay()
        ' Without a country list the display is left unchanged.
        If Not CountryList Is Nothing Then
            Dim dr As DataRow = Nothing
            If Not String.IsNullOrEmpty(m_countrycode) Then
                dr = CountryList.GetFirstTableRow("countrycode='" & Replace(m_countrycode, "'", "''") & "'")
            End If
            If Not dr Is Nothing Then
                ' Shows the countryname3 column, not the code. An unknown or empty code leaves an
                ' empty grey box.
                Me.Text = dr("countryname3").ToString
                Me.ForeColor = SystemColors.HotTrack
            Else
                Me.Text = ""
                Me.ForeColor = SystemColors.GrayText
            End If
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' For letter and digit keys the key code equals the upper-case character, so the A key
        ' yields 'A'.
        Dim C As Char = Chr(e.KeyCode)
        ' Any keystroke with Shift, Control or Alt is swallowed without effect.
        If ((e.Modifiers And Keys.Shift) = 0 And (e.Modifiers And Keys.Control) = 0 And (e.Modifiers And Keys.Alt) = 0) Then
            If e.KeyCode = Keys.Escape Then
                ' Reset the current match string, but don't affect anything else.
                m_match = ""
                e.Handled = True
            ElseIf e.KeyCode = Keys.Delete Then
                ' Remove the current match and reset.
                m_match = ""
                ' Delete clears the code, whereas Escape only clears the match.
                m_countrycode = ""
                e.Handled = True
                UpdateDisplay()
                RaiseEvent CountryCodeChanged()
            ElseIf e.KeyCode = Keys.F4 Then
                OpenCountrySelector()
                e.Handled = True
            ElseIf Char.IsLetterOrDigit(C) Then
                ' Find the first item that begins with the current match string,
                ' by appending the letter/number and doing a lookup.
                If m_match.Length = 2 Then
                    ' The match holds at most two characters. After 'D' and 'E', a third key 'F'
                    ' starts over with "F".
                    m_match = ""
                End If
                m_match &= Chr(e.KeyCode)
                e.Handled = True
                FindMatch()
            Else
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub FindMatch()
        ' Find the first item that begins with the current match string.
        Dim dr As DataRow = Nothing
        If m_match.Length > 0 Then
            ' Prefix lookup for the first row whose code starts with the match, so "DE" finds a
            ' code beginning with DE.
            dr = CountryList.GetFirstTableRow("countrycode like '" & m_match & "%'")
        End If
        If Not dr Is Nothing Then
            m_countrycode = dr("countrycode").ToString
        Else
            m_countrycode = ""
        End If
        ' Display the new selection, and raise the countrycode
        ' changed event even though it may not have changed.
        ' (Remember, the match string may not have been
        ' recognized, but that doesn't mean that we
        ' should still raise the event).
        UpdateDisplay()
        RaiseEvent CountryCodeChanged()
    End Sub

    Private Sub CERPEditBoxCountry_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' Selections with tab/click will override this.
        m_match = ""
        ' Make sure the whole thing isn't selected.
        SelectionStart = 0
        SelectionLength = 0
    End Sub

    Private Sub CERPEditBoxCountry_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ButtonClick
        OpenCountrySelector()
    End Sub

    Private Sub OpenCountrySelector()
        ' Show the selection form.
        Dim f As New WinEditboxCountrySelect
        ' Pass the country data and the current code to the form.
        f.CountryList = Me.CountryList
        f.CountryCode = m_countrycode

        ' Only OK applies the chosen code. A cancelled dialog keeps both the code and the pending
        ' match.
        If f.ShowDialog(Me.FindForm()) = Windows.Forms.DialogResult.OK Then
            ' Use the new value and display it.
            m_countrycode = f.CountryCode
            ' Don't need the match string any more.
            m_match = ""
            UpdateDisplay()
            RaiseEvent CountryCodeChanged()
        End If
        f.Dispose()
    End Sub
End Class
End Namespace

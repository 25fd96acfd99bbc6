' Shows a postal address as a formatted, read-only rich-text block and swaps it for separate edit
' fields while the control has focus. Every text change in street, zip, city, state or country
' rebuilds the block from scratch through Textbox_ChangeText. State and country values are
' expanded to full names by MakeStateCaption and MakeCountryCaption. Entering the control shows
' the fields and later focuses the street field through a countdown timer; leaving shows the block
' again. The handlers are attached only in Load, so UpdateView or VisibleChanged must rebuild the
' block for text set earlier.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows
Imports Quavitix.CERP.LibControls.Components

Namespace CERP.LibControls
Public Class CERPAddressWinSpende

    Private m_IsEntered As Boolean = False


    Private m_threadF1 As System.Threading.Thread
    Private m_IsReadOnly As Boolean
    ''' <summary>
    ''' Shared by all instances and used only as selection fonts in the block; regular is for
    ''' street, state and country, bold for zip and city.
    ''' </summary>
    Private Shared ReadOnly s_FontRegular As New Drawing.Font("Tahoma", 8.0!, Drawing.FontStyle.Regular)
    Private Shared ReadOnly s_FontBold As New Drawing.Font("Tahoma", 8.0!, Drawing.FontStyle.Bold)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Enum DisplayTypes
        AddressBlock = 1
        TextFields = 2
    End Enum

    Public Property TextAdressLabel() As String
        Get
            Return lblAdressText.Text
        End Get
        Set(ByVal Value As String)
            lblAdressText.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies the flag to the street, zip, city, state and country editors and keeps it in
    ''' m_IsReadOnly for the getter.
    ''' </summary>
    Public Property IsReadOnly() As Boolean
        Get
            Return m_IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            m_IsReadOnly = value
            txtCountry.ReadOnly = value
            txtState.ReadOnly = value
            txtStreet.ReadOnly = value
            cmbCity.ReadOnly = value
            txtZipcode.ReadOnly = value
        End Set
    End Property



    Public ReadOnly Property Street() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return txtStreet
        End Get
    End Property

    Public ReadOnly Property ZipCode() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return txtZipcode
        End Get
    End Property

    Public ReadOnly Property MailBOx() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return txtMailBox
        End Get
    End Property

    Public ReadOnly Property City() As Janus.Windows.EditControls.UIComboBox
        Get
            Return cmbCity
        End Get
    End Property

    Public ReadOnly Property State() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return txtState
        End Get
    End Property

    Public ReadOnly Property Country() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return txtCountry
        End Get
    End Property

    ''' <summary>
    ''' AddressBlock shows both the panel and the rich-text block, and TextFields hides them; any
    ''' other value changes nothing.
    ''' </summary>
    Public Sub ToggleView(ByVal view As DisplayTypes)
        If view = DisplayTypes.AddressBlock Then
            PanelAddressBlock.Show()
            rtfAddressBlock.Show()
        ElseIf view = DisplayTypes.TextFields Then
            PanelAddressBlock.Hide()
            rtfAddressBlock.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Passes Nothing as sender, so the block is rebuilt but focus is never moved.
    ''' </summary>
    Public Sub UpdateView()
        Textbox_ChangeText(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole block on each call: it clears the box, then sets font and colour before
    ''' each SelectedText assignment, so each piece is inserted with its own formatting. Fields that
    ''' are empty or only whitespace are skipped.
    ''' </summary>
    Private Sub Textbox_ChangeText(ByVal sender As Object, ByVal e As EventArgs)
        With rtfAddressBlock.Textbox

            .ReadOnly = True
            .Clear()
            If txtStreet.Text.TrimStart.Length > 0 Then
                .SelectionFont = s_FontRegular
                .SelectionColor = SystemColors.Highlight
                .SelectedText = txtStreet.Text.Trim & vbNewLine
            End If

            ' Zip ends with a space so the city follows on the same line; for zip "12345" and city
            ' "Berlin" the line is "12345 Berlin".
            If txtZipcode.Text.TrimStart.Length > 0 Then
                .SelectionFont = s_FontBold
                .SelectionColor = SystemColors.Highlight
                .SelectedText = txtZipcode.Text.Trim & " "
            End If

            If cmbCity.Text.TrimStart.Length > 0 Then
                .SelectionFont = s_FontBold
                .SelectionColor = SystemColors.Highlight
                .SelectedText = cmbCity.Text.Trim & vbNewLine
            Else
                If txtZipcode.Text.TrimStart.Length > 0 Then
                    .SelectedText = vbNewLine
                End If
            End If

            If txtState.Text.TrimStart.Length > 0 Then
                .SelectionFont = s_FontRegular
                .SelectionColor = SystemColors.Highlight
                .SelectedText = MakeStateCaption(txtState.Text.Trim) & vbNewLine
            End If


            If txtCountry.Text.TrimStart.Length > 0 Then
                .SelectionFont = s_FontRegular
                .SelectionColor = SystemColors.Highlight
                .SelectedText = MakeCountryCaption(txtCountry.Text.Trim) & vbNewLine
            End If

            ' Placeholder in grey only when no field produced any text.
            If .TextLength = 0 Then
                .SelectionFont = s_FontRegular
                .SelectionColor = SystemColors.GrayText
                .SelectedText = "keine Adressinformationen vorhanden"
            End If
        End With
        ' When called from a field's TextChanged while focus is inside this control, focus is put
        ' back on that field; UpdateView and
        ' VisibleChanged pass Nothing, so no focus moves. Any exception from Focus is swallowed.
        If Not sender Is Nothing AndAlso Me.ContainsFocus Then
            Try
                If TypeOf sender Is Janus.Windows.GridEX.EditControls.EditBox Then
                    DirectCast(sender, Janus.Windows.GridEX.EditControls.EditBox).Focus()
                End If
                If TypeOf sender Is Janus.Windows.EditControls.UIComboBox Then
                    DirectCast(sender, Janus.Windows.EditControls.UIComboBox).Focus()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Switches to the edit fields and starts a countdown, and street focus is set only when the
    ''' countdown reports Finished.
    ''' </summary>
    Private Sub CERPAddress_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Enter
        ToggleView(DisplayTypes.TextFields)
        CERPTimerCountdown.Start(New CERPTimerCountdown.TimerCountdownTickProc(AddressOf threadF1Finish), 100, 0, Me, "CountdownTimer", 25)
    End Sub

    ''' <summary>
    ''' Callback for the countdown; Begin and Tick do nothing and only Finished acts.
    ''' </summary>
    Private Sub threadF1Finish(ByVal sender As CERPTimerCountdown, ByVal mode As CERPTimerCountdown.TimerCountdownTickMode, ByVal count As Long, ByVal elapsed As Long)

        Select Case mode
            Case CERPTimerCountdown.TimerCountdownTickMode.Begin
            Case CERPTimerCountdown.TimerCountdownTickMode.Finished
                txtStreet.Focus()
            Case CERPTimerCountdown.TimerCountdownTickMode.Tick
        End Select

    End Sub


    ''' <summary>
    ''' Focus left the control, so the formatted block is shown again; the block already holds the
    ''' latest text because every field change rebuilt it.
    ''' </summary>
    Private Sub CERPAddress_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Leave
        ToggleView(DisplayTypes.AddressBlock)
    End Sub

    Private Sub CERPAddress_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


        rtfAddressBlock.Textbox.Enabled = True '! to avoid disable back color
        ' ReadOnly and no tab stop keep the block from being edited or reached with the Tab key,
        ' while the Window back colour makes it look like a normal field.
        rtfAddressBlock.Textbox.ReadOnly = True
        rtfAddressBlock.Textbox.TabStop = False
        rtfAddressBlock.Textbox.BackColor = SystemColors.Window
        ToggleView(DisplayTypes.AddressBlock)

        ' From here on any change in these five fields rebuilds the block; the mailbox field is
        ' not wired.
        AddHandler txtStreet.TextChanged, AddressOf Textbox_ChangeText
        AddHandler txtZipcode.TextChanged, AddressOf Textbox_ChangeText
        AddHandler cmbCity.TextChanged, AddressOf Textbox_ChangeText
        AddHandler txtState.TextChanged, AddressOf Textbox_ChangeText
        AddHandler txtCountry.TextChanged, AddressOf Textbox_ChangeText
        ' Attached to Click although the handler is named rtf_MouseDown; clicking the block opens
        ' the edit fields.
        AddHandler rtfAddressBlock.Textbox.Click, AddressOf rtf_MouseDown

        ' Country suggestions come from RegionHelper.GetCountryNames and are appended inline while
        ' typing.
        Me.txtCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Dim stringCollection As New AutoCompleteStringCollection()
        stringCollection.AddRange(RegionHelper.GetCountryNames().ToArray())
        Me.txtCountry.AutoCompleteCustomSource = stringCollection
        Me.txtCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend

    End Sub

    ''' <summary>
    ''' Returns the input unchanged unless it is a key in the two-letter or three-letter table. The
    ''' three-letter check runs second, so if a code were in both tables its display name would win.
    ''' </summary>
    Public Function MakeCountryCaption(ByVal cn As String) As String
        MakeCountryCaption = cn
        If RegionHelper.GetCountryRegionDataBy2LetterISOCode().ContainsKey(cn) Then
            MakeCountryCaption = RegionHelper.GetCountryRegionDataBy2LetterISOCode()(cn).DisplayName
        End If
        If RegionHelper.GetCountryRegionDataBy3LetterISOCode().ContainsKey(cn) Then
            MakeCountryCaption = RegionHelper.GetCountryRegionDataBy3LetterISOCode()(cn).DisplayName
        End If
    End Function

    ''' <summary>
    ''' Comparison is on the upper-cased input, so "nw", "NW" and "NRW" all give
    ''' "Nordrhein-Westfalen"; some names have two accepted codes, such as "B" and "BY". Unknown
    ''' input is returned as given, with its original casing.
    ''' </summary>
    Public Function MakeStateCaption(ByVal st As String) As String

        Select Case st.ToUpper
            Case "BW" : Return "Baden-Württemberg"
            Case "HE" : Return "Hessen"
            Case "B", "BY" : Return "Bayern"
            Case "NRW", "NW" : Return "Nordrhein-Westfalen"
            Case "SN", "S" : Return "Sachsen"
            Case "TH" : Return "Thüringen"
            Case "BE" : Return "Berlin"
            Case "RP" : Return "Rheinland-Pfalz"
            Case "SH" : Return "Schleswig-Holstein"
            Case "ST" : Return "Sachsen-Anhalt"
            Case "SL" : Return "Saarland"
            Case "HH" : Return "Hamburg"
            Case "HB" : Return "Bremen"
            Case "BB" : Return "Brandenburg"
            Case "MV" : Return "Mecklenburg-Vorpommern"
            Case "NI" : Return "Niedersachsen"
            Case Else : Return st
        End Select
    End Function

    ''' <summary>
    ''' All three copy pictures share this handler; the whole block is selected and copied, not just
    ''' any selection the user made.
    ''' </summary>
    Private Sub picCOpy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picCopyNormal.Click, picCOpy.Click, picCopyHot.Click

        rtfAddressBlock.Textbox.SelectAll()
        rtfAddressBlock.Textbox.Copy()
    End Sub


    ''' <summary>
    ''' picCopyHot and picCopyNormal serve as image sources, swapped into picCOpy on hover and
    ''' leave.
    ''' </summary>
    Private Sub picCopy_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles picCOpy.MouseHover

        picCOpy.Image = picCopyHot.Image
    End Sub

    Private Sub picCOpy_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles picCOpy.MouseLeave

        picCOpy.Image = picCopyNormal.Image
    End Sub

    ''' <summary>
    ''' Rebuilds when the control becomes visible, which also covers text set before Load attached
    ''' the TextChanged handlers.
    ''' </summary>
    Private Sub CERPAddress_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Textbox_ChangeText(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Shows the edit fields and focuses the street field directly, without the countdown used on
    ''' Enter.
    ''' </summary>
    Private Sub rtf_MouseDown(ByVal sender As Object, ByVal e As EventArgs)
        ToggleView(DisplayTypes.TextFields)
        txtStreet.Focus()

    End Sub

    Private Sub txtState_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtState.TextChanged

    End Sub


End Class
End Namespace

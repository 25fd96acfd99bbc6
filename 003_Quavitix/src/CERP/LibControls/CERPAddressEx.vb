' A user control that edits a postal address in separate fields and shows it, when not being
' edited, as a read-only formatted block in a rich text box. A two-row table layout holds the
' block in row 0 and the fields in row 1, and ToggleView gives one row a height of 100 and the
' other 0. Focus events drive the switch: entering a field opens the fields, focusing the block
' sends focus on to the street field, and focus leaving the control collapses back to the block.
' Every text change rebuilds the block and raises AddressChanged. While the extras dialog for the
' c/o lines is open, m_locked makes the focus handlers do nothing.
Imports Janus.Windows.Common
Imports Janus.Windows.GridEX.EditControls

Namespace CERP.LibControls
Public Class CERPAddressEx
    Inherits UserControl

    Public Event AddressChanged(ByVal sender As Object)
    Public Enum DisplayTypes
        AddressBlock = 1
        TextFields = 2
    End Enum

    ''' <summary>
    ''' Applied to the selection before the block text is inserted, so the whole block uses this
    ''' font.
    ''' </summary>
    Private m_font As New Font("Tahoma", 8, FontStyle.Regular)
    Private m_HasFocus As Boolean
    Private m_IsReadOnly As Boolean
    Private m_states As String()
    ''' <summary>
    ''' Set only while OnExtrasOpen shows its modal dialog, so focus moving to the dialog does not
    ''' toggle the view.
    ''' </summary>
    Private m_locked As Boolean = False
    Private m_dialogshown As Boolean = False
    ''' <summary>
    ''' Chooses between txtCountryCode and txtCountry, both for which one ToggleView shows and for
    ''' which one supplies the block's country line.
    ''' </summary>
    Public Property UseCountryCode As Boolean = False
    Public Property CountryList As LibDatabase.Sql.CERPSqlDataObject
        Get
            Return txtCountryCode.CountryList
        End Get
        Set(ByVal value As LibDatabase.Sql.CERPSqlDataObject)
            txtCountryCode.CountryList = value
        End Set
    End Property
    Public Property Title As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Read by OnExtrasOpen to decide whether the dialog's second c/o street field is visible.
    ''' </summary>
    Public Property IsCoStreet As Boolean = False
    Public Property ListStates() As String()
        Get
            Return m_states
        End Get
        Set(ByVal list As String())
            m_states = list

            If Not (m_states Is Nothing) Then
                Dim alistOfStates As AutoCompleteStringCollection = New AutoCompleteStringCollection()
                alistOfStates.AddRange(m_states)
                txtCountry.AutoCompleteSource = AutoCompleteSource.CustomSource
                txtCountry.AutoCompleteCustomSource = alistOfStates
                txtCountry.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            End If
        End Set
    End Property
    Public Property IsReadOnly As Boolean
        Get
            Return m_IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' The country-code box has its Enabled state flipped instead of a ReadOnly flag. The
            ' c/o fields are not changed here.
            m_IsReadOnly = value
            Me.txtCountry.ReadOnly = value
            Me.txtState.ReadOnly = value
            Me.txtStreet.ReadOnly = value
            Me.txtTown.ReadOnly = value
            Me.txtZipcode.ReadOnly = value
            Me.txtCountryCode.Enabled = Not (value)
        End Set
    End Property
    ''' <summary>
    ''' The inner controls are exposed directly. Once Load has wired the handlers, text written
    ''' through them fires TextChanged and rebuilds the block.
    ''' </summary>
    Public ReadOnly Property Street As EditBox
        Get
            Return txtStreet
        End Get
    End Property
    Public ReadOnly Property ZipCode As EditBox
        Get
            Return txtZipcode
        End Get
    End Property
    Public ReadOnly Property Town As EditBox
        Get
            Return txtTown
        End Get
    End Property
    Public ReadOnly Property State As Janus.Windows.EditControls.UIComboBox
        Get
            Return txtState
        End Get
    End Property
    Public ReadOnly Property Country As EditBox
        Get
            Return txtCountry
        End Get
    End Property
    Public ReadOnly Property CountryCode As CERPEditBoxCountry
        Get
            Return txtCountryCode
        End Get
    End Property
    Public ReadOnly Property Co As EditBox
        Get
            Return txtCo
        End Get
    End Property
    Public ReadOnly Property CoStreet As EditBox
        Get
            Return txtcoStreet
        End Get
    End Property

    ''' <summary>
    ''' Country visibility is reapplied on every call, so a change to UseCountryCode shows up at the
    ''' next toggle. Any exception is swallowed.
    ''' </summary>
    Public Sub ToggleView(ByVal view As DisplayTypes)

        Try
            Me.TableLayout.SuspendLayout()
            If view = DisplayTypes.AddressBlock Then
                Me.TableLayout.RowStyles(0).Height = 100
                Me.TableLayout.RowStyles(1).Height = 0
            ElseIf view = DisplayTypes.TextFields Then
                Me.TableLayout.RowStyles(0).Height = 0
                Me.TableLayout.RowStyles(1).Height = 100
            End If

            If UseCountryCode Then
                txtCountryCode.Show()
                txtCountry.Hide()
            Else
                txtCountryCode.Hide()
                txtCountry.Show()
            End If
            Me.TableLayout.ResumeLayout()
        Catch ex As Exception
            'ignore
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the block without any text change, for example after a caller fills the fields. It
    ''' also raises AddressChanged.
    ''' </summary>
    Public Sub UpdateView()
        Textbox_ChangeText(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Builds the address lines in order: c/o, street, c/o street, the postcode-and-town line,
    ''' state, then country. The lines are joined by the StringJoiner with newline separators.
    ''' </summary>
    Private Sub Textbox_ChangeText(ByVal sender As Object, ByVal e As EventArgs)
        With Me.RTF.Textbox
            ' Clearing first and then setting the selection font and color makes the later
            ' SelectedText insertion take that style.
            .ReadOnly = True
            .Clear()
            .SelectionFont = m_font
            .SelectionColor = SystemColors.HotTrack

            Dim helper As New Quavitix.CERP.LibSystem.StringJoiner
            ' TrimStart.Length > 0 tests for non-blank, so fields that hold only whitespace are
            ' skipped.
            If txtCo.Text.TrimStart.Length > 0 Then
                helper.Add(txtCo.Text.Trim)
            End If
            If txtStreet.Text.TrimStart.Length > 0 Then
                helper.Add(txtStreet.Text.Trim)
            End If
            If txtcoStreet.Text.TrimStart.Length > 0 Then
                helper.Add(txtcoStreet.Text.Trim)
            End If

            ' Postcode and town share one line. Postcode " 12345 " and town "Springfield" give
            ' "12345 Springfield". A town alone gives "Springfield", and both blank adds no line.
            Dim szPcCity As String = ""
            If txtZipcode.Text.TrimStart.Length > 0 Then
                szPcCity = txtZipcode.Text.Trim
            End If
            If txtTown.Text.TrimStart.Length > 0 Then
                If szPcCity.Length > 0 Then
                    szPcCity &= " "
                End If
                szPcCity &= txtTown.Text.Trim
            End If
            If szPcCity.Length > 0 Then
                helper.Add(szPcCity)
            End If


            If txtState.Text.TrimStart.Length > 0 Then
                helper.Add(txtState.Text.Trim)
            End If
            ' The code's country name is added without a blank check, while free-text country is
            ' blank-checked but added untrimmed.
            If UseCountryCode Then
                helper.Add(txtCountryCode.CountryName.Trim)
            Else
                If txtCountry.Text.TrimStart.Length > 0 Then
                    helper.Add(txtCountry.Text)
                End If
            End If

            ' If the result is empty, nothing is inserted and the box stays cleared.
            Dim adressBlock As String = helper.GetString(vbNewLine).Trim
            If adressBlock.Length > 0 Then
                .SelectedText = adressBlock
            End If
        End With

        ' Raised on every rebuild, including calls from UpdateView and Ctl_LostFocus, not only on
        ' real edits.
        RaiseEvent AddressChanged(Me)
    End Sub

    Private Sub Ctl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_locked = True Then
            Exit Sub
        End If

        Try
            m_HasFocus = True
            ' Entering any field while row 1 is collapsed switches to the field view.
            If Me.TableLayout.RowStyles(1).Height = 0 Then
                ToggleView(DisplayTypes.TextFields)
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub

    Private Sub CtlRTF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_locked Then
            Exit Sub
        End If

        Try
            ' If the fields are showing, clicking the block collapses them, and the timer moves
            ' focus past the control. If the block is showing, focus goes to the street field,
            ' whose GotFocus then opens the fields.
            If Me.TableLayout.RowStyles(0).Height = 0 Then
                ToggleView(DisplayTypes.AddressBlock)
                m_HasFocus = False
                Me.TimerFocus.Start()
            Else
                txtStreet.Focus()
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub

    Private Sub Ctl_LostFocus(sender As Object, e As EventArgs)
        If m_locked = True Then
            Exit Sub
        End If

        Try
            m_HasFocus = False
            ' ContainsFocus keeps the fields open while focus moves between inner fields. They
            ' collapse only when focus leaves the control.
            If (Me.ContainsFocus = False) Then
                If Me.TableLayout.RowStyles(0).Height = 0 Then
                    ToggleView(DisplayTypes.AddressBlock)
                End If
            End If

            ' The block is rebuilt on every loss of focus. This is also the point where c/o
            ' changes from the dialog appear, because those two boxes have no TextChanged handler.
            Textbox_ChangeText(Nothing, Nothing)
        Catch ex As Exception
            'ignore
        End Try
    End Sub


    Private Sub CERPAddress_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The block is kept enabled but read-only and out of the tab order, so it can take a click
        ' without being editable.
        Me.RTF.Textbox.Enabled = True
        Me.RTF.Textbox.ReadOnly = True
        Me.RTF.Textbox.TabStop = False
        Me.RTF.Textbox.BackColor = SystemColors.Window

        ToggleView(DisplayTypes.AddressBlock)

        ' Handlers are wired at load, so text written before Load does not rebuild the block until
        ' UpdateView or a later change.
        AddHandler Me.txtStreet.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtZipcode.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtTown.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtState.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtCountry.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtCountryCode.TextChanged, AddressOf Me.Textbox_ChangeText

        AddHandler Me.txtStreet.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtZipcode.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtTown.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtState.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtCountry.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.RTF.Textbox.GotFocus, AddressOf Me.CtlRTF_GotFocus
        AddHandler Me.txtCountryCode.GotFocus, AddressOf Me.Ctl_GotFocus

        AddHandler Me.txtStreet.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtZipcode.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtTown.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtState.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtCountry.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.RTF.Textbox.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtCountryCode.LostFocus, AddressOf Me.Ctl_LostFocus

        Me.RTF.RichTextBox.ScrollBars = Windows.Forms.RichTextBoxScrollBars.None
    End Sub

    Private Sub CERPAddress_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        ' Focus leaving the control itself always returns to the block view.
        ToggleView(DisplayTypes.AddressBlock)
    End Sub

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Removing the context menus keeps users from editing or pasting into the block through a
        ' menu.
        Me.RTF.Textbox.ContextMenu = Nothing
        Me.RTF.ContextMenu = Nothing
        ' Only the exact culture name "en-US" gets these label texts. Every other culture keeps
        ' the designer texts.
        If System.Globalization.CultureInfo.CurrentUICulture.Name = "en-US" Then
            lblTitle.Text = "Address"
            lblStreet.Text = "Street"
            lbl_zipcode_city.Text = "Zipcode,City"
            lbl_country.Text = "Country"
            lbl_state.Text = "State"
        End If
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' The street field's button and F4 both open the c/o dialog.
    ''' </summary>
    Private Sub txtStreet_ButtonClick(sender As Object, e As EventArgs) Handles txtStreet.ButtonClick
        Me.OnExtrasOpen()
    End Sub

    Private Sub txtStreet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStreet.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.OnExtrasOpen()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current c/o values into the dialog and copies them back only when the result is
    ''' OK. It locks the focus handlers for the whole modal call and disposes the dialog afterwards.
    ''' </summary>
    Protected Sub OnExtrasOpen()
        Dim dlg As New WinCERPAddressExExtras
        dlg.txtCo.Text = Me.txtCo.Text
        dlg.txtCoStreet.Text = Me.txtcoStreet.Text

        Me.m_locked = True
        If Not IsCoStreet Then
            dlg.lblCoStreet.Hide()
            dlg.txtCoStreet.Hide()
        End If

        If dlg.ShowDialog(Me.ParentForm) = DialogResult.OK Then
            Me.txtCo.Text = dlg.txtCo.Text
            Me.txtcoStreet.Text = dlg.txtCoStreet.Text
        End If
        dlg.Dispose()

        Me.m_locked = False

    End Sub

    Private Sub TimerFocus_Tick(sender As Object, e As EventArgs) Handles TimerFocus.Tick
        Try
            If Me.Created Then
                If TimerFocus IsNot Nothing Then
                    ' Stopping first makes each Start produce only one tick.
                    Me.TimerFocus.Stop()
                End If
                If Me IsNot Nothing AndAlso Me.ParentForm IsNot Nothing Then
                    ' Moves forward to the next tab-stop control on the parent form, searching
                    ' nested controls and wrapping at the end, so focus lands after this control.
                    Me.ParentForm.SelectNextControl(Me, True, True, True, True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace

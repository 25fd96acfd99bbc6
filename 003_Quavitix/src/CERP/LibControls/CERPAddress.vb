' Shows a postal address either as five editable fields or as a formatted read-only text block,
' and swaps between the two by collapsing one of two table-layout rows. The Load handler wires
' every field's TextChanged, GotFocus and LostFocus events. Each text change rebuilds the block
' from the trimmed field values. Focus entering a field switches to the fields view, and focus
' leaving the control switches back to the block. m_HasFocus and the current row heights form the
' shared state that the focus handlers and the timer tick consult.
Namespace CERP.LibControls
Public Class CERPAddress

    Public Enum DisplayTypes
        AddressBlock = 1
        TextFields = 2
    End Enum

    Private m_VisualStyleManager As Janus.Windows.Common.VisualStyleManager

    ''' <summary>
    ''' One shared font object used by every instance for all block text, including the placeholder.
    ''' </summary>
    Private Shared ReadOnly m_BlockFont As New Font("Tahoma", 8.0!, FontStyle.Regular)

#Region " Properties "
    ''' <summary>
    ''' Title of the Control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Title() As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value
        End Set
    End Property
    Private m_states As List(Of String)
    ''' <summary>
    ''' Autocomplete list of States shown in the Country Textbox
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ListStates() As List(Of String)
        Get
            Return Me.m_states
        End Get
        Set(ByVal value As List(Of String))
            ' When the list is Nothing, the country box keeps whatever autocomplete source it had
            ' before. ToArray copies the strings, so later edits to the list are not reflected
            ' until the property is set again.
            Me.m_states = value
            If (Me.m_states IsNot Nothing) Then
                Dim stringCollection = New AutoCompleteStringCollection()
                stringCollection.AddRange(Me.m_states.ToArray)
                ' Suggestions are attached to the country box only. SuggestAppend both shows the
                ' dropdown and completes the typed text inline.
                Me.txtCountry.AutoCompleteSource = AutoCompleteSource.CustomSource
                Me.txtCountry.AutoCompleteCustomSource = stringCollection
                Me.txtCountry.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            End If
        End Set
    End Property

    Private m_IsReadOnly As Boolean
    ''' <summary>
    ''' Indicates whether this User Control is ReadOnly. Default is False
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsReadOnly() As Boolean
        Get
            Return Me.m_IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsReadOnly = value
            ' Only the five edit boxes are switched. The block text box is forced read-only by
            ' Load and by every rebuild, whatever this flag says.
            Me.txtCountry.ReadOnly = value
            Me.txtState.ReadOnly = value
            Me.txtStreet.ReadOnly = value
            Me.txtTown.ReadOnly = value
            Me.txtZipcode.ReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the Textbox for Street
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Street() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            ' The live edit box is returned, so a caller writing its Text raises TextChanged and
            ' rebuilds the block once Load has wired the handlers.
            Return Me.txtStreet
        End Get
    End Property
    ''' <summary>
    ''' Gets the EditBox of Zipcode 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ZipCode() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return Me.txtZipcode
        End Get
    End Property
    ''' <summary>
    ''' Gets the EditBox of Town
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Town() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return Me.txtTown
        End Get
    End Property
    ''' <summary>
    ''' Gets the EditBox of State
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property State() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return Me.txtState
        End Get
    End Property
    ''' <summary>
    ''' Gets the EditBox of Country
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Country() As Janus.Windows.GridEX.EditControls.EditBox
        Get
            Return Me.txtCountry
        End Get
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' Toggles between textfields an RTF View of the address data
    ''' </summary>
    ''' <param name="view"></param>
    ''' <remarks></remarks>
    Public Sub ToggleView(ByVal view As CERPAddress.DisplayTypes)

        ' Row 0 is the one shown for AddressBlock and row 1 for TextFields. The focus handlers and
        ' timer read these heights back as the current view, so a height of 0 means that view is
        ' hidden. A value outside the enum changes neither row.
        Me.TableLayout.SuspendLayout()
        If view = DisplayTypes.AddressBlock Then
            Me.TableLayout.RowStyles.Item(0).Height = 100
            Me.TableLayout.RowStyles.Item(1).Height = 0
        ElseIf view = DisplayTypes.TextFields Then
            Me.TableLayout.RowStyles.Item(0).Height = 0
            Me.TableLayout.RowStyles.Item(1).Height = 100
        End If
        Me.TableLayout.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Updates the textblock of the RTF
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateView()
        ' The handler ignores its sender and arguments, so passing Nothing is enough to force a
        ' rebuild without a text change.
        Call Me.Textbox_ChangeText(Nothing, Nothing)
    End Sub
    Private Sub Textbox_ChangeText(ByVal sender As Object, ByVal e As System.EventArgs)

        ' After Clear the caret is at 0, and each SelectedText assignment inserts at the caret and
        ' moves it to the end. Setting SelectionFont and SelectionColor first styles each appended
        ' piece. Fields holding only whitespace are skipped.
        Dim rtb = Me.RTF.Textbox
        rtb.ReadOnly = True
        rtb.Clear()
        If Me.txtStreet.Text.TrimStart.Length > 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.HotTrack

            rtb.SelectedText = Me.txtStreet.Text.Trim & vbNewLine
        End If
        If Me.txtZipcode.Text.TrimStart.Length > 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.HotTrack
            ' The zip is followed by a space so the town continues on the same line, e.g. zip
            ' "12345" and town "Berlin" give "12345 Berlin".
            rtb.SelectedText = Me.txtZipcode.Text.Trim & " "
        End If
        If Me.txtTown.Text.TrimStart.Length > 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.HotTrack
            rtb.SelectedText = Me.txtTown.Text.Trim & vbNewLine
        ElseIf Me.txtState.Text.TrimStart.Length > 0 Or Me.txtCountry.Text.TrimStart.Length > 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.HotTrack
            rtb.SelectedText = vbNewLine
        End If
        If Me.txtState.Text.TrimStart.Length > 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.HotTrack
            ' State and country codes are expanded through the caption functions. Country "d"
            ' becomes "Deutschland", and unknown codes are written as typed after trimming.
            rtb.SelectedText = Me.MakeStateCaption(Me.txtState.Text.Trim) & vbNewLine
        End If
        If Me.txtCountry.Text.TrimStart.Length > 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.HotTrack
            rtb.SelectedText = Me.MakeCountryCaption(Me.txtCountry.Text.Trim) & vbNewLine
        End If
        ' An empty result means every field was blank, so a placeholder is written in GrayText
        ' instead of leaving the box with no text.
        If rtb.TextLength = 0 Then
            rtb.SelectionFont = m_BlockFont
            rtb.SelectionColor = SystemColors.GrayText
            If My.Application.UICulture.Name.ToLower = "de-de" Then
                rtb.SelectedText = " "
            Else
                rtb.SelectedText = " "
            End If
        End If
        rtb = Nothing
    End Sub

    Private Sub Ctl_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' The flag records that a field, not the block, holds focus. Timer_Tick uses it to keep
        ' the fields view open.
        Me.m_HasFocus = True
        If Me.TableLayout.RowStyles.Item(1).Height = 0 Then
            Me.ToggleView(DisplayTypes.TextFields)
        End If
    End Sub

    Private Sub CtlRTF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 0 collapsed means the fields were showing, so focus reached the block by leaving the
        ' fields. The control then returns to the block and passes focus to the next control on
        ' the form. Otherwise the block was showing, and focus is redirected to the street box,
        ' whose GotFocus opens the fields view.
        If Me.TableLayout.RowStyles.Item(0).Height = 0 Then
            Me.ToggleView(DisplayTypes.AddressBlock)
            Me.m_HasFocus = False
            Me.ParentForm.SelectNextControl(Me, True, True, True, True)
        Else
            Me.txtStreet.Focus()
        End If
    End Sub
    Private Sub Ctl_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Me.m_HasFocus = False

        ' Only when focus has left the whole control does it collapse back to the block. Moving
        ' between its own fields keeps the fields view. The block is rebuilt in either case.
        If Me.ContainsFocus = False Then
            If Me.TableLayout.RowStyles.Item(0).Height = 0 Then
                Me.ToggleView(DisplayTypes.AddressBlock)
            End If
        End If
        Me.Textbox_ChangeText(Nothing, Nothing)
    End Sub

    Private Sub CERPAddress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The block box stays enabled for its GotFocus to fire, but it is read-only and out of the
        ' tab order. Tabbing therefore moves through the fields, while a click on the block still
        ' triggers CtlRTF_GotFocus.
        Me.RTF.Textbox.Enabled = True
        Me.RTF.Textbox.ReadOnly = True
        Me.RTF.Textbox.TabStop = False
        Me.RTF.Textbox.BackColor = SystemColors.Window
        ' The control starts in the block view before any handler is attached, so this toggle
        ' raises no focus logic.
        Me.ToggleView(DisplayTypes.AddressBlock)

        AddHandler Me.txtStreet.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtZipcode.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtTown.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtState.TextChanged, AddressOf Me.Textbox_ChangeText
        AddHandler Me.txtCountry.TextChanged, AddressOf Me.Textbox_ChangeText

        AddHandler Me.txtStreet.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtZipcode.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtTown.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtState.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.txtCountry.GotFocus, AddressOf Me.Ctl_GotFocus
        AddHandler Me.RTF.Textbox.GotFocus, AddressOf CtlRTF_GotFocus


        AddHandler Me.txtStreet.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtZipcode.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtTown.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtState.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.txtCountry.LostFocus, AddressOf Me.Ctl_LostFocus
        AddHandler Me.RTF.Textbox.LostFocus, AddressOf Me.Ctl_LostFocus

        AddHandler Me.m_ActiveControlTimer.Tick, AddressOf Me.Timer_Tick

    End Sub
    ''' <summary>
    ''' Detaches exactly the handlers attached in Load. Both lists must be kept in step when a field
    ''' or event is added.
    ''' </summary>
    Private Sub RemoveHandlers()

        RemoveHandler Me.txtStreet.TextChanged, AddressOf Me.Textbox_ChangeText
        RemoveHandler Me.txtZipcode.TextChanged, AddressOf Me.Textbox_ChangeText
        RemoveHandler Me.txtTown.TextChanged, AddressOf Me.Textbox_ChangeText
        RemoveHandler Me.txtState.TextChanged, AddressOf Me.Textbox_ChangeText
        RemoveHandler Me.txtCountry.TextChanged, AddressOf Me.Textbox_ChangeText

        RemoveHandler Me.txtStreet.GotFocus, AddressOf Me.Ctl_GotFocus
        RemoveHandler Me.txtZipcode.GotFocus, AddressOf Me.Ctl_GotFocus
        RemoveHandler Me.txtTown.GotFocus, AddressOf Me.Ctl_GotFocus
        RemoveHandler Me.txtState.GotFocus, AddressOf Me.Ctl_GotFocus
        RemoveHandler Me.txtCountry.GotFocus, AddressOf Me.Ctl_GotFocus
        RemoveHandler Me.RTF.Textbox.GotFocus, AddressOf CtlRTF_GotFocus

        RemoveHandler Me.txtStreet.LostFocus, AddressOf Me.Ctl_LostFocus
        RemoveHandler Me.txtZipcode.LostFocus, AddressOf Me.Ctl_LostFocus
        RemoveHandler Me.txtTown.LostFocus, AddressOf Me.Ctl_LostFocus
        RemoveHandler Me.txtState.LostFocus, AddressOf Me.Ctl_LostFocus
        RemoveHandler Me.txtCountry.LostFocus, AddressOf Me.Ctl_LostFocus
        RemoveHandler Me.RTF.Textbox.LostFocus, AddressOf Me.Ctl_LostFocus

        RemoveHandler Me.m_ActiveControlTimer.Tick, AddressOf Me.Timer_Tick
    End Sub
    ''' <summary>
    ''' Set by a field gaining focus, and cleared on any field or block losing focus or on leaving
    ''' via the block.
    ''' </summary>
    Dim m_HasFocus As Boolean
    ''' <summary>
    ''' Reconciles the visible view with m_HasFocus on each tick. A focused field forces the fields
    ''' view, otherwise the block view, and a toggle happens only when the wanted row is collapsed.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs)

        If Me.m_HasFocus Then
            If Me.TableLayout.RowStyles.Item(1).Height = 0 Then
                Me.ToggleView(DisplayTypes.TextFields)
            End If
        Else
            If Me.TableLayout.RowStyles.Item(0).Height = 0 Then
                Me.ToggleView(DisplayTypes.AddressBlock)
            End If

        End If

    End Sub
    Public Function MakeCountryCaption(ByVal cn As String) As String

        ' Matching ignores case, since the code is upper-cased before comparison. An unmatched
        ' code is returned unchanged, so free text passes through.
        Select Case cn.ToUpper

            Case "D"
                Return "Deutschland"

            Case "GB"
                Return "Großbritannien"
            Case "F"
                Return "Frankreich"
            Case "I"
                Return "Italien"
            Case "SP"
                Return "Spanien"
            Case "A"
                Return "Österreich"
            Case "CH"
                Return "Schweiz"
            Case "B"
                Return "Belgien"
            Case "P"
                Return "Polen"
            Case "GR"
                Return "Griechenland"
            Case "NL"
                Return "Niederlande"
            Case Else
                Return cn
        End Select

    End Function

    Public Function MakeStateCaption(ByVal st As String) As String
        ' This lookup is separate from the country one, so "B" maps differently here than in
        ' MakeCountryCaption. Unmatched input is returned as given.
        Select Case st.ToUpper
            Case "BW"
                Return "Baden-Württemberg"
            Case "H"
                Return "Hessen"
            Case "B"
                Return "Bayern"
            Case "NRW"
                Return "Nordrhein-Westfalen"
            Case "S"
                Return "Sachsen"
            Case "TH"
                Return "Thüringen"
            Case "BL"
                Return "Berlin"
            Case "RP"
                Return "Rheinland-Pfalz"
            Case Else
                Return st
        End Select
    End Function
    ''' <summary>
    ''' Returns the Control which has the current focus
    ''' </summary>
    ''' <param name="ctr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function FindFocussedControl(ByVal ctr As Control) As Control
        ' Walks down nested containers through ActiveControl and returns the first control that is
        ' not a ContainerControl. E.g. a form whose active control is this user control, whose
        ' active control is txtStreet, yields txtStreet if the edit box is not a container. A
        ' non-container argument is returned as is, and a container with no active control yields
        ' Nothing.
        Dim active = TryCast(ctr, ContainerControl)
        Do While (Not active Is Nothing)
            ctr = active.ActiveControl
            active = TryCast(ctr, ContainerControl)
        Loop
        Return ctr
    End Function
#End Region

    Private Sub CERPAddress_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.LostFocus
        ' Unlike Ctl_LostFocus, this neither checks the current row heights nor rebuilds the
        ' block. Debug.Print output appears only in debug builds.
        Me.ToggleView(DisplayTypes.AddressBlock)
        Debug.Print("user Control lost")
    End Sub


    Private m_ActiveControlTimer As New Windows.Forms.Timer
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Both the inner text box and its host lose their context menus, so right-clicking the
        ' block shows no menu.
        Me.RTF.Textbox.ContextMenu = Nothing
        Me.RTF.ContextMenu = Nothing
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        If (System.Globalization.CultureInfo.CurrentUICulture.Name = "en-US") Then
            ' Under the en-US UI culture the designer captions are replaced with these texts.
            ' Every other culture keeps the designer captions.
            Me.lblTitle.Text = "Address"
            Me.lblStreet.Text = "Street"
            lbl_zipcode_city.Text = "Zipcode,City"
            lbl_country.Text = "Country"
            lbl_state.Text = "State"
        End If

    End Sub
    Private Sub RTF_MouseDown(sender As Object, e As MouseEventArgs)
        ' Only the right button shows the message box, and other buttons do nothing.
        If e.Button = MouseButtons.Right Then
            MsgBox("Rightklick!")
        End If


    End Sub
End Class
End Namespace

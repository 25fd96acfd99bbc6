' Provides a base dialog form that other dialogs build on: it draws a styled caption area, binds
' edit controls to fields of a DataRow, and wires up help, redraw suppression and a periodic
' update hook. Setting the caption properties stores a value and re-runs
' InitializeDialogAppearance, which rebuilds the caption layout from all stored flags.
' AddFormField and AddComboBinding connect controls to m_row, and the private change handlers
' write edits back into that row using the control's Tag as the column key. OnClosing detaches
' those handlers. OnLoad resolves the help mode, positions the logo and starts the update timer.
' OnClosed stops the timer.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.UI.Dock

''' <summary>
''' Derived dialogs override the empty Overridable hooks (OnFormUpdate, OnDialogAccepted,
''' ContentUpdate and the others) to add behaviour; the base class supplies layout, data binding and
''' help handling.
''' </summary>
Public Class CERPDialog
    Implements IContentUpdatable, IAppearanceCustom

    ''' <summary>
    ''' Several caller-facing alias names map onto the same three underlying values, so comparisons
    ''' against Enabled or Disabled also match their aliases.
    ''' </summary>
    Public Enum HelpButtonModes
        Disabled = 0
        Enabled = 1
        ''' <summary>
        ''' Inherited is resolved to Enabled or Disabled in OnLoad from the framework dialog
        ''' options, so later code such as OnShown only sees 0 or 1.
        ''' </summary>
        Inherited = 3
        'weitere Namen der Aufrufer
        None = Disabled
        NoHelp = Disabled
        NoHelpButton = Disabled
        Generic = Enabled
        ShowContextHelpButton = Enabled
        Undefined = Inherited
    End Enum

    ''' <summary>
    ''' Used here only to send WM_SETREDRAW to the form or to a control, through the SuspendDrawing
    ''' and ResumeDrawing pairs.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function
    Private Const CS_DROPSHADOW As Integer = &H20000
    ''' <summary>
    ''' A wParam of 0 turns redrawing off for the window; any nonzero wParam turns it back on.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' When False, OnSetAppearance skips all styling and reports this to the caller through
    ''' bDontStyle.
    ''' </summary>
    Protected m_autoappearance As Boolean = True
    Protected m_dataObject As Object
    ''' <summary>
    ''' Target row for AddFormField and for every change handler; AddFormField throws if it is
    ''' Nothing.
    ''' </summary>
    Protected m_row As DataRow
    ''' <summary>
    ''' Derived dialogs can clear this to keep the Office window adorner off even when the global
    ''' appearance settings would enable it.
    ''' </summary>
    Protected m_useadorner As Boolean = True

    Private mIsOfficeStyle As Boolean = True
    ''' <summary>
    ''' Created lazily by OnSetAppearance and disposed again whenever the current style no longer
    ''' calls for it.
    ''' </summary>
    Private mOfficeAdorner As Janus.Windows.Ribbon.OfficeFormAdorner

    Private mIsCaptionArea As Boolean = True
    Private mIsCaptionAreaIcon As Boolean
    Private mIsCaptionAreaTextSmall As Boolean
    Private mIsCaptionDescription As Boolean = False
    Private mIsCaptionOldStyle As Boolean = False
    Private mCaptionText As String = ""
    Private mCaptionDescription As String = ""
    Private mCaptionImage As Image

    Private m_isReadonly As Boolean
    Private m_isReadOnlyReason As String = ""

    ''' <summary>
    ''' Starts as Inherited so that the framework-wide help option decides the mode unless a caller
    ''' sets it before the form loads.
    ''' </summary>
    Protected m_helpbuttonmode As HelpButtonModes = HelpButtonModes.Inherited
    Protected m_helpcontext As String = ""

    ''' <summary>
    ''' This class only appends to this list, through AddMandatoryControlsListText; it never reads
    ''' or clears it.
    ''' </summary>
    Public Property MandatoryControlsText As New List(Of Object)
    Public Sub AddMandatoryControlsListText(element As Object)
        MandatoryControlsText.Add(element)
    End Sub
    Public Property HelpButtonMode() As HelpButtonModes
        Get
            Return m_helpbuttonmode
        End Get
        Set(ByVal value As HelpButtonModes)
            m_helpbuttonmode = value
        End Set
    End Property
    Public Property HelpContext() As String
        Get
            Return m_helpcontext
        End Get
        Set(ByVal value As String)
            m_helpcontext = value
        End Set
    End Property

    ''' <summary>
    ''' The setter also updates the caption label and re-runs the layout, so PanelContent.Text
    ''' follows the new caption immediately.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return mCaptionText
        End Get
        Set(ByVal value As String)
            mCaptionText = value
            lblDialogCaption.Text = value
            InitializeDialogAppearance()
        End Set
    End Property

    Public Property CaptionDescription() As String
        Get
            Return mCaptionDescription
        End Get
        Set(ByVal value As String)
            mCaptionDescription = value
            lblDialogCaptionDescription.Text = value
            InitializeDialogAppearance()
        End Set
    End Property

    ''' <summary>
    ''' One image serves both as the content panel image and as the caption-area icon.
    ''' </summary>
    Public Property CaptionImage() As Image
        Get
            Return mCaptionImage
        End Get
        Set(ByVal value As Image)
            mCaptionImage = value
            InitializeDialogAppearance()
        End Set
    End Property
    Public Property DataObject() As Object
        Get
            Return m_dataObject
        End Get
        Set(ByVal value As Object)
            m_dataObject = value
        End Set
    End Property

    Public Property DataRow() As DataRow
        Get
            Return m_row
        End Get
        Set(ByVal value As DataRow)
            m_row = value
        End Set
    End Property
    ''' <summary>
    ''' Each caption flag setter triggers a full InitializeDialogAppearance pass. Setting several
    ''' flags therefore costs several passes, but the final layout does not depend on the order,
    ''' because each pass recomputes everything from all stored fields.
    ''' </summary>
    Public Property IsCaptionArea() As Boolean
        Get
            Return mIsCaptionArea
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionArea = value
            InitializeDialogAppearance()
        End Set
    End Property

    Public Property IsCaptionAreaIcon() As Boolean
        Get
            Return mIsCaptionAreaIcon
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionAreaIcon = value
            InitializeDialogAppearance()
        End Set
    End Property

    Public Property IsCaptionAreaTextSmall() As Boolean
        Get
            Return mIsCaptionAreaTextSmall
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionAreaTextSmall = value
            InitializeDialogAppearance()
        End Set
    End Property

    Public Property IsCaptionDescription() As Boolean
        Get
            Return mIsCaptionDescription
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionDescription = value
            InitializeDialogAppearance()
        End Set
    End Property

    Public Property IsCaptionOldStyle() As Boolean
        Get
            Return mIsCaptionOldStyle
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionOldStyle = value
            InitializeDialogAppearance()
        End Set
    End Property
    ''' <summary>
    ''' Unlike the caption flags, this setter does not restyle anything; the change takes effect on
    ''' the next OnSetAppearance call.
    ''' </summary>
    Public Property IsOfficeStyle() As Boolean
        Get
            Return mIsOfficeStyle
        End Get
        Set(ByVal value As Boolean)
            mIsOfficeStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Only a True value has an effect, and it is applied immediately and again in OnLoad. Setting
    ''' False afterwards does not restore editability or the caption.
    ''' </summary>
    Public Property IsReadonly() As Boolean
        Get
            Return m_isReadonly
        End Get
        Set(ByVal value As Boolean)
            m_isReadonly = value
            If m_isReadonly Then
                UIReadOnly()
            End If
        End Set
    End Property
    Public Property isReadonlyReason() As String
        Get
            Return m_isReadOnlyReason
        End Get
        Set(ByVal value As String)
            m_isReadOnlyReason = value
        End Set
    End Property

    Protected Overridable Sub DisposeDataResources()
    End Sub

    Public Overridable Sub ContentUpdate() Implements IContentUpdatable.ContentUpdate
    End Sub

    ''' <summary>
    ''' Returns every nested control in depth-first order, with each parent placed before its
    ''' children.
    ''' </summary>
    Public Function GetAllControls() As List(Of System.Windows.Forms.Control)

        Return GetAllControlsRec(Me.Controls)

    End Function

    ''' <summary>
    ''' Chooses whether the window adorner should exist, then applies the global appearance to the
    ''' panel manager, the super tip and the adorner. It then derives the title panel gradient from
    ''' the panel manager's background colour. An adorner is kept only when the office style is on,
    ''' m_useadorner is set, the global adorner switch is on, and the base style is Office or
    ''' Office2007; in every other case an existing adorner is disposed.
    ''' </summary>
    Public Overridable Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

        If Not m_autoappearance Then
            bDontStyle = True
        Else

            If mIsOfficeStyle Then
                If m_useadorner And _
                        CERPAppearance.UseWindowAdorner And _
                        (CERPAppearance.BaseStyle = CERPAppearance.BaseStyles.Office2007 Or _
                         CERPAppearance.BaseStyle = CERPAppearance.BaseStyles.Office) Then
                    If mOfficeAdorner Is Nothing Then
                        mOfficeAdorner = New Janus.Windows.Ribbon.OfficeFormAdorner
                        mOfficeAdorner.EnableGlassEffect = CERPAppearance.EnableGlassEffect
                        mOfficeAdorner.Form = Me
                        ' The width and height correction is read from a per-user registry value.
                        ' It applies only when that value equals 1; a missing key or value
                        ' converts to 0. The shrink runs each time a new adorner is created, so
                        ' disposing and re-creating the adorner shrinks the form by another 10
                        ' pixels in each direction.
                        If CInt(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Quavitix IT-Solutions\Framework", "AdornerDesignerCorrection", 0)) = 1 Then
                            Me.Width = Me.Width - 10
                            Me.Height = Me.Height - 10
                        End If
                    End If
                Else
                    If Not mOfficeAdorner Is Nothing Then
                        mOfficeAdorner.Dispose()
                        mOfficeAdorner = Nothing
                    End If
                End If
            Else
                If Not mOfficeAdorner Is Nothing Then
                    mOfficeAdorner.Dispose()
                    mOfficeAdorner = Nothing
                End If
            End If

            CERPAppearance.Set(Me.PanelManager, False)
            CERPAppearance.Set(Me.JanusSuperTip, False)

            If Not mOfficeAdorner Is Nothing Then
                CERPAppearance.Set(mOfficeAdorner, False)
            End If

            ' The gradient start is the background colour passed through ModifyBrightness with
            ' factor 1.06. The gradient end comes from CERPAppearance when the content panel's Id
            ' is registered in ModifiedContainerPanels, and otherwise from the same colour with
            ' factor 1.
            Dim col As Color = Me.PanelManager.GetDefaultColor(PanelColors.Background)
            Me.PanelTitle.InnerContainerFormatStyle.BackColor = RGBHSL.ModifyBrightness(col, 1.06)
            If CERPAppearance.ModifiedContainerPanels.Contains(Me.PanelContent.Id) Then
                Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = CERPAppearance.GetModifiedOffice2010PanelContainerBackcolor(Me.PanelManager)
            Else
                Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = RGBHSL.ModifyBrightness(col, 1)

            End If


            Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal

        End If

    End Sub
    Public Overridable Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub
    ''' <summary>
    ''' Sends a nonzero wParam (-1) to re-enable redrawing. Windows does not repaint the window by
    ''' itself at that point, so pass forcerefresh to make pending changes visible. Call this after
    ''' SuspendDrawing, because a window left suspended stays visually frozen.
    ''' </summary>
    Public Overloads Sub ResumeDrawing(Optional ByVal forcerefresh As Boolean = False)
        CERPDialog.SendMessage(Me.Handle, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            Me.Refresh()
        End If
    End Sub

    Public Overloads Sub ResumeDrawing(ByVal ctl As Control, Optional ByVal forcerefresh As Boolean = False)
        CERPDialog.SendMessage(ctl.Handle, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            ctl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Any exception from reading the handle or sending the message is swallowed, so a failed
    ''' suspend leaves drawing enabled. ResumeDrawing has no such guard.
    ''' </summary>
    Public Overloads Sub SuspendDrawing()
        Try
            CERPDialog.SendMessage(Me.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    Public Overloads Sub SuspendDrawing(ByVal ctl As Control)
        Try
            CERPDialog.SendMessage(ctl.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Binds a Janus combo box in two parts: its item list comes from displaysource, and its chosen
    ''' property is bound to bindingtable.bindingmember in bindingsource. If the target table or
    ''' column is missing, an error is shown and the control is left untouched. An empty valuemember
    ''' falls back to displaymember. Existing bindings are cleared first, and OnPropertyChanged
    ''' makes every change update the data source at once.
    ''' </summary>
    Protected Sub AddComboBinding(ByVal ctl As Janus.Windows.EditControls.UIComboBox, ByVal propertyname As String, _
              ByVal bindingsource As DataSet, ByVal bindingtable As String, ByVal bindingmember As String, _
              ByVal displaysource As DataSet, ByVal displaytable As String, ByVal displaymember As String, ByVal valuemember As String)
        If bindingsource.Tables.Contains(bindingtable) AndAlso _
            bindingsource.Tables(bindingtable).Columns.Contains(bindingmember) Then
            If valuemember = "" Then valuemember = displaymember
            ctl.DataBindings.Clear()
            ctl.DataSource = displaysource
            ctl.DataMember = displaytable
            ctl.DisplayMember = displaymember
            ctl.ValueMember = valuemember
            ctl.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
            ctl.DataBindings.Add(propertyname, bindingsource, bindingtable & "." & bindingmember)
        Else
            CERPException.ShowException(New CERPException(0, "Die Spalte '" & bindingmember & "' konnte in der Tabelle '" & bindingtable & "' nicht gefunden werden. Die Datenbindung an diese Spalte wird nicht durchgeführt.", Nothing, False), False, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Loads the current value of column colkey from m_row into the control, stores colkey in the
    ''' control's Tag, and attaches the type's change handler, which writes edits back to
    ''' m_row(colkey). For example, an EditBox with colkey "Name" shows the row's Name and writes
    ''' each keystroke back into it. The type checks are independent, so a control matching several
    ''' types is set up once for each match. A control matching none of them throws.
    ''' </summary>
    Protected Sub AddFormField(ByVal ctl As System.Windows.Forms.Control, ByVal colkey As String, Optional ByVal comboboxIndex As Boolean = False)
        If m_row Is Nothing Then
            Throw New InvalidOperationException("Keine DataRow für AddFormField vorhanden")
        End If

        Dim found As Boolean = False

        If TypeOf ctl Is EditBox Then
            ctl.Text = Conv.ToString(m_row(colkey), "")
            ctl.Tag = colkey
            AddHandler ctl.TextChanged, AddressOf TextBoxChanged
            found = True
        End If

        If TypeOf ctl Is NumericEditBox Then
            CType(ctl, NumericEditBox).Value = Conv.ToString(m_row(colkey), "")
            ctl.Tag = colkey
            AddHandler ctl.TextChanged, AddressOf NumericEditBoxChanged
            found = True
        End If

        If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
            ctl.Tag = colkey
            ' With comboboxIndex the column holds the item position (DBNull reads as index 0) and
            ' changes store SelectedIndex. Without it, the column is matched against
            ' SelectedValue.
            If comboboxIndex Then
                CType(ctl, Janus.Windows.EditControls.UIComboBox).SelectedIndex = Conv.ToInteger(m_row(colkey), 0)
                AddHandler CType(ctl, Janus.Windows.EditControls.UIComboBox).SelectedIndexChanged, AddressOf UIComboBoxChangedIndex
            Else
                CType(ctl, Janus.Windows.EditControls.UIComboBox).SelectedValue = (Conv.ToString(m_row(colkey), ""))
                AddHandler CType(ctl, Janus.Windows.EditControls.UIComboBox).SelectedValueChanged, AddressOf UIComboBoxChangedValue
            End If
            found = True
        End If

        ' Only the write-back handler is attached here; the track bar's current value is not
        ' loaded from the row.
        If TypeOf ctl Is Janus.Windows.EditControls.UITrackBar Then
            ctl.Tag = colkey
            AddHandler CType(ctl, Janus.Windows.EditControls.UITrackBar).ValueChanged, AddressOf UITrackBarChangedValue
            found = True
        End If

        If TypeOf ctl Is Janus.Windows.CalendarCombo.CalendarCombo Then
            CType(ctl, Janus.Windows.CalendarCombo.CalendarCombo).BindableValue = m_row(colkey)
            ctl.Tag = colkey
            AddHandler CType(ctl, Janus.Windows.CalendarCombo.CalendarCombo).ValueChanged, AddressOf CalendarComboChanged
            found = True
        End If

        If TypeOf ctl Is Janus.Windows.EditControls.UICheckBox Then
            CType(ctl, Janus.Windows.EditControls.UICheckBox).Checked = Conv.ToBool(m_row(colkey), False)
            ctl.Tag = colkey
            AddHandler CType(ctl, Janus.Windows.EditControls.UICheckBox).CheckedChanged, AddressOf CheckboxChanged
            found = True
        End If

        If Not found Then
            Throw New InvalidOperationException("Es ist ein Anwendundgsfehler aufgetreten")
        End If

    End Sub

    ''' <summary>
    ''' Walks every nested control and detaches each handler that AddFormField may have attached.
    ''' Both combo handlers are removed because either one could have been used. After this, further
    ''' control changes no longer reach m_row.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        MyBase.OnClosing(e)
        For Each ctl As Control In Util.GetAllControls(Me)
            If TypeOf ctl Is EditBox Then
                RemoveHandler ctl.TextChanged, AddressOf TextBoxChanged
            End If
            If TypeOf ctl Is NumericEditBox Then
                RemoveHandler ctl.TextChanged, AddressOf NumericEditBoxChanged
            End If
            If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                RemoveHandler CType(ctl, Janus.Windows.EditControls.UIComboBox).SelectedIndexChanged, AddressOf UIComboBoxChangedIndex
                RemoveHandler CType(ctl, Janus.Windows.EditControls.UIComboBox).SelectedValueChanged, AddressOf UIComboBoxChangedValue
            End If
            If TypeOf ctl Is Janus.Windows.EditControls.UITrackBar Then
                RemoveHandler CType(ctl, Janus.Windows.EditControls.UITrackBar).ValueChanged, AddressOf UITrackBarChangedValue
            End If
            If TypeOf ctl Is Janus.Windows.CalendarCombo.CalendarCombo Then
                RemoveHandler CType(ctl, Janus.Windows.CalendarCombo.CalendarCombo).ValueChanged, AddressOf CalendarComboChanged
            End If
            If TypeOf ctl Is Janus.Windows.EditControls.UICheckBox Then
                RemoveHandler CType(ctl, Janus.Windows.EditControls.UICheckBox).CheckedChanged, AddressOf CheckboxChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds one compound filter from every filter-row cell whose value is not Nothing. The first
    ''' such cell becomes the root condition and each later one is added to it as a sub-condition.
    ''' Int32 and DateTime values use Equal; every other type, including other numeric types, uses
    ''' BeginsWith. For example, Name = "Mü" followed by Id = 5 gives a root Name BeginsWith "Mü"
    ''' with a sub-condition Id Equal 5. With no values at all, the filter is removed.
    ''' </summary>
    Protected Sub ApplyFilterBase(ByVal grid As Janus.Windows.GridEX.GridEX)
        Dim gxFilterCond As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim gxFilterCondSub As Janus.Windows.GridEX.GridEXFilterCondition
        Dim gxC As Janus.Windows.GridEX.GridEXCell
        Dim isfirstelement As Boolean = True
        Dim value As Object
        Dim condition_set As Boolean = False


        ' Without a filter row the method returns early and leaves any existing filter in place.
        If grid.FilterRow Is Nothing Then Exit Sub

        For Each gxC In grid.FilterRow.Cells
            value = gxC.Value
            If Not value Is Nothing Then
                condition_set = True
                If isfirstelement Then
                    isfirstelement = False

                    gxFilterCond.Column = gxC.Column
                    gxFilterCond.Value1 = value

                    Select Case value.GetType.ToString.ToLower
                        Case "system.int32"
                            gxFilterCond.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            gxFilterCond.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            gxFilterCond.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    End Select

                Else

                    gxFilterCondSub = New Janus.Windows.GridEX.GridEXFilterCondition
                    gxFilterCondSub.Column = gxC.Column
                    gxFilterCondSub.Value1 = value

                    Select Case value.GetType.ToString.ToLower
                        Case "system.int32"
                            gxFilterCondSub.ConditionOperator = (Janus.Windows.GridEX.ConditionOperator.Equal)
                        Case "system.datetime"
                            gxFilterCondSub.ConditionOperator = (Janus.Windows.GridEX.ConditionOperator.Equal)
                        Case Else
                            gxFilterCondSub.ConditionOperator = (Janus.Windows.GridEX.ConditionOperator.BeginsWith)
                    End Select
                    gxFilterCond.AddCondition(gxFilterCondSub)
                End If
            End If
        Next

        If condition_set Then
            grid.RootTable.FilterCondition = gxFilterCond
        Else
            grid.RootTable.FilterCondition = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Recursive helper for GetAllControls; it accepts any IList so that a ControlCollection can be
    ''' passed directly.
    ''' </summary>
    Protected Function GetAllControlsRec(ByVal ctls As System.Collections.IList) As List(Of Control)

        Dim result As New List(Of Control)

        For Each ctl As Control In ctls
            result.Add(ctl)
            result.AddRange(GetAllControlsRec(ctl.Controls))
        Next

        Return result

    End Function
    ''' <summary>
    ''' Returns DBNull as nullvalue, and otherwise formats the date with a two-digit day, month and
    ''' year separated by dots. A value that is not a date throws in CDate.
    ''' </summary>
    Protected Function GetColDateStr(ByVal row As DataRow, ByVal col As String, Optional ByVal nullvalue As String = "") As String
        If IsDBNull(row(col)) Then
            Return nullvalue
        Else
            Return Format(CDate(row(col)), "dd.MM.yy")
        End If
    End Function

    ''' <summary>
    ''' Values that cannot be converted to Integer throw in CType instead of returning nullvalue.
    ''' </summary>
    Protected Function GetColInt(ByVal row As DataRow, ByVal col As String, Optional ByVal nullvalue As Integer = 0) As Integer
        If IsDBNull(row(col)) Then
            Return nullvalue
        Else
            Return CType(row(col), Integer)
        End If
    End Function

    ''' <summary>
    ''' With isEmptyAsNull, a value that is empty or whitespace only is treated like DBNull.
    ''' Otherwise the value is returned untrimmed, so "  " stays "  ".
    ''' </summary>
    Protected Function GetColStr(ByVal row As DataRow, ByVal col As String, Optional ByVal nullvalue As String = "", Optional ByVal isEmptyAsNull As Boolean = False) As String
        If IsDBNull(row(col)) Then
            Return nullvalue
        Else
            If (row(col).ToString.Trim = "") And isEmptyAsNull Then
                Return nullvalue
            Else
                Return row(col).ToString
            End If
        End If
    End Function

    ''' <summary>
    ''' Recomputes the caption area entirely from the stored flags. The order matters: the
    ''' description branch runs after the small-text branch and overrides its font, so small text
    ''' plus a description gives an 11-point bold, top-left caption. Each new Font keeps only the
    ''' font name, so other designer font settings are replaced.
    ''' </summary>
    Protected Sub InitializeDialogAppearance()

        If mIsCaptionOldStyle Then
            PanelManager.Panels(1).CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Else
            PanelManager.Panels(1).CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        End If


        If mIsCaptionAreaTextSmall Then
            lblDialogCaption.Font = New Font(lblDialogCaption.Font.Name, 9)
            lblDialogCaption.TextAlign = ContentAlignment.TopLeft
        Else
            lblDialogCaption.Font = New Font(lblDialogCaption.Font.Name, 14)
            lblDialogCaption.TextAlign = ContentAlignment.MiddleLeft
        End If

        If mIsCaptionDescription Then
            lblDialogCaptionDescription.Show()
            lblDialogCaption.Font = New Font(lblDialogCaption.Font.Name, 11, FontStyle.Bold)
            lblDialogCaption.TextAlign = ContentAlignment.TopLeft
        Else
            lblDialogCaptionDescription.Hide()
        End If


        If mIsCaptionAreaIcon Then
            picDialogIcon.Show()
            ' The caption starts 10 pixels to the right of the icon and stretches to 10 pixels
            ' short of the client edge. For an icon at Left 10, Width 48 and a 500-pixel client
            ' width, this gives Left 68 and Width 422. OnLoad and OnResize later narrow the width
            ' further to make room for the logo.
            lblDialogCaption.Left = picDialogIcon.Left + picDialogIcon.Width + 10
            lblDialogCaption.Width = Me.ClientSize.Width - 10 - lblDialogCaption.Left
        Else
            picDialogIcon.Hide()
            lblDialogCaption.Left = 10
            lblDialogCaption.Width = Me.ClientSize.Width - 10 - lblDialogCaption.Left
        End If

        ' The description is offset by one pixel so that it lines up under the caption text.
        lblDialogCaptionDescription.Left = lblDialogCaption.Left + 1
        ' Panels(0) holds the caption area, and Panels(1) shows the old-style panel caption only
        ' when IsCaptionOldStyle is set.
        PanelManager.Panels(0).Closed = Not mIsCaptionArea
        PanelContent.Image = mCaptionImage
        picDialogIcon.Image = mCaptionImage
        PanelContent.Text = lblDialogCaption.Text
    End Sub

    ''' <summary>
    ''' Only DBNull is replaced; Nothing is returned unchanged.
    ''' </summary>
    Protected Function IsNull(ByVal obj As Object, ByVal defaultvalue As Object) As Object
        If IsDBNull(obj) Then
            Return defaultvalue
        Else
            Return obj
        End If
    End Function
    ''' <summary>
    ''' Stopping the timer here keeps OnFormUpdate from running after the form has closed.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        m_updatetimer.Stop()
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Once OnLoad starts this timer, it calls OnFormUpdate every 100 ms until the form closes.
    ''' </summary>
    Protected WithEvents m_updatetimer As New System.Windows.Forms.Timer

#Region "Form Update"
    Private Sub m_updatetimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        OnFormUpdate()
    End Sub
    Protected Overridable Sub OnFormUpdate()
    End Sub
#End Region

    ''' <summary>
    ''' Called when Enter is pressed anywhere in the form, because KeyPreview routes child key
    ''' presses to the form.
    ''' </summary>
    Protected Overridable Sub OnDialogAccepted()
    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises Load, so CERPDialog_Load styles the form and lays out the caption
    ''' before the steps below run. Read-only is applied again so that a value set before load takes
    ''' effect on the controls. The help button appears only in Enabled mode with a non-blank
    ''' HelpContext.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If m_isReadonly Then
            UIReadOnly()
        End If

        If m_helpbuttonmode = HelpButtonModes.Inherited Then
            If FrameWork.Options_Dialog.IsHelpButton Then
                m_helpbuttonmode = HelpButtonModes.Enabled
            Else
                m_helpbuttonmode = HelpButtonModes.Disabled
            End If
        End If

        If Me.HelpContext.Trim.Length > 0 Then
            Me.HelpButton = (m_helpbuttonmode = HelpButtonModes.Enabled)
        Else
            Me.HelpButton = False
        End If

        ' The logo is pinned to the right edge, and the caption is narrowed so that it ends 5
        ' pixels before the logo.
        PictureLogo.Left = Me.ClientSize.Width - PictureLogo.Width
        lblDialogCaption.Width = Me.ClientSize.Width - lblDialogCaption.Left - PictureLogo.Width - 5

        If Not FrameWork.Options_Dialog.HeaderLogo Is Nothing Then
            PictureLogo.BackgroundImage = FrameWork.Options_Dialog.HeaderLogo
        End If
        If FrameWork.Options_Dialog.SuppressCaptionAreaIcon Then
            Me.IsCaptionAreaIcon = False
            ' Setting IsCaptionAreaIcon re-runs the layout, which sizes the caption without the
            ' logo, so the logo-aware width has to be applied again here.
            lblDialogCaption.Width = Me.ClientSize.Width - lblDialogCaption.Left - PictureLogo.Width - 5
        End If
        m_updatetimer.Interval = 100
        m_updatetimer.Start()
    End Sub
    ''' <summary>
    ''' Keeps the caption ending 5 pixels before the logo. With a 600-pixel client width, a caption
    ''' Left of 10 and a 100-pixel logo, the width becomes 485.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        lblDialogCaption.Width = Me.ClientSize.Width - lblDialogCaption.Left - PictureLogo.Width - 5
    End Sub

    ''' <summary>
    ''' Marks every control read-only and turns on the caption description, which then holds the
    ''' read-only reason. The read-only suffix is removed before being appended again, so repeated
    ''' calls (from the setter and from OnLoad) leave exactly one suffix.
    ''' </summary>
    Private Sub UIReadOnly()
        Util.SetControlsReadOnly(Me)
        Me.IsCaptionDescription = True
        If mCaptionText.Contains(" " & My.Resources.GlobalStrings.caption_readonly_text) Then
            mCaptionText = mCaptionText.Replace(" " & My.Resources.GlobalStrings.caption_readonly_text, "")
        End If
        mCaptionText = mCaptionText & " " & My.Resources.GlobalStrings.caption_readonly_text
        mCaptionDescription = m_isReadOnlyReason

    End Sub
    ''' <summary>
    ''' Every change handler follows the same pattern: the Tag set by AddFormField is the column
    ''' key, and controls without a Tag are ignored.
    ''' </summary>
    Private Sub CalendarComboChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            m_row(key) = CType(sender, Janus.Windows.CalendarCombo.CalendarCombo).BindableValue
        End If
    End Sub

    ''' <summary>
    ''' Registration follows the handle's lifetime, paired with HandleDestroyed, so a re-created
    ''' handle is registered again.
    ''' </summary>
    Private Sub CERPDialog_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        CERPAppearance.RegisterForm(Me)
    End Sub

    Private Sub CERPDialog_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        CERPAppearance.UnregisterForm(Me)
    End Sub

    ''' <summary>
    ''' Cancelling stops the default help-cursor mode. TopMost is cleared so that the help window
    ''' can appear in front of the dialog.
    ''' </summary>
    Private Sub CERPDialog_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        If Me.HelpContext.Trim.Length > 0 Then
            Me.TopMost = False
            HelpSystem.ShowContextHelp(Me.HelpContext)
        End If
    End Sub

    ''' <summary>
    ''' Works for keys pressed in child controls only because CERPDialog_Load sets KeyPreview. F1
    ''' opens help only when the resolved mode is Enabled and a HelpContext is set. Alt+F2 shows the
    ''' form's Name.
    ''' </summary>
    Private Sub CERPDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            OnDialogAccepted()
        ElseIf e.KeyCode = Keys.F1 And Me.HelpButtonMode = HelpButtonModes.Enabled Then
            If Me.HelpContext.Trim.Length > 0 Then
                Me.TopMost = False
                HelpSystem.ShowContextHelp(Me.HelpContext)
            End If
        ElseIf e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.Alt Then
            MessageBox.Show("Name:" & Me.Name, MsgBoxStyle.Information, "", Nothing)
        End If
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' Runs after OnLoad, so m_helpbuttonmode is already Enabled or Disabled here. HelpButton
        ' is set from the mode and, as in OnLoad, needs a help context.
        Me.HelpButton = CBool(m_helpbuttonmode) AndAlso Me.HelpContext.Trim.Length > 0
    End Sub
    ''' <summary>
    ''' Styling and caption layout are skipped in the designer, but control texts are always loaded
    ''' from resources.
    ''' </summary>
    Private Sub CERPDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            CERPAppearance.Set(Me, False)
            InitializeDialogAppearance()
        End If

        CERPResourceManager.SetTextForAllControls(Me)
        Me.KeyPreview = True
    End Sub

    Private Sub CheckboxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            m_row(key) = CType(sender, Janus.Windows.EditControls.UICheckBox).Checked
        End If
    End Sub
    Private Sub NumericEditBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            If CType(sender, NumericEditBox).FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Percent Then
                ' Percent values are scaled by 100 before storing, e.g. 0.155 becomes 15.5. The
                ' product is converted directly, so the result does not depend on the culture's
                ' decimal separator.
                m_row(key) = Convert.ToDecimal(CType(sender, NumericEditBox).Value * 100)
            Else
                ' Non-percent masks store the editor's Value unchanged.
                m_row(key) = CType(sender, NumericEditBox).Value
            End If
        End If
    End Sub

    Private Sub TextBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            m_row(key) = CType(sender, System.Windows.Forms.Control).Text
        End If
    End Sub
    Private Sub UIComboBoxChangedIndex(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            m_row(key) = CType(sender, Janus.Windows.EditControls.UIComboBox).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' An empty selection is stored as DBNull.Value, so the column reads as null instead of holding
    ''' Nothing.
    ''' </summary>
    Private Sub UIComboBoxChangedValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            Dim val As Object = CType(sender, Janus.Windows.EditControls.UIComboBox).SelectedValue
            If val Is Nothing Then
                m_row(key) = DBNull.Value
            Else
                m_row(key) = val
            End If
        End If
    End Sub

    Private Sub UITrackBarChangedValue(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Object = CType(sender, System.Windows.Forms.Control).Tag
        If Not key Is Nothing Then
            m_row(key) = CType(sender, Janus.Windows.EditControls.UITrackBar).Value
        End If
    End Sub

#Region "IContentUpdatable"
    ''' <summary>
    ''' Empty hook, paired with ContentUpdate, for derived dialogs to override.
    ''' </summary>
    Public Overridable Sub ContentUpdateFinished() Implements IContentUpdatable.ContentUpdateFinished
    End Sub
#End Region

    ''' <summary>
    ''' Reports the form's Created state, which is True once the window handle exists and the form
    ''' has not been disposed.
    ''' </summary>
    Public Function IsCreated() As Boolean Implements IContentUpdatable.IsCreated
        Return Me.Created
    End Function

End Class

' Stand-in for the Janus WinForms controls: Janus.Windows.EditControls (buttons, check boxes, combo boxes ...).
Imports System.ComponentModel

Namespace Janus.Windows.EditControls

    Public Class UIButton
        Inherits Button
        ''' <summary>
        ''' These styling properties are only stored and nothing reads them, so the button keeps the
        ''' plain WinForms look instead of the Janus visual styles.
        ''' </summary>
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property Office2007CustomColor As Color
        Public Property ButtonStyle As ButtonStyle
        Public Property ShowFocusRectangle As Boolean
        Public Property UseThemes As Boolean
        Public Property ImageSize As Size
        Public Property ImageHorizontalAlignment As ImageHorizontalAlignment
        Public Property ImageVerticalAlignment As ImageVerticalAlignment
        Public Property TextHorizontalAlignment As TextAlignment
        Public Property TextVerticalAlignment As TextAlignment
        Public Property WordWrap As Boolean
        Public Property StateStyles As New UIStateStyles
        Public Property DropDownContextMenu As Janus.Windows.UI.CommandBars.UIContextMenu
        Private m_onArrow As Boolean
        ''' <summary>A button with a drop-down menu shows it below itself when clicked; in the DropDown style only its arrow
        ''' part at the right does, and the rest raises Click alone.</summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            If Not m_onArrow Then MyBase.OnClick(e)
            If DropDownContextMenu IsNot Nothing AndAlso (m_onArrow OrElse ButtonStyle <> ButtonStyle.DropDown) Then DropDownContextMenu.Show(Me, New Point(0, Height))
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            m_onArrow = ButtonStyle = ButtonStyle.DropDown AndAlso DropDownContextMenu IsNot Nothing AndAlso e.X >= Width - 16
            MyBase.OnMouseUp(e)
            m_onArrow = False
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ButtonStyle <> ButtonStyle.DropDown OrElse DropDownContextMenu Is Nothing Then Return
            e.Graphics.DrawLine(SystemPens.ControlDark, Width - 16, 4, Width - 16, Height - 5)
            e.Graphics.FillPolygon(SystemBrushes.ControlText, {New Point(Width - 12, Height \ 2 - 1), New Point(Width - 5, Height \ 2 - 1), New Point(Width - 9, Height \ 2 + 3)})
        End Sub
    End Class

    Public Class UIStateStyles
        Public Property FormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property HotFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property PressedFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property DisabledFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property SelectedFormatStyle As New Janus.Windows.UI.FormatStyle
    End Class

    Public Class UICheckBox
        Inherits CheckBox
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property ShowFocusRectangle As Boolean
        Public Property StateStyles As New UIStateStyles
    End Class

    Public Class UIRadioButton
        Inherits RadioButton
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property ShowFocusRectangle As Boolean
    End Class

    Public Class UIGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property FrameStyle As FrameStyle
        Public Property BackgroundStyle As Object
        Public Property Image As Image
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UIProgressBar
        Inherits ProgressBar
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property ShowPercentage As Boolean
    End Class

    Public Class UITrackBar
        Inherits TrackBar
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class

    ''' <summary>Stand-in: an entry of a UIComboBox (text, value, image).</summary>
    Public Class UIComboBoxItem
        Inherits Component
        Public Property Text As String = ""
        Public Property Value As Object
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        ''' <summary>
        ''' IsSeparator, Image and ImageIndex are only stored: the plain ComboBox draws each item as
        ''' its ToString text, so no separator line or image appears as in the Janus combo.
        ''' </summary>
        Public Property IsSeparator As Boolean
        Public Property Tag As Object
        Public Property FormatStyle As New Janus.Windows.UI.FormatStyle
        Public Sub New()
        End Sub
        Public Sub New(text As String, value As Object)
            Me.Text = text : Me.Value = value
        End Sub
        Public Sub New(text As String)
            Me.Text = text : Me.Value = text
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Stand-in: the edit part of a UIComboBox (clipboard commands on its text).</summary>
    Public Class UIComboBoxTextBox
        Private m_combo As ComboBox
        Friend Sub New(combo As ComboBox)
            m_combo = combo
        End Sub
        Public ReadOnly Property SelectionLength As Integer
            Get
                Return m_combo.SelectionLength
            End Get
        End Property
        Public Property MaxLength As Integer
            Get
                Return m_combo.MaxLength
            End Get
            Set(value As Integer)
                m_combo.MaxLength = value
            End Set
        End Property
        Public ReadOnly Property SelectedText As String
            Get
                Return m_combo.SelectedText
            End Get
        End Property
        Public Property Text As String
            Get
                Return m_combo.Text
            End Get
            Set(value As String)
                m_combo.Text = value
            End Set
        End Property
        Public Property ContextMenu As ContextMenu
            Get
                Return m_combo.ContextMenu
            End Get
            Set(value As ContextMenu)
                m_combo.ContextMenu = value
            End Set
        End Property
        ''' <summary>
        ''' CanUndo always answers False and Undo does nothing, so an undo command on the edit part
        ''' has no effect, whereas a text box edit part can undo typing.
        ''' </summary>
        Public Function CanUndo() As Boolean
            Return False
        End Function
        Public Sub Undo()
        End Sub
        Public Sub SelectAll()
            m_combo.SelectAll()
        End Sub
        Public Sub Copy()
            If m_combo.SelectedText <> "" Then Clipboard.SetText(m_combo.SelectedText)
        End Sub
        Public Sub Cut()
            Copy()
            m_combo.SelectedText = ""
        End Sub
        Public Sub Paste()
            If Clipboard.ContainsText Then m_combo.SelectedText = Clipboard.GetText
        End Sub
    End Class

    Public Class UIComboBoxItemCollection
        Implements IEnumerable
        Private m_combo As UIComboBox
        Friend Sub New(combo As UIComboBox)
            m_combo = combo
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As UIComboBoxItem
            Get
                Return TryCast(m_combo.BaseItems(index), UIComboBoxItem)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return m_combo.BaseItems.Count
            End Get
        End Property
        Public Function Add(item As Object) As Integer
            Return m_combo.BaseItems.Add(item)
        End Function
        Public Function Add(text As String, value As Object) As UIComboBoxItem
            Dim it As New UIComboBoxItem(text, value)
            m_combo.BaseItems.Add(it)
            Return it
        End Function
        Public Function Add(value As Object, text As String, image As Image) As UIComboBoxItem
            Dim it As New UIComboBoxItem(text, value) With {.Image = image}
            m_combo.BaseItems.Add(it)
            Return it
        End Function
        Public Sub AddRange(items As UIComboBoxItem())
            m_combo.BaseItems.AddRange(items)
        End Sub
        Public Sub Insert(index As Integer, item As UIComboBoxItem)
            m_combo.BaseItems.Insert(index, item)
        End Sub
        Public Sub Remove(item As UIComboBoxItem)
            m_combo.BaseItems.Remove(item)
        End Sub
        Public Sub RemoveAt(index As Integer)
            m_combo.BaseItems.RemoveAt(index)
        End Sub
        Public Sub Clear()
            m_combo.BaseItems.Clear()
        End Sub
        ''' <summary>Orders the items by their text.</summary>
        Public Sub Sort()
            Dim l = m_combo.BaseItems.Cast(Of Object).OrderBy(Function(o) o.ToString, StringComparer.CurrentCultureIgnoreCase).ToArray
            m_combo.BaseItems.Clear()
            m_combo.BaseItems.AddRange(l)
        End Sub
        ''' <summary>Whether an item has this value (or is this item).</summary>
        Public Function Contains(value As Object) As Boolean
            Return m_combo.BaseItems.Cast(Of Object).Any(Function(o) o Is value OrElse (TypeOf o Is UIComboBoxItem AndAlso Object.Equals(CType(o, UIComboBoxItem).Value, value)))
        End Function
        Public Function IndexOf(item As UIComboBoxItem) As Integer
            Return m_combo.BaseItems.IndexOf(item)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_combo.BaseItems.GetEnumerator
        End Function
    End Class

    ''' <summary>Stand-in: a combo box whose items are UIComboBoxItems; SelectedValue is the Value of the chosen item
    ''' (or the ValueMember of the bound row).</summary>
    ''' <summary>Stand-in: the base of the Janus combo boxes, a ComboBox with its edit part as TextBox.</summary>
    Public Class UIComboBase
        Inherits ComboBox
        ''' <summary>
        ''' ReadOnly is mapped onto Enabled, so a read-only combo here is also greyed out and cannot
        ''' take focus, whereas a read-only Janus combo stays enabled and only refuses edits.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return Not Enabled
            End Get
            Set(value As Boolean)
                Enabled = Not value
            End Set
        End Property
        Public ReadOnly Property TextBox As UIComboBoxTextBox
            Get
                Return New UIComboBoxTextBox(Me)
            End Get
        End Property
    End Class

    Public Class UIComboBox
        Inherits UIComboBase
        Public Sub New()
            MyBase.DropDownStyle = ComboBoxStyle.DropDown
        End Sub
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property ControlStyle As New UIStateStyles
        Public Property ImageList As ImageList
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle
        Public Event SelectedItemChanged As EventHandler
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedItemChanged(Me, e)
        End Sub
        ''' <summary>Mono's ComboBox loses the selection on Return while its text still names the item: it is taken back.</summary>
        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            If e.KeyCode = Keys.Return AndAlso SelectedIndex < 0 AndAlso Text <> "" Then SelectedIndex = FindStringExact(Text)
            MyBase.OnKeyUp(e)
        End Sub
        Public Property ComboStyle As ComboStyle
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
            End Get
            Set(value As ComboStyle)
                DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property
        Public Shadows Property SelectedValue As Object
            Get
                If DataSource IsNot Nothing Then Return MyBase.SelectedValue
                Dim it = TryCast(SelectedItem, UIComboBoxItem)
                Return If(it Is Nothing, SelectedItem, it.Value)
            End Get
            Set(value As Object)
                If DataSource IsNot Nothing Then MyBase.SelectedValue = value : Return
                For i = 0 To BaseItems.Count - 1
                    Dim it = TryCast(BaseItems(i), UIComboBoxItem)
                    If Object.Equals(If(it Is Nothing, BaseItems(i), it.Value), value) OrElse (it IsNot Nothing AndAlso value IsNot Nothing AndAlso it.Value IsNot Nothing AndAlso it.Value.ToString = value.ToString) Then SelectedIndex = i : Return
                Next
                SelectedIndex = -1
            End Set
        End Property
        Public Property Value As Object
            Get
                Return SelectedValue
            End Get
            Set(v As Object)
                SelectedValue = v
            End Set
        End Property
        Private m_dataMember As String
        ''' <summary>The table of a DataSet DataSource whose rows are listed.</summary>
        Public Property DataMember As String
            Get
                Return m_dataMember
            End Get
            Set(value As String)
                m_dataMember = value
                If TypeOf DataSource Is DataSet AndAlso CType(DataSource, DataSet).Tables.Contains(value) Then DataSource = CType(DataSource, DataSet).Tables(value)
            End Set
        End Property
        Public Shadows ReadOnly Property Items As New UIComboBoxItemCollection(Me)
        ''' <summary>True when the typed text is not the text of an item.</summary>
        Public ReadOnly Property NotInList As Boolean
            Get
                Return Text <> "" AndAlso FindStringExact(Text) < 0
            End Get
        End Property
        Friend ReadOnly Property BaseItems As ComboBox.ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property
    End Class

    Public Class UIColorPicker
        Inherits Button
        Public Event SelectedColorChanged As EventHandler
        Private m_color As Color
        Public Property SelectedColor As Color
            Get
                Return m_color
            End Get
            Set(value As Color)
                m_color = value : BackColor = value
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using d As New ColorDialog With {.Color = m_color}
                If d.ShowDialog(Me) = DialogResult.OK Then SelectedColor = d.Color
            End Using
        End Sub
    End Class

    Public Class ColorPickerSettings
        Public Property AutomaticButtonText As String
        Public Property AutomaticColor As Color
        Public Property MoreColorsButtonText As String
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property Location As Point
        Public Property Name As String
        Public Property Size As Size
        Public Property TabIndex As Integer
    End Class

    Public Class UIColorButton
        Inherits UIColorPicker
        ''' <summary>
        ''' MoreColorsButtonClick is declared but never raised, and the ColorPicker settings such as
        ''' AutomaticColor and the button texts are only stored, since a click here opens the
        ''' standard ColorDialog instead.
        ''' </summary>
        Public Event MoreColorsButtonClick As EventHandler
        Public ReadOnly Property ColorPicker As New ColorPickerSettings
    End Class

    Public Class UIFontPicker
        Inherits ComboBox
        Public Sub New()
            For Each f In FontFamily.Families
                Items.Add(f.Name)
            Next
        End Sub
        Public Property SelectedFontFamily As FontFamily
            Get
                Return If(SelectedItem Is Nothing, Nothing, New FontFamily(CStr(SelectedItem)))
            End Get
            Set(value As FontFamily)
                SelectedItem = If(value Is Nothing, Nothing, value.Name)
            End Set
        End Property
    End Class

End Namespace

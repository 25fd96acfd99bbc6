' Stand-in for the Janus WinForms controls: Janus.Windows.GridEX.EditControls (edit boxes, numeric boxes, combos).
Imports System.ComponentModel

Namespace Janus.Windows.GridEX.EditControls

    ''' <summary>Stand-in: the base of the Janus edit boxes, a plain TextBox.</summary>
    Public Class EditBase
        Inherits TextBox
        Public Property VisualStyle As Janus.Windows.GridEX.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property ControlThemedAreas As Object
        Public Property ButtonStyle As EditButtonStyle
        Public Property ButtonImage As Image
        Public Property ButtonText As String
        Public Property FormatStyle As New Janus.Windows.GridEX.GridEXFormatStyle
        Public Property TextAlignment As Janus.Windows.GridEX.TextAlignment
            Get
                Return If(TextAlign = HorizontalAlignment.Right, Janus.Windows.GridEX.TextAlignment.Far, If(TextAlign = HorizontalAlignment.Center, Janus.Windows.GridEX.TextAlignment.Center, Janus.Windows.GridEX.TextAlignment.Near))
            End Get
            Set(value As Janus.Windows.GridEX.TextAlignment)
                TextAlign = If(value = Janus.Windows.GridEX.TextAlignment.Far, HorizontalAlignment.Right, If(value = Janus.Windows.GridEX.TextAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            End Set
        End Property
        Public Event ButtonClick As EventHandler
        Public ReadOnly Property EditButton As New EditButton
        ''' <summary>The edit part: the box itself.</summary>
        Public ReadOnly Property TextBox As TextBox
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property ParentForm As Form
            Get
                Return FindForm()
            End Get
        End Property
        Protected Overridable Sub OnButtonClick(e As EventArgs)
            RaiseEvent ButtonClick(Me, e)
        End Sub
        Protected Overridable Sub OnButtonClick(editButton As EditButton)
            OnButtonClick(EventArgs.Empty)
        End Sub
        ''' <summary>Stand-in for the edit button: F4 or a double click presses it.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F4 AndAlso ButtonStyle <> EditButtonStyle.NoButton Then OnButtonClick(EditButton)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If ButtonStyle <> EditButtonStyle.NoButton Then OnButtonClick(EditButton)
        End Sub
    End Class

    Public Class EditButton
        Public Property Key As String
        Public Property Text As String
        Public Property Image As Image
        Public Property Visible As Boolean = True
    End Class

    Public Class EditBox
        Inherits EditBase
    End Class

    ''' <summary>Stand-in: a text box holding a number; Value is the parsed text.</summary>
    Public Class NumericEdit
        Inherits EditBase
        Public Event ValueChanged As EventHandler
        Private m_value As Object = 0D
        Private m_setting As Boolean
        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            Text = FormatValue(m_value)
        End Sub
        Public Property FormatMask As Janus.Windows.GridEX.NumericEditFormatMask
        Public Property DecimalDigits As Integer = 2
        Public Property NullBehavior As Object
        Public Property ValueType As Object
        Public Property FormatString As String
        Public Property Value As Object
            Get
                Return m_value
            End Get
            Set(v As Object)
                If Object.Equals(v, m_value) Then Return
                m_value = v
                m_setting = True
                Text = FormatValue(v)
                m_setting = False
                OnValueChanged(EventArgs.Empty)
            End Set
        End Property
        Private Function FormatValue(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If Not IsNumeric(v) Then Return v.ToString
            Dim d = CDec(v)
            If Not String.IsNullOrEmpty(FormatString) Then Return d.ToString(FormatString)
            Select Case FormatMask
                Case Janus.Windows.GridEX.NumericEditFormatMask.Percent : Return (d * 100).ToString("N" & DecimalDigits) & " %"
                Case Janus.Windows.GridEX.NumericEditFormatMask.Currency : Return d.ToString("C" & DecimalDigits)
            End Select
            Return d.ToString("N" & Math.Max(DecimalDigits, 0))
        End Function
        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_setting Then Return
            Dim s = Text.Replace("%", "").Replace(Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol, "").Trim
            Dim d As Decimal
            If s = "" Then
                m_value = DBNull.Value : OnValueChanged(EventArgs.Empty)
            ElseIf Decimal.TryParse(s, d) Then
                If FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Percent AndAlso Text.Contains("%") Then d /= 100
                m_value = d : OnValueChanged(EventArgs.Empty)
            End If
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            m_setting = True : Text = FormatValue(m_value) : m_setting = False
        End Sub
    End Class

    Public Class NumericEditBox
        Inherits NumericEdit
    End Class

    Public Class IntegerUpDown
        Inherits NumericUpDown
        Public Property VisualStyle As Janus.Windows.GridEX.VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property UpDownStyle As Janus.Windows.GridEX.UpDownStyle
        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(v As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, v))
            End Set
        End Property
    End Class

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    ''' <summary>Stand-in: a text box with a drop-down grid; choosing a row sets Value (ValueMember) and Text (DisplayMember).</summary>
    Public Class MultiColumnCombo
        Inherits EditBase
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Event ValueChanged As EventHandler
        Private m_drop As New ToolStripDropDown With {.AutoSize = False, .Padding = Padding.Empty}
        Private m_value As Object
        Public Sub New()
            ButtonStyle = EditButtonStyle.DropDown
            DropDownList = New GridEXDropDown With {.Dock = DockStyle.Fill}
            Dim host As New ToolStripControlHost(DropDownList) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
            m_drop.Items.Add(host)
            AddHandler DropDownList.RowDoubleClick, Sub(s, e) Choose(e.Row)
            AddHandler DropDownList.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Choose(DropDownList.CurrentRow)
        End Sub
        Public ReadOnly Property DropDownList As GridEXDropDown
        Public Property DisplayMember As String
        Public Property ValueMember As String
        Public Property SelectedIndex As Integer
            Get
                Return DropDownList.Row
            End Get
            Set(value As Integer)
                If value >= 0 Then Choose(DropDownList.GetRow(value))
            End Set
        End Property
        ''' <summary>
        ''' Setting SelectedItem has no effect in this stub, whereas the library's combo selects the
        ''' matching item.
        ''' </summary>
        Public Property SelectedItem As Object
            Get
                Return DropDownList.CurrentRow?.DataRow
            End Get
            Set(value As Object)
            End Set
        End Property
        ''' <summary>
        ''' The getter always gives Nothing in this stub, even after a layout was set, whereas the
        ''' library's combo gives back its design-time layout.
        ''' </summary>
        Public Property DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
            Get
                Return Nothing
            End Get
            Set(value As Janus.Windows.GridEX.GridEXLayout)
                DropDownList.DesignTimeLayout = value
            End Set
        End Property
        ''' <summary>True when Value is not a value of the list.</summary>
        Public ReadOnly Property NotInList As Boolean
            Get
                Return m_value IsNot Nothing AndAlso Find(m_value) Is Nothing
            End Get
        End Property
        Public Property DroppedDown As Boolean
            Get
                Return m_drop.Visible
            End Get
            Set(value As Boolean)
                If value Then
                    m_drop.Size = New Size(Math.Max(Width, 300), 200)
                    m_drop.Items(0).Size = m_drop.Size
                    m_drop.Show(Me, New Point(0, Height))
                    DropDownList.Focus()
                Else
                    m_drop.Close()
                End If
            End Set
        End Property
        Public Property Value As Object
            Get
                Return m_value
            End Get
            Set(v As Object)
                m_value = v
                Dim r = Find(v)
                If r IsNot Nothing Then
                    DropDownList.Row = r.Position
                    Text = Convert.ToString(Field(r, DisplayMember))
                Else
                    Text = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
                End If
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Private Function Field(r As Janus.Windows.GridEX.GridEXRow, member As String) As Object
            Dim p = If(r.DataRow Is Nothing OrElse String.IsNullOrEmpty(member), Nothing, TypeDescriptor.GetProperties(r.DataRow).Find(member, True))
            Return If(p Is Nothing, Nothing, p.GetValue(r.DataRow))
        End Function
        Private Function Find(v As Object) As Janus.Windows.GridEX.GridEXRow
            For Each r In DropDownList.GetRows
                Dim f = Field(r, ValueMember)
                If f IsNot Nothing AndAlso Object.Equals(f, v) Then Return r
            Next
            Return Nothing
        End Function
        Private Sub Choose(r As Janus.Windows.GridEX.GridEXRow)
            If r Is Nothing Then Return
            DropDownList.Row = r.Position
            Value = Field(r, ValueMember)
            m_drop.Close()
        End Sub
        Protected Overrides Sub OnButtonClick(e As EventArgs)
            MyBase.OnButtonClick(e)
            DroppedDown = Not DroppedDown
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.GridEX

    ''' <summary>Stand-in: the grid shown under a drop-down editor.</summary>
    Public Class GridEXDropDown
        Inherits GridEX
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            Me.DataMember = ""
            Me.DataSource = dataSource
            Me.DataMember = dataMember
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    ''' <summary>Stand-in: a text box with a drop-down grid whose rows are checked; CheckedValues holds the
    ''' DropDownValueMember of the checked rows, the text lists their DropDownDisplayMember.</summary>
    Public Class CheckedComboBox
        Inherits EditBase
        Public Event CheckedValuesChanged As EventHandler
        Private m_drop As New ToolStripDropDown With {.AutoSize = False, .Padding = Padding.Empty}
        Public Sub New()
            ButtonStyle = EditButtonStyle.DropDown
            DropDownList = New GridEXDropDown With {.Dock = DockStyle.Fill}
            m_drop.Items.Add(New ToolStripControlHost(DropDownList) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty})
            AddHandler DropDownList.RowDoubleClick, Sub(s, e) e.Row.IsChecked = Not e.Row.IsChecked
            AddHandler DropDownList.RowCheckStateChanged, Sub() ShowChecked()
            AddHandler m_drop.Closed, Sub() RaiseEvent CheckedValuesChanged(Me, EventArgs.Empty)
        End Sub
        Public ReadOnly Property DropDownList As GridEXDropDown
        Public Property DropDownDisplayMember As String
        Public Property DropDownValueMember As String
        Public Property Values As New List(Of Object)
        ''' <summary>
        ''' As in MultiColumnCombo, the getter always gives Nothing here rather than the layout that
        ''' was set.
        ''' </summary>
        Public Property DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
            Get
                Return Nothing
            End Get
            Set(value As Janus.Windows.GridEX.GridEXLayout)
                DropDownList.DesignTimeLayout = value
            End Set
        End Property
        Private Function Field(r As Janus.Windows.GridEX.GridEXRow, member As String) As Object
            Dim c = If(String.IsNullOrEmpty(member), Nothing, r.Table.Columns(member))
            Return If(c Is Nothing, Nothing, r.Cells(c).Value)
        End Function
        Public Property CheckedValues As Object()
            Get
                Return DropDownList.GetCheckedRows.Select(Function(r) Field(r, DropDownValueMember)).ToArray
            End Get
            Set(value As Object())
                Dim l = If(value, New Object() {})
                For Each r In DropDownList.GetRows
                    Dim v = Field(r, DropDownValueMember)
                    Dim c = l.Any(Function(x) Object.Equals(x, v) OrElse (x IsNot Nothing AndAlso v IsNot Nothing AndAlso x.ToString = v.ToString))
                    If r.IsChecked <> c Then r.IsChecked = c
                Next
                ShowChecked()
            End Set
        End Property
        Private Sub ShowChecked()
            Text = String.Join(", ", DropDownList.GetCheckedRows.Select(Function(r) Convert.ToString(Field(r, DropDownDisplayMember))))
        End Sub
        Protected Overrides Sub OnButtonClick(e As EventArgs)
            MyBase.OnButtonClick(e)
            If Me.ReadOnly Then Return
            m_drop.Size = New Size(Math.Max(Width, 250), 200)
            m_drop.Items(0).Size = m_drop.Size
            m_drop.Show(Me, New Point(0, Height))
        End Sub
    End Class

End Namespace

Namespace CERP.LibControls
''' <summary>
''' Picks one row of a data table or none: the first radio button chooses no element, the second
''' the row selected in the list below it. The list shows DataColumnMember of the table DataMember
''' in DataSource, each row with Image (ImageDisabled while no element is chosen); id is the "id"
''' of the chosen row.
''' </summary>
Public Class CERPSelectDataList
    Inherits UserControl

    ''' <summary>
    ''' Passed on from the list whenever its current cell moves, including while RefreshData selects
    ''' the proposed row.
    ''' </summary>
    Public Event CurrentCellChanged()
    ''' <summary>
    ''' Raised by the "Alle anzeigen" button. The control does nothing more itself.
    ''' </summary>
    Public Event ShowAllRecords()
    ''' <summary>
    ''' Raised when Insert is pressed in the list.
    ''' </summary>
    Public Event AddNew()
    ''' <summary>
    ''' Raised when the choice between no element and an element changes.
    ''' </summary>
    Public Event UpdateData()

    Private WithEvents m_radionone As New RadioButton With {.Dock = DockStyle.Top, .AutoSize = True}
    Private WithEvents m_radioitem As New RadioButton With {.Dock = DockStyle.Top, .AutoSize = True}
    Private WithEvents m_list As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .RowHeadersVisible = False, .MultiSelect = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoGenerateColumns = False, .BackgroundColor = SystemColors.Window, .BorderStyle = BorderStyle.None}
    Private WithEvents m_showall As New Button With {.Dock = DockStyle.Bottom, .Text = "Alle anzeigen"}
    ''' <summary>
    ''' Unbound. UpdateImages writes every cell's image after each binding or state change.
    ''' </summary>
    Private m_imagecolumn As New DataGridViewImageColumn With {.Width = 22, .ImageLayout = DataGridViewImageCellLayout.Normal}
    ''' <summary>
    ''' Fills the width left over by the image column. DataColumnMember becomes its DataPropertyName
    ''' in RefreshData.
    ''' </summary>
    Private m_textcolumn As New DataGridViewTextBoxColumn With {.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill}
    Private m_datasource As DataSet
    Private m_datamember As String
    Private m_datacolumnmember As String
    Private m_image As Bitmap
    Private m_imagedisabled As Bitmap

    Public Sub New()
        m_list.Columns.AddRange(m_imagecolumn, m_textcolumn)
        Me.Controls.Add(m_list)
        Me.Controls.Add(m_showall)
        Me.Controls.Add(m_radioitem)
        ' Top-docked controls added later dock first, so the "none" button ends up above the item
        ' button. The show-all button docks at the bottom, and the list fills the space between.
        Me.Controls.Add(m_radionone)
        ' Starts with "an element" chosen, so the list is enabled.
        m_radioitem.Checked = True
    End Sub

    Public Property TopBorder As Boolean = False
    ''' <summary>
    ''' Compared as text with each row's "id", so the number 5 matches the string "5".
    ''' </summary>
    Public Property ProposedID As Object = 0

    Public Property DataSource As DataSet
        Get
            Return m_datasource
        End Get
        Set(value As DataSet)
            m_datasource = value
            ' Each of the three binding setters rebinds at once. SetDataBinding sets all three
            ' with a single refresh.
            RefreshData()
        End Set
    End Property

    Public Property DataMember As String
        Get
            Return m_datamember
        End Get
        Set(value As String)
            m_datamember = value
            RefreshData()
        End Set
    End Property

    Public Property DataColumnMember As String
        Get
            Return m_datacolumnmember
        End Get
        Set(value As String)
            m_datacolumnmember = value
            RefreshData()
        End Set
    End Property

    Public Property ColumnCaption As String
        Get
            Return m_textcolumn.HeaderText
        End Get
        Set(value As String)
            m_textcolumn.HeaderText = value
        End Set
    End Property

    Public Property RadiobuttonSelectNoneText As String
        Get
            Return m_radionone.Text
        End Get
        Set(value As String)
            m_radionone.Text = value
        End Set
    End Property

    Public Property RadiobuttonSelectItemText As String
        Get
            Return m_radioitem.Text
        End Get
        Set(value As String)
            m_radioitem.Text = value
        End Set
    End Property

    Public Property Image As Bitmap
        Get
            Return m_image
        End Get
        Set(value As Bitmap)
            m_image = value
            ' Also switches the image column on or off, and rewrites the cells.
            UpdateImages()
        End Set
    End Property

    Public Property ImageDisabled As Bitmap
        Get
            Return m_imagedisabled
        End Get
        Set(value As Bitmap)
            m_imagedisabled = value
            ' Rewrites the cells. It takes effect only while "none" is chosen.
            UpdateImages()
        End Set
    End Property

    ''' <summary>
    ''' True while the element of the list is chosen, False while no element is.
    ''' </summary>
    Public Property ReturnsItem As Boolean
        Get
            Return m_radioitem.Checked
        End Get
        Set(value As Boolean)
            ' Both buttons are set so the pair always agrees. The item button's CheckedChanged
            ' then updates the list, images and UpdateData.
            m_radioitem.Checked = value
            m_radionone.Checked = Not value
        End Set
    End Property

    Public Property ShowAllButton As Boolean
        Get
            Return m_showall.Visible
        End Get
        Set(value As Boolean)
            m_showall.Visible = value
        End Set
    End Property

    Public Property ShowAllButtonEnabled As Boolean
        Get
            Return m_showall.Enabled
        End Get
        Set(value As Boolean)
            m_showall.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Index of the selected row; -1 or less selects none.
    ''' </summary>
    Public Property RowIndex As Integer
        Get
            Return If(m_list.CurrentRow Is Nothing, -1, m_list.CurrentRow.Index)
        End Get
        Set(value As Integer)
            ' Valid indexes run from 0 to Rows.Count - 1. Any other value clears the selection.
            If value >= 0 AndAlso value < m_list.Rows.Count Then
                ' Cell 1 is the text column. With full-row selection, making it current selects
                ' the whole row.
                m_list.CurrentCell = m_list.Rows(value).Cells(1)
            Else
                m_list.ClearSelection()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The "id" of the chosen row, or Nothing when no element is chosen.
    ''' </summary>
    Public ReadOnly Property id As Object
        Get
            ' Nothing while "none" is chosen, or while the list has no current row.
            If Not ReturnsItem OrElse m_list.CurrentRow Is Nothing Then Return Nothing
            Dim drv As DataRowView = TryCast(m_list.CurrentRow.DataBoundItem, DataRowView)
            If drv Is Nothing OrElse Not drv.Row.Table.Columns.Contains("id") Then Return Nothing
            ' Can return DBNull when the cell is empty. Status reports that case as Invalid.
            Return drv("id")
        End Get
    End Property

    Public ReadOnly Property Status As CERPSelectTwoDataLists.StatusType
        Get
            If Not ReturnsItem Then Return CERPSelectTwoDataLists.StatusType.None
            ' Valid only when an element is chosen and its "id" is neither Nothing nor DBNull.
            Return If(id Is Nothing OrElse IsDBNull(id), CERPSelectTwoDataLists.StatusType.Invalid, CERPSelectTwoDataLists.StatusType.Valid)
        End Get
    End Property

    Public Sub SetDataBinding(ByVal datasource As DataSet, ByVal datamember As String, ByVal datacolumnmember As String)
        m_datasource = datasource
        m_datamember = datamember
        m_datacolumnmember = datacolumnmember
        RefreshData()
    End Sub

    ''' <summary>
    ''' Binds the list anew and selects the row whose "id" is ProposedID.
    ''' </summary>
    Public Sub RefreshData()
        ' A missing DataSet, an empty table name, or a table not in the set unbinds the list and
        ' leaves it without rows.
        If m_datasource Is Nothing OrElse String.IsNullOrEmpty(m_datamember) OrElse Not m_datasource.Tables.Contains(m_datamember) Then
            m_list.DataSource = Nothing
            Return
        End If
        ' Set before DataSource, so the text column binds to the right field when the rows are
        ' created.
        m_textcolumn.DataPropertyName = m_datacolumnmember
        m_list.DataSource = m_datasource.Tables(m_datamember)
        ' The image cells exist only once the rows are bound, so they are filled here.
        UpdateImages()
        For Each r As DataGridViewRow In m_list.Rows
            Dim drv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
            ' Stops at the first row whose "id" matches. Without a match, the current cell stays
            ' where binding left it.
            If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains("id") AndAlso Convert.ToString(drv("id")) = Convert.ToString(ProposedID) Then
                m_list.CurrentCell = r.Cells(1)
                Exit For
            End If
        Next
    End Sub

    Private Sub UpdateImages()
        m_imagecolumn.Visible = (m_image IsNot Nothing)
        ' The disabled image is used only while "none" is chosen and one is set. Otherwise the
        ' normal image is used, which may be Nothing.
        Dim img As Bitmap = If(ReturnsItem OrElse m_imagedisabled Is Nothing, m_image, m_imagedisabled)
        For Each r As DataGridViewRow In m_list.Rows
            r.Cells(0).Value = img
        Next
    End Sub

    Private Sub m_radioitem_CheckedChanged(sender As Object, e As EventArgs) Handles m_radioitem.CheckedChanged
        ' Radio buttons in the same container uncheck each other, so this handler runs on both
        ' switches. The list is enabled only while an element is chosen.
        m_list.Enabled = m_radioitem.Checked
        UpdateImages()
        RaiseEvent UpdateData()
    End Sub

    Private Sub m_list_CurrentCellChanged(sender As Object, e As EventArgs) Handles m_list.CurrentCellChanged
        RaiseEvent CurrentCellChanged()
    End Sub

    Private Sub m_list_KeyDown(sender As Object, e As KeyEventArgs) Handles m_list.KeyDown
        If e.KeyCode = Keys.Insert Then RaiseEvent AddNew()
    End Sub

    Private Sub m_showall_Click(sender As Object, e As EventArgs) Handles m_showall.Click
        RaiseEvent ShowAllRecords()
    End Sub
End Class
End Namespace

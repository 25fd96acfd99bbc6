Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

''' <summary>
''' Dialog of FolderNavigation to edit one folder of the navigation tree (FolderRow). The caller
''' reads the fields after OK and stores them by cerp_admin.xupd_navtree.
''' </summary>
Public Class FolderNavigationFolderEdit
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

    Public Property Database As CERPSqlDatabase
    Public Property ImagesNavFolders As ImageList
    ''' <summary>
    ''' Database, ImagesNavFolders and FolderRow must be set before the dialog is shown. OnLoad
    ''' reads all three, and the icon list draws from ImagesNavFolders.
    ''' </summary>
    Public Property FolderRow As DataRow

    ''' <summary>
    ''' The input controls are public so the caller can read the edited values after OK.
    ''' </summary>
    Public txtFolderTitle As New TextBox
    Public txtFolderKey As New TextBox
    Public txtFolderClass As New TextBox
    Public txtFolderDescription As New TextBox With {.Multiline = True, .Height = 60}
    ''' <summary>
    ''' Owner-drawn so that each entry shows its icon beside its text; see cmbIcon_DrawItem.
    ''' </summary>
    Public WithEvents cmbIcon As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DrawMode = DrawMode.OwnerDrawFixed}
    Public chkIsEnabled As New CheckBox With {.Text = "Ordner ist aktiv"}
    Public cmbFolderFilter As New CheckedComboBox
    Public cmbFolderSchema As New CheckedComboBox
    Public gridParams As New CERPGridEX With {.Height = 120}

    Public Sub New()
        Text = "Ordner bearbeiten"
        Size = New Size(620, 560)
        Dim tbl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120))
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        ' Each pair is a label text and its control. With two columns the panel fills row by row,
        ' so every label lands left of its control; the checkbox gets an empty label.
        For Each item As Object() In {({"Titel", txtFolderTitle}), ({"Schlüssel", txtFolderKey}), ({"Klasse", txtFolderClass}), ({"Symbol", cmbIcon}), ({"", chkIsEnabled}), ({"Filter", cmbFolderFilter}), ({"Rechte", cmbFolderSchema}), ({"Parameter", gridParams}), ({"Beschreibung", txtFolderDescription})}
            tbl.Controls.Add(New Label With {.Text = CStr(item(0)), .AutoSize = True, .Margin = New Padding(3, 6, 3, 3)})
            Dim c As Control = DirectCast(item(1), Control)
            c.Dock = DockStyle.Fill
            tbl.Controls.Add(c)
        Next
        InnerPanelContent.Controls.Add(tbl)
        gridParams.AllowEdit = InheritableBoolean.True
        gridParams.AddColumn("key", "Parameter", 150, edittype:=EditType.TextBox)
        gridParams.AddColumn("value", "Wert", 250, edittype:=EditType.TextBox)
        gridParams.AllowAddNew = InheritableBoolean.True
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        txtFolderTitle.Text = Conv.ToString(FolderRow("folder_title"), "")
        txtFolderKey.Text = Conv.ToString(FolderRow("folder_key"), "")
        txtFolderClass.Text = Conv.ToString(FolderRow("folder_class"), "")
        txtFolderDescription.Text = Conv.ToString(FolderRow("folder_description"), "")
        ' The database stores folder_disabled, and the box shows the opposite. NULL counts as not
        ' disabled, so the box is checked.
        chkIsEnabled.Checked = Not Conv.ToBool(FolderRow("folder_disabled"), False)

        ' icons: their number is the value stored in folder_icon
        Dim icons As New DataTable
        icons.Columns.Add("id", GetType(Integer))
        icons.Columns.Add("name", GetType(String))
        ' Each image index i becomes both the row's id and its list position. As a result, e.Index
        ' in DrawItem and the selected value both equal the stored folder_icon number.
        For i As Integer = 0 To ImagesNavFolders.Images.Count - 1
            icons.Rows.Add(i, "Symbol " & i.ToString)
        Next
        cmbIcon.DisplayMember = "name"
        cmbIcon.ValueMember = "id"
        cmbIcon.DataSource = icons
        ' A NULL folder_icon selects icon 0.
        cmbIcon.SelectedValue = Conv.ToInteger(FolderRow("folder_icon"), 0)

        ' navigation groups and schemas, checked as stored ("key1;key2")
        FillChecked(cmbFolderFilter, Database.GetData("cerp_public.usr_getnavgroups"), "group_key", "group_name", Conv.ToString(FolderRow("folder_filter"), ""))
        FillChecked(cmbFolderSchema, Database.GetData("cerp_userconf.xsel_schemas"), "schema_name", "schema_description", Conv.ToString(FolderRow("folder_schema"), ""))

        ' parameters "a=1;b" as rows (a, 1) and (b, empty)
        Dim params As New DataTable
        params.Columns.Add("key", GetType(String))
        params.Columns.Add("value", GetType(String))
        For Each p As String In Conv.ToString(FolderRow("folder_params"), "").Split(";"c)
            If p.Trim.Length > 0 Then
                ' Splits at the first "=" only, so "url=a=b" gives key url and value "a=b". Blank
                ' segments such as ";;" are skipped by the Trim test, but the key keeps any
                ' surrounding spaces.
                Dim kv() As String = p.Split(New Char() {"="c}, 2)
                params.Rows.Add(kv(0), If(kv.Length > 1, kv(1), ""))
            End If
        Next
        gridParams.SetDataBinding(params, "")
    End Sub

    ''' <summary>
    ''' Binds a checked combo to the first table of a query and shows displaymember. It checks the
    ''' rows whose valuemember appears in the semicolon list stored; for example, "adm;sales" checks
    ''' those two keys.
    ''' </summary>
    Private Sub FillChecked(cmb As CheckedComboBox, data As CERPSqlDataObject, valuemember As String, displaymember As String, stored As String)
        cmb.DropDownValueMember = valuemember
        cmb.DropDownDisplayMember = displaymember
        cmb.DropDownList.RootTable.Columns.Add(displaymember)
        ' The value column is added but hidden, so only the display text appears while
        ' DropDownValueMember still finds its column.
        cmb.DropDownList.RootTable.Columns.Add(valuemember).Visible = False
        cmb.DropDownList.SetDataBinding(data.Dataset.Tables(0), "")
        cmb.CheckedValues = stored.Split(";"c)
    End Sub

    Private Sub cmbIcon_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cmbIcon.DrawItem
        e.DrawBackground()
        ' Index is -1 when there is no item to draw; the background is still painted first.
        If e.Index < 0 Then Return
        e.Graphics.DrawImage(ImagesNavFolders.Images(e.Index), e.Bounds.Left + 2, e.Bounds.Top)
        ' The text starts at 22 pixels, leaving room for the icon drawn at 2 pixels.
        TextRenderer.DrawText(e.Graphics, cmbIcon.GetItemText(cmbIcon.Items(e.Index)), e.Font, New Point(e.Bounds.Left + 22, e.Bounds.Top), e.ForeColor)
    End Sub
End Class

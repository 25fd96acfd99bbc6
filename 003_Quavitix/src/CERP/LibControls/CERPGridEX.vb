Imports Janus.Windows.GridEX

Namespace CERP.LibControls
''' <summary>
''' The grid of the CERP windows. Its columns are added by AddColumn and its variants; each call
''' binds the new column to the field of the same name and returns it, so the caller can set
''' further properties.
''' </summary>
Public Class CERPGridEX
    Inherits CERPGridEXBase

    Public Function AddColumn(ByVal key As String, ByVal caption As String, Optional ByVal width As Integer = 100, Optional ByVal datatype As Object = "", Optional ByVal visible As Boolean = True, Optional ByVal infieldchooser As Boolean = True, Optional ByVal wordwrap As Boolean = False, Optional ByVal allowremove As InheritableBoolean = InheritableBoolean.True, Optional ByVal coltype As ColumnType = ColumnType.Text, Optional ByVal colformat As colformattypes = colformattypes.isdefault, Optional ByVal edittype As EditType = EditType.NoEdit, Optional ByVal filteredittype As FilterEditType = FilterEditType.TextBox, Optional ByVal allowsize As Boolean = True, Optional ByVal hidewhengrouped As InheritableBoolean = InheritableBoolean.True, Optional ByVal allowsort As Boolean = True, Optional ByVal allowgroup As Boolean = True, Optional ByVal formatstring As String = "", Optional ByVal image As Image = Nothing, Optional ByVal tooltip As String = "", Optional ByVal filtermode As TextColumnFilterModes = TextColumnFilterModes.FilterModeContains) As GridEXColumn
        Return AddColumnEx(key, caption, width, datatype, visible, infieldchooser, wordwrap, allowremove, coltype, colformat, edittype, filteredittype, If(allowsize, InheritableBoolean.True, InheritableBoolean.False), hidewhengrouped, If(allowsort, InheritableBoolean.True, InheritableBoolean.False), allowgroup, formatstring, image, tooltip, filtermode)
    End Function

    ''' <summary>
    ''' Like AddColumn, with size and sort permission given as InheritableBoolean. A Type given as
    ''' datatype sets the column's data type (for unbound grids).
    ''' </summary>
    Public Function AddColumnEx(ByVal fieldname As String, ByVal caption As String, Optional ByVal width As Integer = 100, Optional ByVal datatype As Object = "", Optional ByVal visible As Boolean = True, Optional ByVal infieldchooser As Boolean = True, Optional ByVal wordwrap As Boolean = False, Optional ByVal allowremove As InheritableBoolean = InheritableBoolean.True, Optional ByVal coltype As ColumnType = ColumnType.Text, Optional ByVal colformat As colformattypes = colformattypes.isdefault, Optional ByVal edittype As EditType = EditType.NoEdit, Optional ByVal filteredittype As FilterEditType = FilterEditType.TextBox, Optional ByVal allowsize As InheritableBoolean = InheritableBoolean.True, Optional ByVal hidewhengrouped As InheritableBoolean = InheritableBoolean.True, Optional ByVal allowsort As InheritableBoolean = InheritableBoolean.True, Optional ByVal allowgroup As Boolean = True, Optional ByVal formatstring As String = "", Optional ByVal image As Image = Nothing, Optional ByVal tooltip As String = "", Optional ByVal filtermode As TextColumnFilterModes = TextColumnFilterModes.FilterModeContains) As GridEXColumn
        Dim col As GridEXColumn = Me.RootTable.Columns.Add(fieldname)
        With col
            .DataMember = fieldname
            .Caption = caption
            .Width = width
            If TypeOf datatype Is Type Then .DataTypeCode = Type.GetTypeCode(CType(datatype, Type))
            .Visible = visible
            .ShowInFieldChooser = infieldchooser
            .WordWrap = wordwrap
            .AllowRemove = allowremove
            .ColumnType = coltype
            .EditType = edittype
            .FilterEditType = filteredittype
            .AllowSize = (allowsize <> InheritableBoolean.False)
            .HideWhenGrouped = hidewhengrouped
            .AllowSort = (allowsort <> InheritableBoolean.False)
            .AllowGroup = allowgroup
            If image IsNot Nothing Then .Image = image
            If tooltip <> "" Then .HeaderToolTip = tooltip
            ' Same date formats as CERPPreviewPanel; a format string given overrides them.
            Select Case colformat
                Case colformattypes.isdate
                    .FormatString = "dd.MM.yy"
                Case colformattypes.istime
                    .FormatString = "HH:mm"
                Case colformattypes.isdatetime
                    .FormatString = "dd.MM.yy HH:mm"
                Case colformattypes.istimelong
                    .FormatString = "HH:mm:ss"
                Case colformattypes.isdatetimelong
                    .FormatString = "dd.MM.yyyy HH:mm:ss"
            End Select
            If formatstring <> "" Then .FormatString = formatstring
            If .FormatString <> "" Then .FormatMode = FormatMode.UserDefined
        End With
        ' OnApplyingFilter reads the filter operator of text columns from this list.
        m_textcolumnfiltermodes(fieldname) = filtermode
        Return col
    End Function

    ''' <summary>
    ''' Adds a column that is not shown but can be turned on in the field chooser.
    ''' </summary>
    Public Function AddHiddenColumn(ByVal key As String, Optional ByVal caption As String = "", Optional ByVal width As Integer = 100, Optional ByVal datatype As Object = "", Optional ByVal visible As Boolean = False, Optional ByVal allowremove As InheritableBoolean = InheritableBoolean.True, Optional ByVal coltype As ColumnType = ColumnType.Text, Optional ByVal colformat As colformattypes = colformattypes.isdefault, Optional ByVal edittype As EditType = EditType.NoEdit, Optional ByVal filteredittype As FilterEditType = FilterEditType.TextBox, Optional ByVal allowsize As InheritableBoolean = InheritableBoolean.True, Optional ByVal hidewhengrouped As InheritableBoolean = InheritableBoolean.True, Optional ByVal allowsort As InheritableBoolean = InheritableBoolean.True, Optional ByVal allowgroup As Boolean = True, Optional ByVal formatstring As String = "", Optional ByVal image As Image = Nothing, Optional ByVal tooltip As String = "", Optional ByVal filtermode As TextColumnFilterModes = TextColumnFilterModes.FilterModeContains) As GridEXColumn
        Return AddColumnEx(key, caption, width, datatype, visible, True, False, allowremove, coltype, colformat, edittype, filteredittype, allowsize, hidewhengrouped, allowsort, allowgroup, formatstring, image, tooltip, filtermode)
    End Function

    ''' <summary>
    ''' Adds a column the code reads but the user never sees, not even in the field chooser.
    ''' </summary>
    Public Function AddSystemColumn(ByVal key As String, Optional ByVal caption As String = "") As GridEXColumn
        Return AddColumnEx(key, caption, 100, "", False, False)
    End Function

    Public Function AddDateTimeColumn(ByVal key As String, ByVal caption As String, Optional ByVal width As Integer = 100) As GridEXColumn
        Return AddColumnEx(key, caption, width, "", True, True, False, InheritableBoolean.True, ColumnType.Text, colformattypes.isdatetime)
    End Function

    ''' <summary>
    ''' Adds a narrow unbound column "icon" that shows the image in every row; rows may set their
    ''' own image through Cells("icon").Image.
    ''' </summary>
    Public Function AddIconColumn(ByVal image As Image) As GridEXColumn
        Return AddIconColumn("icon", "", image)
    End Function

    Public Function AddIconColumn(ByVal key As String, ByVal caption As String, ByVal image As Image, Optional ByVal allowsort As Boolean = False) As GridEXColumn
        Dim col As GridEXColumn = AddColumnEx(key, caption, 20, "", True, False, False, InheritableBoolean.False, ColumnType.Image, colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, InheritableBoolean.False, InheritableBoolean.True, If(allowsort, InheritableBoolean.True, InheritableBoolean.False), False, "", image)
        col.DataMember = ""
        Return col
    End Function

    ''' <summary>
    ''' The column of the root table with the given key.
    ''' </summary>
    Public Function GetColumn(ByVal key As String) As GridEXColumn
        Return Me.RootTable.Columns(key)
    End Function

    ''' <summary>
    ''' Selects all rows of the grid.
    ''' </summary>
    Public Sub SelectAll()
        Me.SelectedItems.AddRange(Me.GetRows())
    End Sub

End Class
End Namespace

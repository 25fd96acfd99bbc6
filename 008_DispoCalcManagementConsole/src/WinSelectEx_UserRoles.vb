''' <summary>
''' Lists user roles for selection on top of an inherited selector form. Initialize adds one grid
''' column, "fullname", sorted ascending, and one view entry whose value is MyListTypes.All.
''' LoadData uses the current list type to fill m_ds from a stored procedure before the base class
''' continues loading. GetCurrentItemName gives the role name of the selected record row, or an
''' empty string when no record row is selected. The shadowed ListType reads the inherited
''' m_listtype field and writes through the base property.
''' </summary>
Public Class WinSelectEx_UserRoles

    Public Enum MyListTypes
        All = 1
    End Enum

    Public Shadows Property ListType() As MyListTypes
        Get
            Return CType(m_listtype, MyListTypes)
        End Get
        Set(ByVal value As MyListTypes)
            MyBase.ListType = value
        End Set
    End Property

#Region "Constructor & Init Functions"

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        m_cancreatenew = False
    End Sub

#End Region

#Region "Form Functions"

    Protected Overrides Sub Initialize()
        MyBase.Initialize()

        ' Spalten der List hinzufügen
        With grid
            ' The text column is filtered with "contains" matching and added as an ascending sort
            ' key, so roles are listed alphabetically by name.
            .RootTable.SortKeys.Add(.AddColumnEx("fullname", "Rollenname", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains), Janus.Windows.GridEX.SortOrder.Ascending)
        End With

        ' Ansichten hinzufügen
        cmbView.Items.Clear()
        ' The item value equals MyListTypes.All, which is the only case LoadData handles.
        cmbView.Items.Add("Alle Benutzerrollen", CInt(MyListTypes.All))

    End Sub

    Protected Overrides Sub LoadData()
        ' For any other list type, m_ds is left unchanged before the base LoadData runs.
        Select Case m_listtype
            Case MyListTypes.All
                m_ds = Database.GetData("exec cerp_userconf.xsel_selectorlist_userroles", Nothing, "Datenobjekt", Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Standard, False, "", False, False)
        End Select

        MyBase.LoadData()
    End Sub

    Protected Overrides Sub OnGridFormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs)
        MyBase.OnGridFormattingRow(sender, e)
    End Sub

    Protected Overrides Function GetCurrentItemName() As String
        ' Checking for Nothing and for a Record row returns an empty string instead of failing
        ' when no row or a non-record row is current.
        If Not grid.GetRow Is Nothing AndAlso grid.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Return grid.GetRow.Cells("fullname").Text
        Else
            Return ""
        End If
    End Function

#End Region

End Class

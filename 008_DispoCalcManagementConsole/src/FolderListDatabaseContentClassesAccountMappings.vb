' Shows account mappings as a read-only grid, one row per class, booking type and account with its
' mapped account. OnCreateControls builds the columns and sort order. ReadData loads the mappings
' plus two lookup tables into m_ds_master. ReadDataFinished binds the grid to the mappings and
' restores the earlier selection. List_FormattingRow then replaces the raw booking type and
' account numbers with readable names taken from the lookup tables.
Imports Quavitix.CERP

Public Class FolderListDatabaseContentClassesAccountMappings : Inherits FolderList

	Public Sub New(ByVal Parameters As System.Collections.SortedList, ByVal FolderFilter As String)
		MyBase.New(Parameters, FolderFilter)
	End Sub

	''' <summary>
	''' Adds a hidden id column and an icon column, then five text columns. Each text column has
	''' edit type NoEdit and a text-box filter that matches with Contains.
	''' </summary>
	Protected Overrides Sub OnCreateControls()
		MyBase.OnCreateControls()

		Dim col As Janus.Windows.GridEX.GridEXColumn
		With m_List
			.AddSystemColumn("id", "")
			.AddIconColumn("icon", "", My.Resources.png_16_account_categories_options, False)

			.AddColumnEx("classtype", "Klassentyp", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
			.AddColumnEx("classid", "KlassenID", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
			col = .AddColumnEx("resulttype", "Buchungstyp", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
			' Comparisons on this column use the cell text rather than the stored value, so they
			' follow the names written in List_FormattingRow. The two account columns below are
			' set the same way.
			col.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
			col = .AddColumnEx("accountnumber", "Konto", 350, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
			col.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
			col = .AddColumnEx("mappedaccountnumber", "Gemapptes Konto", 350, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
			col.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text

               ' Rows sort by class type first, then class id, then booking type.
               .RootTable.SortKeys.Add("classtype")
               .RootTable.SortKeys.Add("classid")
               .RootTable.SortKeys.Add("resulttype")

		End With
	End Sub
	Public Overrides Sub ReadData()
		MyBase.ReadData()

		' Master Data

		LibSystem.Memory.DisposeObject(m_ds_master)
		m_ds_master = New LibDatabase.Sql.CERPSqlDataObject(GetDatabase(), GetDatabase().ConnectionString, "accountmappings", LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Normal, False)
		' Only the mappings table gets "id" as its key column; the other two tables are loaded
		' whole and used only for name lookups.
		m_ds_master.AddQuery("select * from accounting2.classes_resulttypes_accountmappings", "id", New String() {"accountmappings"}, "DataAdapter", False, False, False, False, False)
		m_ds_master.AddQuery("select * from cerp_admin.classes_resulttypes", "", New String() {"classes_resulttypes"}, "DataAdapter", False, False, False, False, False)
		m_ds_master.AddQuery("select * from accounting2.accounts", "", New String() {"accounts"}, "DataAdapter", False, False, False, False, False)
		' Opening runs all three queries. ReadDataFinished relies on this, because it binds to
		' m_ds_master.Dataset.
		m_ds_master.Open("", False)
	End Sub

	Public Overrides Sub ReadDataFinished()
		MyBase.ReadDataFinished()
		' Binds only the "accountmappings" table; the other two tables stay out of the grid.
		m_List.SetDataBinding(m_ds_master.Dataset, "accountmappings")

           ' After a reload, re-selects the row whose id was selected before, if it still exists.
           SelectPrevious(m_ds_master.Dataset, "id")
	End Sub

	Protected Overrides Sub List_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs)

		MyBase.List_FormattingRow(sender, e)
		' Only data records are reformatted; other row types have no such cells to look up.
		If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
			Dim resulttype As String = e.Row.Cells("resulttype").Value.ToString()

			' A booking type is named per class, so both class and booking type are matched.
			' Apostrophes are doubled so the values stay valid inside the quoted filter
			' expression. Without a match, the raw value stays visible.
			Dim classid As String = e.Row.Cells("classid").Value.ToString()
			Dim dr() As DataRow = m_ds_master.GetTableSelect("classes_resulttypes", "classid='" & classid.Replace("'", "''") & "' and resulttype='" & resulttype.Replace("'", "''") & "'", "")
			If dr.Length > 0 Then e.Row.Cells("resulttype").Text = dr(0)("name").ToString()

			' Both account columns hold raw account numbers, and each is looked up on its own in
			' the accounts table.
			Dim accountnumber As String = e.Row.Cells("accountnumber").Value.ToString()
			Dim mappedaccountnumber As String = e.Row.Cells("mappedaccountnumber").Value.ToString()

			dr = m_ds_master.GetTableSelect("accounts", "number='" & accountnumber.Replace("'", "''") & "'", "")
			' A match keeps the number in front of the name, so number "1200" with name "Bank" is
			' shown as "1200 Bank". Without a match, the bare number stays.
			If dr.Length > 0 Then e.Row.Cells("accountnumber").Text = accountnumber & " " & dr(0)("name").ToString()

			' Same lookup for the mapped account; it can match even when the source account above
			' does not.
			dr = m_ds_master.GetTableSelect("accounts", "number='" & mappedaccountnumber.Replace("'", "''") & "'", "")
			If dr.Length > 0 Then e.Row.Cells("mappedaccountnumber").Text = mappedaccountnumber & " " & dr(0)("name").ToString()


		End If

	End Sub

End Class

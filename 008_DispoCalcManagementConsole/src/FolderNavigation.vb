' Shows the folder navigation tree in a grid and lets the user insert, copy, edit, delete and
' reorder folders; each change goes to a database procedure or command and then calls ShowData to
' reload. ReadData loads the tree into m_ds and appends a local root row with id 0.
' ReadDataFinished binds that table to the grid on the first load and merges into the cached m_dt
' on later loads, then restores the selected row and scroll position and resumes drawing that
' ShowData suspended. Order within a level comes from the "sorter" column: the move helpers read
' siblings and descendants from m_ds to compute a new sorter, and set m_selectid so the reloaded
' grid reselects the moved folder. FormattingRow replaces the raw filter and schema cells with
' readable names from the two lookup objects loaded in OnCreateControls.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Public Class FolderNavigation
	Inherits Folder

#Region " Members "
	''' <summary>
	''' Result of the latest tree query plus the local root row; it is replaced on every ReadData,
	''' and all lookups by id in the commands and move helpers read this object, not the bound m_dt.
	''' </summary>
	Protected m_ds As CERPSqlDataObject
	Protected m_navigationcontrol As FolderNavigationControl
	''' <summary>
	''' Id to select after the next reload; 0 means nothing is requested, so the root (id 0) can
	''' never be requested this way. ReadDataFinished consumes it and resets it to 0.
	''' </summary>
	Protected m_selectid As Integer = 0
	''' <summary>
	''' Lookup of schema_name to schema_description for FormattingRow; created in OnCreateControls
	''' and disposed in OnDisposeControls.
	''' </summary>
	Protected m_do_schemas As CERPSqlDataObject
	''' <summary>
	''' Lookup of group_key to group_name for FormattingRow; it has the same lifetime as
	''' m_do_schemas.
	''' </summary>
	Protected m_do_navgroups As CERPSqlDataObject
	''' <summary>
	''' Table bound to the grid. It is kept across reloads so that later loads merge into it instead
	''' of rebinding; OnCreateControls resets it so a newly created control gets a fresh binding.
	''' </summary>
	Protected m_dt As DataTable
#End Region

#Region " Public "
	Public ReadOnly Property Folders() As CERPSqlDataObject
		Get
			Return m_ds
		End Get
	End Property
#End Region

#Region " Constructor "

	Public Sub New(ByVal Parameters As System.Collections.SortedList, ByVal FolderFilter As String)
		MyBase.New(Parameters, FolderFilter)
	End Sub

#End Region

	''' <summary>
	''' Needs m_navigationcontrol, so it only works after OnCreateControls has created the control.
	''' </summary>
	Protected Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
		MyBase.OnSetAppearance(bDontStyle)
		CERPAppearance.Set(m_navigationcontrol, False)
	End Sub

	Protected Overrides Sub OnCreateControls()

		MyBase.OnCreateControls()

		' reset caching
		m_dt = Nothing

		' navigationcontrol
		m_navigationcontrol = New FolderNavigationControl
		' Gives the control a reference back to this folder.
		m_navigationcontrol.FolderNavigation = Me

		' The handler is removed again in OnDisposeControls before the control is disposed.
		AddHandler m_navigationcontrol.FormattingRow, AddressOf FormattingRow

		' db-datenobjekt, zu dem wir die schemas eintragen
		m_do_schemas = GetDatabase.GetData("cerp_userconf.xsel_schemas")

		' db-datenobjekt, zu dem wir die navigationsgruppen eintragen
		m_do_navgroups = GetDatabase.GetData("cerp_public.usr_getnavgroups")

	End Sub

	''' <summary>
	''' Disposes the previous result first, so any row taken from the old m_ds must not be used
	''' after a reload.
	''' </summary>
	Public Overrides Sub ReadData()
		MyBase.ReadData()

		Memory.DisposeObject(m_ds)
		m_ds = GetDatabase.GetData("cerp_public.usr_getnavtree @nouserfolders=1, @viewall=1")

		' add root-folder
		Dim dr As DataRow = m_ds.Dataset.Tables(0).NewRow
		' The root row exists only locally and is never written to the database; the commands
		' refuse to delete, copy, edit or move a row whose id is 0.
		dr.BeginEdit()
		dr("id") = 0
		dr("folder_title") = "DispoCalc"
		dr.EndEdit()
		m_ds.Dataset.Tables(0).Rows.Add(dr)

	End Sub

	Public Overrides Sub ReadDataFinished()
		MyBase.ReadDataFinished()

		' bMergedData merken, bevor die Tabelle an das Control übergeben wird
		' sonst geht m_dt.merge nicht
		Dim bMergedData As Boolean = False

		' Setting the primary key on id lets Merge update existing rows by id instead of appending
		' duplicates. Merge adds and updates rows but does not remove them, which is why
		' folder_delete also removes the row locally.
		If m_dt Is Nothing Then
			m_dt = m_ds.Dataset.Tables(0)
			m_dt.PrimaryKey = New DataColumn() {m_dt.Columns("id")}
		Else
			Dim tbl2 As DataTable = m_ds.Dataset.Tables(0)
			tbl2.PrimaryKey = New DataColumn() {tbl2.Columns("id")}
			m_dt.Merge(tbl2)
			bMergedData = True
		End If

		' -1 means there is no row to restore. Otherwise the current row's id and scroll position
		' are captured before the grid is refreshed.
		Dim iSelectId As Integer = -1
		Dim iFirstRow As Integer = 0
		If m_navigationcontrol.gridFolders.IsRecord Then
			iSelectId = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)
			iFirstRow = m_navigationcontrol.gridFolders.FirstRow
		End If

		' A pending m_selectid overrides the current row. For example, after FolderMove(42) the
		' grid searches for id 42 and keeps the scroll position it had before.
		If m_selectid <> 0 Then
			iSelectId = m_selectid
			iFirstRow = m_navigationcontrol.gridFolders.FirstRow
			m_selectid = 0
		End If

		' A merged table is already bound, so a refresh is enough. Only the first load binds the
		' table, replaces the binding context and expands the first row.
		If bMergedData Then
			' binding-context reset
			m_navigationcontrol.gridFolders.Refresh()
		Else
			' data binding
			m_navigationcontrol.gridFolders.SetDataBinding(m_dt, "")

			' binding-context reset
			m_navigationcontrol.gridFolders.BindingContext = New BindingContext

			' root knoten aufklappen
			m_navigationcontrol.gridFolders.GetRows(0).Expanded = True
		End If

		If iSelectId > -1 Then
			m_navigationcontrol.gridFolders.Find(m_navigationcontrol.gridFolders.RootTable.Columns("id"), ConditionOperator.Equal, iSelectId, -1, 1)
			m_navigationcontrol.gridFolders.FirstRow = iFirstRow
		Else
			m_navigationcontrol.gridFolders.MoveFirst()
		End If

		' Pairs with SuspendDrawing in ShowData, so the grid does not repaint between the start of
		' the reload and the restored selection.
		ResumeDrawing(m_navigationcontrol.gridFolders.Handle)
		m_navigationcontrol.gridFolders.Refresh()
	End Sub

	''' <summary>
	''' Drawing is suspended here and resumed at the end of ReadDataFinished.
	''' </summary>
	Public Overrides Sub ShowData(Optional ByVal args() As Object = Nothing)
		SuspendDrawing(m_navigationcontrol.gridFolders.Handle)
		MyBase.ShowData(args)
	End Sub


	''' <summary>
	''' Wird vom Kontextmenü bei Klick auf einen Befehl aufgerufen
	''' </summary>
	Protected Overrides Sub OnExecuteCommand(ByVal cmd As String)
		' This folder adds no context menu commands of its own, so every command goes to the base
		' class.
		Select Case cmd

			Case Else
				MyBase.OnExecuteCommand(cmd)

		End Select
	End Sub

	''' <summary>
	''' Setzt die Bedieoberfläche zusammen
	''' aufgerufen, wenn der relevante Teil fokussiert wird
	''' </summary>
	Protected Overrides Sub SetInterface()
		' Places the navigation control in Client1. That area's caption is the "clienttitle"
		' parameter when one is given, and FolderTitle otherwise.
		With m_MainUserInterface

			' navigationcontrol
			m_navigationcontrol.Dock = DockStyle.Fill
			.InterfaceAdd(Workplace.UserInterfaceAreas.Client1, m_navigationcontrol)

			' überschrift
			.InterfaceCaption(Workplace.UserInterfaceAreas.Content, FolderTitle)

			' caption
			.InterfaceCaption(Workplace.UserInterfaceAreas.Client1, If(Parameters.ContainsKey("clienttitle"), Parameters("clienttitle").ToString(), FolderTitle))
			.InterfaceStatus(Workplace.UserInterfaceAreas.Client1, True)

		End With
	End Sub

	''' <summary>
	''' Entfernt die Bedienoberfläche
	''' wird aufgerufen, wenn der relevante Teil ausgeblendet wird
	'''  -> immer, wenn ein anderer Ordner aktiviert wird
	''' </summary>
	Protected Overrides Sub OnDisposeControls()

		' m_ds and m_dt are left alone here; m_ds is disposed on the next ReadData and m_dt is
		' reset in OnCreateControls.
		MyBase.OnDisposeControls()

		RemoveHandler m_navigationcontrol.FormattingRow, AddressOf FormattingRow
		Memory.DisposeObject(m_navigationcontrol)
		Memory.DisposeObject(m_do_navgroups)
		Memory.DisposeObject(m_do_schemas)
	End Sub

#Region " Private "


	''' <summary>
	''' Only the displayed cell Text is changed, and the Value stays raw. For example, folder_filter
	''' "x;grpA;typo" skips "x", turns grpA into its group_name, keeps the unknown "typo" unchanged
	''' and shows "Alle Ordner, " followed by those names joined by the StringJoiner. An empty or
	''' null filter shows just "Alle Ordner".
	''' </summary>
	Protected Sub FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs)
		If e.Row.RowType = RowType.Record Then

			Dim folder_filter As String = Conv.ToString(e.Row.Cells("folder_filter").Value, "")

			' filtergruppen der benutzerdef gruppen auflösen
			Dim arr() As String = folder_filter.Split(";"c)
			' The StringJoiner is replaced before the schema pass, so the filter names and schema
			' names do not mix.
			Dim fg As New StringJoiner
			For Each filter As String In arr
				If filter.Trim.Length > 0 Then

					If filter.ToLower = "x" Then
						' "x" ist der Stellvertreter für "alle Ordner"
						' -> ignorieren
					Else

						Dim dr As DataRow = m_do_navgroups.GetFirstTableRow("group_key='" & filter & "'")
						If dr Is Nothing Then
							' falsch eingetragener Text eines Filters
							fg.Add(filter)
						Else
							fg.Add(dr("group_name").ToString)
						End If
					End If
				End If
			Next

			' The text always starts with "Alle Ordner"; the ", " separator is only added when at
			' least one name was collected.
			e.Row.Cells("folder_filter").Text = "Alle Ordner" & If(fg.Count > 0, ", ", "") & fg.GetSortedString(", ")


			' schema-beschreibungen auflösen
			Dim folder_schema As String = Conv.ToString(e.Row.Cells("folder_schema").Value, "")

			arr = folder_schema.Split(";"c)
			fg = New StringJoiner
			For Each theschema As String In arr
				If theschema.Trim.Length > 0 Then

					' Each semicolon-separated schema name is looked up in turn. "all" gets the
					' label "(kein Rechtefilter)" only when the lookup has no row for it, and any
					' other unknown name is shown as it stands. Empty parts are skipped, so an
					' empty schema string shows nothing.
					Dim dr As DataRow = m_do_schemas.GetFirstTableRow("schema_name='" & theschema & "'")
					If dr Is Nothing Then
						If theschema = "all" Then
							' muß gefiltert werden, da der Ordner niemals angezeigt wird
							fg.Add("(kein Rechtefilter)")
						Else
							' falsch eingetragener Text eines Schemas
							fg.Add(theschema)
						End If
					Else
						fg.Add(dr("schema_description").ToString)
					End If

				End If
			Next

			e.Row.Cells("folder_schema").Text = fg.GetSortedString(", ")

		End If
	End Sub

#End Region

	''' <summary>
	''' Handles the folder commands on the selected grid row and passes every other command to the
	''' base class.
	''' </summary>
	Public Overrides Sub ExecuteCommand(ByVal cmd As String)
		Select Case cmd

			Case "folder_delete"
				' delete
				If m_navigationcontrol.gridFolders.IsRecord Then
					Dim id As Integer = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)

					' dont delete root
					If id = 0 Then
						MessageBox.ShowWarning("Der Stammordner kann nicht entfernt werden.", "Warnung")
					Else
						If MessageBox.Show("Möchten Sie den ausgewählten Ordner wirklich löschen?" & ControlChars.NewLine & ControlChars.NewLine & "WARNUNG! Der Ordner wird mit allen Unterordnern entfernt. Diese Aktion kann nicht rückgängig gemacht werden?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Ordner löschen") = DialogResult.Yes Then
							' The id is passed as the procedure's only argument.
							GetDatabase.ExecuteProcedure("cerp_admin.xdel_navtree",
														 {id})
							' visuell löschen
							m_navigationcontrol.gridFolders.GetRow.Delete()
							ShowData()
						End If
					End If
				End If

			' This branch does not check IsRecord. The selected folder becomes the parent, and the
			' new folder inherits its schema and filter.
			Case "folder_insert"
				Dim id As Integer = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)
				Dim dr_parent As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)

				' NewRow is never added to the table; the row only fills the dialog and supplies
				' the parent, sorter and id -1 for the procedure call.
				Dim new_dr As DataRow = m_ds.Dataset.Tables(0).NewRow
				new_dr.BeginEdit()
				new_dr("id") = -1
				' Places the new folder directly after its parent in sorter order; for example, a
				' parent with sorter 10 gives the new folder sorter 11.
				new_dr("sorter") = Conv.ToInteger(dr_parent("sorter"), 0) + 1
				new_dr("folder_title") = "Neuer Ordner"
				new_dr("folder_parentid") = dr_parent("id")
				new_dr("folder_schema") = dr_parent("folder_schema")
				new_dr("folder_filter") = dr_parent("folder_filter")
				new_dr("folder_class") = "Folder"
				new_dr.EndEdit()

				Dim ned As New FolderNavigationFolderEdit
				ned.Database = GetDatabase
				ned.ImagesNavFolders = m_navigationcontrol.ImagesNavFolders
				ned.FolderRow = new_dr

				' Nothing is written when the dialog is cancelled.
				If ned.ShowDialog = DialogResult.OK Then
					Dim strFolderFilterCheck As String = ""
					If ned.cmbFolderFilter.CheckedValues IsNot Nothing Then
						Dim lst As New ArrayList
						lst.AddRange(ned.cmbFolderFilter.CheckedValues)
						For Each item As Object In lst
							If strFolderFilterCheck.Length > 0 Then
								strFolderFilterCheck &= ";"
							End If
							strFolderFilterCheck &= item.ToString
						Next
					End If
					' An empty filter is stored as "x", which FormattingRow skips when it builds
					' the display text. An empty schema list is sent as an empty string.
					If strFolderFilterCheck.Trim.Length = 0 Then
						' wenn leer, dann stellvertreter "x" eintragen
						strFolderFilterCheck = "x"
					End If

					Dim strFolderSchemaCheck As String = ""
					If ned.cmbFolderSchema.CheckedValues IsNot Nothing Then
						Dim lst As New ArrayList
						lst.AddRange(ned.cmbFolderSchema.CheckedValues)
						For Each item As Object In lst
							If strFolderSchemaCheck.Length > 0 Then
								strFolderSchemaCheck &= ";"
							End If
							strFolderSchemaCheck &= item.ToString
						Next
					End If

					' Builds "key=value" for parameter rows that have a value and a bare key for
					' rows that do not; for example, rows (a,"1") and (b,"") give "a=1;b".
					Dim strFolderParamsCheck As String = ""
					For Each row As GridEXRow In ned.gridParams.GetDataRows
						Dim key As String = Conv.ToString(row.Cells("key").Value, "")
						Dim value As String = Conv.ToString(row.Cells("value").Value, "")

						If value.Trim.Length > 0 Then
							If strFolderParamsCheck.Length > 0 Then strFolderParamsCheck &= ";"
							strFolderParamsCheck &= key.Trim & "=" & value.Trim
						Else
							If strFolderParamsCheck.Length > 0 Then strFolderParamsCheck &= ";"
							strFolderParamsCheck &= key.Trim
						End If
					Next

					' The arguments are positional. The enabled flag is inverted, so a checked box
					' sends 0 and an unchecked box sends 1.
					GetDatabase.ExecuteProcedure("cerp_admin.xupd_navtree",
												 {new_dr("id"),
												 new_dr("folder_parentid"),
												 ned.txtFolderTitle.Text,
												 ned.txtFolderKey.Text,
												 ned.txtFolderClass.Text,
												 Conv.ToInteger(ned.cmbIcon.SelectedValue, 0),
												 strFolderFilterCheck,
												 strFolderParamsCheck,
												 If(ned.chkIsEnabled.Checked, 0, 1),
												 new_dr("sorter"),
												 strFolderSchemaCheck,
												 ned.txtFolderDescription.Text})
					ShowData()
				End If
				' The dialog is disposed whether it was confirmed or cancelled.
				ned.Dispose()

			' The copy becomes a sibling of the source: it gets the same parent, the source's
			' sorter plus 1, " (Kopie)" added to the title and "-1" added to the key. For example,
			' key "orders" becomes "orders-1".
			Case "folder_copy"
				If m_navigationcontrol.gridFolders.IsRecord Then
					Dim id As Integer = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)

					' dont copy root
					If id = 0 Then
						MessageBox.ShowWarning("Der Stammordner kann nicht kopiert werden.", "Warnung")
					Else
						' insert below current row
						Dim dr_parent As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)

						Dim new_dr As DataRow = m_ds.Dataset.Tables(0).NewRow
						new_dr.BeginEdit()
						new_dr("id") = -1
						new_dr("sorter") = Conv.ToInteger(dr_parent("sorter"), 0) + 1
						new_dr("folder_title") = Conv.ToString(dr_parent("folder_title"), "") & " (Kopie)"
						new_dr("folder_description") = dr_parent("folder_description")
						new_dr("folder_icon") = dr_parent("folder_icon")
						new_dr("folder_parentid") = dr_parent("folder_parentid")
						new_dr("folder_schema") = dr_parent("folder_schema")
						new_dr("folder_filter") = dr_parent("folder_filter")
						new_dr("folder_class") = dr_parent("folder_class")
						new_dr("folder_key") = Conv.ToString(dr_parent("folder_key"), "") & "-1"
						new_dr("folder_params") = dr_parent("folder_params")
						new_dr.EndEdit()

						Dim ned As New FolderNavigationFolderEdit
						ned.Database = GetDatabase
						ned.ImagesNavFolders = m_navigationcontrol.ImagesNavFolders
						ned.FolderRow = new_dr

						If ned.ShowDialog = DialogResult.OK Then
							Dim strFolderFilterCheck As String = ""
							If ned.cmbFolderFilter.CheckedValues IsNot Nothing Then
								Dim lst As New ArrayList
								lst.AddRange(ned.cmbFolderFilter.CheckedValues)
								For Each item As Object In lst
									If strFolderFilterCheck.Length > 0 Then
										strFolderFilterCheck &= ";"
									End If
									strFolderFilterCheck &= item.ToString
								Next
							End If
							If strFolderFilterCheck.Trim.Length = 0 Then
								' wenn leer, dann stellvertreter "x" eintragen
								strFolderFilterCheck = "x"
							End If

							Dim strFolderSchemaCheck As String = ""
							If ned.cmbFolderSchema.CheckedValues IsNot Nothing Then
								Dim lst As New ArrayList
								lst.AddRange(ned.cmbFolderSchema.CheckedValues)
								For Each item As Object In lst
									If strFolderSchemaCheck.Length > 0 Then
										strFolderSchemaCheck &= ";"
									End If
									strFolderSchemaCheck &= item.ToString
								Next
							End If

							Dim strFolderParamsCheck As String = ""
							For Each row As GridEXRow In ned.gridParams.GetDataRows
								Dim key As String = Conv.ToString(row.Cells("key").Value, "")
								Dim value As String = Conv.ToString(row.Cells("value").Value, "")

								If value.Trim.Length > 0 Then
									If strFolderParamsCheck.Length > 0 Then strFolderParamsCheck &= ";"
									strFolderParamsCheck &= key.Trim & "=" & value.Trim
								Else
									If strFolderParamsCheck.Length > 0 Then strFolderParamsCheck &= ";"
									strFolderParamsCheck &= key.Trim
								End If
							Next

							GetDatabase.ExecuteProcedure("cerp_admin.xupd_navtree",
														 {new_dr("id"),
														 new_dr("folder_parentid"),
														 ned.txtFolderTitle.Text,
														 ned.txtFolderKey.Text,
														 ned.txtFolderClass.Text,
														 Conv.ToInteger(ned.cmbIcon.SelectedValue, 0),
														 strFolderFilterCheck,
														 strFolderParamsCheck,
														 If(ned.chkIsEnabled.Checked, 0, 1),
														 new_dr("sorter"),
														 strFolderSchemaCheck,
														 ned.txtFolderDescription.Text})
							ShowData()
						End If
						ned.Dispose()
					End If
				End If

			' The dialog gets the existing row from m_ds itself, not a detached copy.
			Case "folder_edit"
				If m_navigationcontrol.gridFolders.IsRecord Then
					Dim id As Integer = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)

					' dont edit root
					If id = 0 Then
						MessageBox.ShowWarning("Der Stammordner kann nicht bearbeitet werden.", "Warnung")
					Else
						Dim dr As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)

						Dim ned As New FolderNavigationFolderEdit
						ned.Database = GetDatabase
						ned.ImagesNavFolders = m_navigationcontrol.ImagesNavFolders
						ned.FolderRow = dr

						If ned.ShowDialog = DialogResult.OK Then
							Dim strFolderFilterCheck As String = ""
							If ned.cmbFolderFilter.CheckedValues IsNot Nothing Then
								Dim lst As New ArrayList
								lst.AddRange(ned.cmbFolderFilter.CheckedValues)
								For Each item As Object In lst
									If strFolderFilterCheck.Length > 0 Then
										strFolderFilterCheck &= ";"
									End If
									strFolderFilterCheck &= item.ToString
								Next
							End If
							If strFolderFilterCheck.Trim.Length = 0 Then
								' wenn leer, dann stellvertreter "x" eintragen
								strFolderFilterCheck = "x"
							End If

							Dim strFolderSchemaCheck As String = ""
							If ned.cmbFolderSchema.CheckedValues IsNot Nothing Then
								Dim lst As New ArrayList
								lst.AddRange(ned.cmbFolderSchema.CheckedValues)
								For Each item As Object In lst
									If strFolderSchemaCheck.Length > 0 Then
										strFolderSchemaCheck &= ";"
									End If
									strFolderSchemaCheck &= item.ToString
								Next
							End If

							Dim strFolderParamsCheck As String = ""
							For Each row As GridEXRow In ned.gridParams.GetDataRows
								Dim key As String = Conv.ToString(row.Cells("key").Value, "")
								Dim value As String = Conv.ToString(row.Cells("value").Value, "")

								If value.Trim.Length > 0 Then
									If strFolderParamsCheck.Length > 0 Then strFolderParamsCheck &= ";"
									strFolderParamsCheck &= key.Trim & "=" & value.Trim
								Else
									If strFolderParamsCheck.Length > 0 Then strFolderParamsCheck &= ";"
									strFolderParamsCheck &= key.Trim
								End If
							Next

							' Unlike insert and copy, this call sends DBNull for the parent id and
							' the sorter instead of the row's values; position changes go through
							' FolderMove and FolderMoveInto.
							GetDatabase.ExecuteProcedure("cerp_admin.xupd_navtree",
														 {dr("id"),
														 DBNull.Value,
														 ned.txtFolderTitle.Text,
														 ned.txtFolderKey.Text,
														 ned.txtFolderClass.Text,
														 Conv.ToInteger(ned.cmbIcon.SelectedValue, 0),
														 strFolderFilterCheck,
														 strFolderParamsCheck,
														 If(ned.chkIsEnabled.Checked, 0, 1),
														 DBNull.Value,
														 strFolderSchemaCheck,
														 ned.txtFolderDescription.Text})
							ShowData()
						End If
						ned.Dispose()
					End If
				End If

			' There is no IsRecord check. FolderMove's result is ignored, so moving the first
			' folder of a level up (or the last one down) does nothing and shows no message.
			Case "move_up"
				Dim id As Integer = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)

				' dont move root
				If id = 0 Then
					MessageBox.ShowWarning("Der Stammordner kann nicht verschoben werden.", "Warnung")
				Else
					FolderMove(id, FolderMoveDirections.Up)
				End If

			Case "move_down"
				Dim id As Integer = Conv.ToInteger(m_navigationcontrol.gridFolders.GetRow.Cells("id").Value, 0)

				' dont move root
				If id = 0 Then
					MessageBox.ShowWarning("Der Stammordner kann nicht verschoben werden.", "Warnung")
				Else
					FolderMove(id, FolderMoveDirections.Down)
				End If

			Case Else
				MyBase.ExecuteCommand(cmd)

		End Select
	End Sub

#Region " Verschieben von Ordnern "

	''' <summary>
	''' Gives the folder the target as its new parent, with a sorter one above the target's; for
	''' example, a target with sorter 5 gives the moved folder sorter 6. The command string is built
	''' only from integers.
	''' </summary>
	Public Sub FolderMoveInto(id As Integer, targetid As Integer)

		' insert below targetid
		Dim dr_parent As DataRow = m_ds.GetFirstTableRow("id=" & targetid.ToString)
		Dim targetsorter As Integer = Conv.ToInteger(dr_parent("sorter"), 0) + 1

		GetDatabase.ExecuteCommand("cerp_admin.xupd_navtree @id=" & id.ToString & ",@folder_parentid=" & targetid.ToString & ",@sorter=" & targetsorter.ToString)

		m_selectid = id
		ShowData()

	End Sub


	Public Enum FolderMoveDirections
		Up = 1
		Down = 2
	End Enum

	''' <summary>
	''' Returns False without touching the database when the folder is already first (for Up) or
	''' last (for Down) on its level. Otherwise it sends a new sorter, reloads with the folder
	''' selected and returns True.
	''' </summary>
	Public Function FolderMove(ByVal id As Integer, ByVal direction As FolderMoveDirections) As Boolean

		' verschieben nicht möglich, wenn eines der ausnahmeatribute zutrifft

		If direction = FolderMoveDirections.Up Then
			' nach oben
			If IsFirstFolderOfLevel(id) Then
				' nicht möglich
				Return False
			End If
		Else
			' nach unten
			If IsLastFolderOfLevel(id) Then
				' nicht möglich
				Return False
			End If
		End If

		' folder-row holen
		Dim dr_folder As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)
		Dim mysorter As Integer = Conv.ToInteger(dr_folder("sorter"), 0)


		Select Case direction
			Case FolderMoveDirections.Up
				' sorter vom vorgänger suchen und nehmen
				Dim dr2 As DataRow = GetPreviousFolderRowSameLevel(id)
				Debug.Assert(dr2 IsNot Nothing)
				' Takes the predecessor's sorter as it is rather than swapping the two values; for
				' example, my sorter 7 and a previous sibling's sorter 3 give the new sorter 3.
				mysorter = Conv.ToInteger(dr2("sorter"), 0)

			Case FolderMoveDirections.Down
				' sorter vom nachfolger suchen und nehmen
				Dim dr2 As DataRow = GetNextFolderRowSameLevel(id)
				Debug.Assert(dr2 IsNot Nothing)

				' suche auch die kinder vom nachfolger
				Dim drkind As DataRow = GetLastRowOfGroup(dr2)

				' sorter um eins erhöhen
				mysorter = Conv.ToInteger(drkind("sorter"), 0) + 1

		End Select

		' verschieben
		GetDatabase.ExecuteCommand("cerp_admin.xupd_navtree @id=" & id.ToString & ",@sorter=" & mysorter.ToString)

		' liste neu laden
		m_selectid = id
		ShowData()

		Return True
	End Function

	''' <summary>
	''' A null parent counts as 0. The check compares object references, which works because the row
	''' and the selected siblings both come from the same table in m_ds.
	''' </summary>
	Protected Function IsFirstFolderOfLevel(ByVal id As Integer) As Boolean

		' holt das erste kind in diesem level
		' und schaut, ob es sich selbst ist

		Dim dr As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)
		Dim parent_id As Integer = Conv.ToInteger(dr("folder_parentid"), 0)

		' hole alle Folder des Bereichs, aufsteigend nach sorter
		Dim allrows() As DataRow = m_ds.GetFirstTableSelect("folder_parentid=" & parent_id.ToString, "sorter")
		Debug.Assert(allrows.Length > 0)

		' wenn der erste das selbe objekt ist können wir nicht weiter nach oben verschieben
		Return allrows(0) Is dr

	End Function

	''' <summary>
	''' The same as IsFirstFolderOfLevel, but the siblings are sorted by descending sorter, so the
	''' first row in the result is the last folder of the level.
	''' </summary>
	Protected Function IsLastFolderOfLevel(ByVal id As Integer) As Boolean

		' holt das letzte kind in diesem level
		' und schaut, ob es sich selbst ist

		Dim dr As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)
		Dim parent_id As Integer = Conv.ToInteger(dr("folder_parentid"), 0)

		' hole alle Folder des Bereichs, absteigend nach sorter
		Dim allrows() As DataRow = m_ds.GetFirstTableSelect("folder_parentid=" & parent_id.ToString, "sorter desc")
		Debug.Assert(allrows.Length > 0)

		' wenn der erste das selbe objekt ist können wir nicht weiter nach unten verschieben
		Return allrows(0) Is dr

	End Function

	Protected Function GetNextFolderRowSameLevel(ByVal id As Integer) As DataRow
		Dim dr As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)

		Return GetNextFolderRowSameLevel(dr)
	End Function

	''' <summary>
	''' Returns the sibling with the smallest sorter strictly greater than this row's, or Nothing. A
	''' sibling with an equal sorter is never found.
	''' </summary>
	Protected Function GetNextFolderRowSameLevel(ByVal row As DataRow) As DataRow

		Dim mysorter As Integer = Conv.ToInteger(row("sorter"), 0)
		Dim parent_id As Integer = Conv.ToInteger(row("folder_parentid"), 0)

		' suche nach nachfolgern
		Dim allrows() As DataRow = m_ds.GetFirstTableSelect("folder_parentid=" & parent_id.ToString & " and sorter>" & mysorter.ToString, "sorter")
		If allrows.Length = 0 Then
			Return Nothing
		End If

		' erster vom nachfolgern ist der nächste
		Return allrows(0)
	End Function

	Protected Function GetPreviousFolderRowSameLevel(ByVal id As Integer) As DataRow
		Dim dr As DataRow = m_ds.GetFirstTableRow("id=" & id.ToString)

		Return GetPreviousFolderRowSameLevel(dr)

	End Function

	''' <summary>
	''' Returns the sibling with the largest sorter strictly less than this row's, or Nothing when
	''' none exists.
	''' </summary>
	Protected Function GetPreviousFolderRowSameLevel(ByVal row As DataRow) As DataRow

		Dim mysorter As Integer = Conv.ToInteger(row("sorter"), 0)
		Dim parent_id As Integer = Conv.ToInteger(row("folder_parentid"), 0)

		' suche nach vorgängern
		Dim allrows() As DataRow = m_ds.GetFirstTableSelect("folder_parentid=" & parent_id.ToString & " and sorter<" & mysorter.ToString, "sorter desc")
		If allrows.Length = 0 Then
			Return Nothing
		End If

		' letzter bei den vorgängern ist der nächste
		Return allrows(0)

	End Function

	''' <summary>
	''' Recursively follows the child with the highest sorter down to a leaf, and returns the row
	''' itself when it has no children. For example, A with children B (5) and C (8), where C has
	''' child D (9), returns D.
	''' </summary>
	Public Function GetLastRowOfGroup(ByVal row As DataRow) As DataRow

		' gibt das letzte kind eines Knotens zurück

		Dim id As Integer = Conv.ToInteger(row("id"), 0)

		' hole alle kinder
		Dim allrows() As DataRow = m_ds.GetFirstTableSelect("folder_parentid=" & id.ToString, "sorter desc")
		If allrows.Length = 0 Then
			Return row
		Else
			Return GetLastRowOfGroup(allrows(0))
		End If

	End Function

#End Region


End Class

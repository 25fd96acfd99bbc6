' Shows two grid views of user administration data. The first lists user records and looks up each
' user's login state in a log table. It paints the integer-stored colour column itself and opens
' an edit dialog for the selected user. The second lists a login overview per user, and its rows
' expand to log entries that are built on demand. Both follow the base lifecycle: OnCreateControls
' defines columns, ReadData fills m_ds_master, and ReadDataFinished binds the grid. The row and
' child-list handlers read m_ds_master, so they need ReadData to have run first.
Imports System.Drawing.Drawing2D
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX


''' <summary>
''' User list whose rows combine the cerpuser table with the log_overview table loaded alongside it.
''' </summary>
Public Class FolderListDatabaseContentUser
	Inherits FolderList

	''' <summary>
	''' Extra menu whose command manager and ribbon are merged into the base menu; its clicks go
	''' through ExecuteCommand.
	''' </summary>
	Protected WithEvents m_menulistuser As uiMenuListDatabaseContentUser


	Public Sub New(Parameters As SortedList, FolderFilter As String)
		MyBase.New(Parameters, FolderFilter)
	End Sub
	Protected Overrides Sub OnCreateControls()
		MyBase.OnCreateControls()

		' Menü:
		'
		m_menulistuser = New uiMenuListDatabaseContentUser
		' Adds "startnewuser" to the grid context menu; OnExecuteCommand handles it by showing a
		' warning only.
		AddMenuCommand(m_menulist.CommandManager.ContextMenus("cmGridItems"), "startnewuser", "Neuer Benutzer", 0)
		m_menulist.CommandManager.MergeCommandManager(m_menulistuser.CommandManager)
		m_menulist.Ribbon.MergeRibbon(m_menulistuser.Ribbon)

		' Grid Einstellungen:
		'
		With m_List
			' Als erstes sollte ein versteckte Spalte immer die ID des DS enthalten
			.AddSystemColumn("id", "")

			' Unbound column; its value is composed in List_LoadingRow from the hidden username
			' and username_first columns added below.
			With .AddColumnEx("displayname", "Voller Name", 100)
				.ColumnType = ColumnType.Image
				.BoundMode = ColumnBoundMode.Unbound
				.Image = My.Resources.png_16_man_blue
			End With
			.AddColumnEx("usersystemname", "Anmeldename", 100)

			.AddColumnEx("userposition", "Position", 100)
			.AddColumnEx("userphone", "Telefon", 100)
			.AddColumnEx("usermail", "E-Mail", 100)
			' The tag "color-int" is the marker that both List_FormattingRow and
			' Handler_DrawGridArea look for; custom owner-draw mode lets Handler_DrawGridArea
			' paint the cell.
			With .AddColumnEx("color", "Farbe", 100)
				.Tag = "color-int"
				.OwnerDrawnMode = ColumnOwnerDrawnMode.Custom
				.OwnerDrawnMode = ColumnOwnerDrawnMode.Custom
			End With
			With .AddColumnEx("disabled", "Status", 100)
			End With
			With .AddColumnEx("culturecode_ui", "Kultur (UI)", 50)
				.CompareTarget = ColumnCompareTarget.Text
			End With
			With .AddColumnEx("culturecode_currency", "Kultur (Währung)", 50)
				.CompareTarget = ColumnCompareTarget.Text
			End With
			' Text and image are set per row in List_FormattingRow; CompareTarget Text makes
			' sorting follow the shown text (Online, Offline, Keine Daten).
			With .AddColumnEx("status_loggedin", "Anmeldestatus", 100)
				.ColumnType = Janus.Windows.GridEX.ColumnType.Image
				.CompareTarget = ColumnCompareTarget.Text
			End With


			.AddSystemColumn("username", "")
			.AddSystemColumn("username_first", "")
		End With
	End Sub

	Public Overrides Sub ReadData()
		MyBase.ReadData()

		Memory.DisposeObject(m_ds_master)
		' Any previous data object is disposed before this one replaces it. It loads the user
		' table keyed by id, plus a stored procedure whose two result tables are named
		' log_overview and log_details.
		m_ds_master = New CERPSqlDataObject(GetDatabase, GetDatabase.ConnectionString, "user")
		m_ds_master.AddQuery("select * from cerp_admin.cerpuser", "id", New String() {"user"})
		m_ds_master.AddQuery("cerp_admin.xsel_log_userinfo", "", New String() {"log_overview", "log_details"})
		m_ds_master.Open()
	End Sub
	Public Overrides Sub ReadDataFinished()
		MyBase.ReadDataFinished()

		' After binding, SelectPrevious reselects the row whose id was selected before the reload.
		m_List.SetDataBinding(m_ds_master.Dataset, "user")
		SelectPrevious(m_ds_master.Dataset, "id")
	End Sub

	Protected Overrides Sub List_FormattingRow(sender As Object, e As RowLoadEventArgs)
		MyBase.List_FormattingRow(sender, e)

		' Only the displayed text changes; the cell value stays DBNull.
		If IsDBNull(e.Row.Cells("culturecode_ui").Value) Then
			e.Row.Cells("culturecode_ui").Text = "(Standard)"
		End If
		If IsDBNull(e.Row.Cells("culturecode_currency").Value) Then
			e.Row.Cells("culturecode_currency").Text = "(Standard)"
		End If

		'Anmeldestatus
		Dim usersysname As String = e.Row.Cells("usersystemname").Value.ToString
		' Single quotes are doubled so the name stays a valid filter literal, e.g. O'Hara becomes
		' 'O''Hara'. Only the first matching log row decides the status.
		Dim rows() As DataRow = m_ds_master.GetTableSelect("log_overview", "usersysname='" & usersysname.Replace("'", "''") & "'")
		If rows.Length > 0 Then
			If Conv.ToBool(rows(0)("status_loggedin"), False) Then
				e.Row.Cells("status_loggedin").Text = "Online"
				e.Row.Cells("status_loggedin").Image = My.Resources.png_16_point_green2
			Else
				e.Row.Cells("status_loggedin").Text = "Offline"
				e.Row.Cells("status_loggedin").Image = My.Resources.png_16_point_red2
			End If
		Else
			e.Row.Cells("status_loggedin").Text = "Keine Daten"
			e.Row.Cells("status_loggedin").Image = My.Resources.png_16_point_gray_light
		End If

		' Only the value 1 counts as inactive; null or unconvertible values fall back to 0 and
		' show "Aktive".
		If Conv.ToInteger(e.Row.Cells("disabled").Value, 0) <> 1 Then
			e.Row.Cells("disabled").Text = "Aktive"
		Else
			e.Row.Cells("disabled").Text = "Inaktiv"
		End If

		Dim tag_field As String
		' The tag part before ":" selects the handling, e.g. a tag "color-int:x" is treated as
		' "color-int"; tags without a handled prefix are skipped.
		For Each col As GridEXColumn In e.Row.Table.Columns
			tag_field = Conv.ToString(col.Tag, "")
			If tag_field.Contains(":") Then
				tag_field = tag_field.Substring(0, tag_field.IndexOf(":"))
			End If

			Select Case tag_field
				Case "color-int"
					Dim format_style As GridEXFormatStyle = e.Row.Cells(col).FormatStyle
					' An existing cell style is reused, otherwise a new one is assigned.
					If format_style Is Nothing Then format_style = New GridEXFormatStyle
					If Not IsDBNull(e.Row.Cells(col).Value) Then
						Dim RGBAInt As Integer = Conv.ToInteger(e.Row.Cells(col).Value, 0)
						Dim BackColor As Color = Color.FromArgb(RGBAInt)
						' The alpha byte of the stored integer is replaced by 255, so a stored
						' 0x00FF0000 becomes opaque red rather than transparent.
						BackColor = Color.FromArgb(255, BackColor.R, BackColor.G, BackColor.B)
						format_style.BackColor = BackColor
						e.Row.Cells(col).FormatStyle = format_style
					Else
						' Color.Empty clears the back colour so a reused style does not keep a
						' colour from before.
						format_style.BackColor = Color.Empty
						e.Row.Cells(col).FormatStyle = format_style
					End If
			End Select
		Next
	End Sub
	Protected Overrides Sub List_LoadingRow(sender As Object, e As RowLoadEventArgs)
		MyBase.List_LoadingRow(sender, e)

		' Builds "surname, first name" with both parts trimmed: " X " and "Y" give "X, Y". An
		' empty surname gives just "Y", and an empty first name gives just "X" without a comma.
		Dim username As String = Conv.ToString(e.Row.Cells("username").Value, "")
		Dim username_first As String = Conv.ToString(e.Row.Cells("username_first").Value, "")
		Dim username_full As String = username.Trim()
		If username_first.Trim().Length > 0 Then
			If username_full.Length > 0 Then username_full += ", "
			username_full += username_first.Trim()
		End If
		e.Row.Cells("displayname").Value = username_full
	End Sub
	' Liste -> Kommandos
	'
	Private Sub m_menulistuser_OnCommandClicked(cmd As String) Handles m_menulistuser.OnCommandClicked
		' Clicks are ignored while m_menulockupdate is set.
		If m_menulockupdate Then Return
		ExecuteCommand(cmd)
	End Sub
	Protected Overrides Sub OnExecuteCommand(cmd As String)
		MyBase.OnExecuteCommand(cmd)

		Select Case cmd
			Case "starteditopen"
				' Runs only when the current grid row is a data record.
				If m_List.IsRecord Then
					Dim id As Integer = Conv.ToInteger(m_List.GetRow.Cells("id").Value, 0)
					Dim usersystemname As String = Conv.ToString(m_List.GetRow.Cells("usersystemname").Value, "")

					' A separate data object for the dialog holds the user row by id, the user's
					' roles from a stored procedure (quotes doubled as in the filter above), the
					' user's cost-center assignments and the full cost-center list.
					Dim ds As New CERPSqlDataObject(GetDatabase, GetDatabase.ConnectionString, "user")
					ds.AddQuery("select * from cerp_admin.cerpuser where id=" & id.ToString, "id", New String() {"user"}, "user", True)
					ds.AddQuery("exec [cerp_userconf].[xsel_valuelist_user_roles] '" & usersystemname.Replace("'", "''") & "'", "id", New String() {"user_roles"}, "user_roles", True)
					ds.AddQuery("select * from cerp_admin.cerpuser_costcenters where userid=" & id.ToString & ";select * from cerp_admin.costcenters", "id", New String() {"user_costcenters", "costcenters"}, "user_costcenters", True)
					ds.Open()

					Dim usersettings As New WinUser
					usersettings.Database = GetDatabase()
					usersettings.UserData = ds

					' ds.Update and the list refresh via ShowData happen only on OK; ds is
					' disposed whichever result the dialog returns.
					If usersettings.ShowDialog(My.Application.WinMain) = Windows.Forms.DialogResult.OK Then
						ds.Update()
						ShowData()
					End If
					Memory.DisposeObject(ds)
				End If

			Case "startnewuser"
				Quavitix.CERP.LibSystem.MessageBox.ShowWarning("Das Erstellen neuer Benutzerdatensätze ist aktuell noch nicht möglich." & vbNewLine & "Wenn sich ein Benutzer das erste Mal an DispoCalc anmeldet, wird automatisch für ihn ein Benutzerdatensatz erzeugt.", "Warnung")
		End Select
	End Sub

	Protected Overrides Sub Handler_DrawGridArea(sender As Object, e As DrawGridAreaEventArgs)
		MyBase.Handler_DrawGridArea(sender, e)

		' Paints cells whose column tag equals "color-int" exactly. Unlike List_FormattingRow,
		' this check does not strip a ":" suffix. Setting e.Handled in both branches suppresses
		' the grid's default cell drawing.
		If e.GridArea = OwnerDrawnArea.Cell Then
			If Conv.ToString(e.Column.Tag, "") = "color-int" Then
				' Zeichen-Routine für die Spalte "Kalenderfarbe"
				'
				If IsDBNull(e.Row.Cells(e.Column).Value) Then
					' 'keine Farbe' ausgeben
					e.Graphics.DrawString("keine Farbe", My.Application.FontDefault8, Brushes.DarkGray, New Point(e.Bounds.X + 2, e.Bounds.Y + 4))

					e.Handled = True
				Else
					' Same alpha handling as in List_FormattingRow, so the swatch is always
					' opaque.
					Dim RGBAInt As Integer = Conv.ToInteger(e.Row.Cells(e.Column).Value, 0)
					Dim BackColor As Color = Color.FromArgb(RGBAInt)
					BackColor = Color.FromArgb(255, BackColor.R, BackColor.G, BackColor.B)

					Dim bounds As New Rectangle(e.Bounds.Location.X, e.Bounds.Location.Y, e.Bounds.Width, e.Bounds.Height)
					' Shrinks the cell by 4 pixels per side, then rect1 drops one more pixel of
					' width and height: a 100x20 cell gives a 91x11 swatch starting at X+4, Y+4.
					bounds.Inflate(New Size(-4, -4))
					Dim rect1 As New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
					' Both points share an X, so the gradient runs vertically from the colour down
					' to its brightness-modified version (factor 0.8).
					Using gradientBrush As New LinearGradientBrush(New PointF(rect1.X - 1, rect1.Y - 1), New PointF(rect1.X - 1, rect1.Y + rect1.Height), BackColor, RGBHSL.ModifyBrightness(BackColor, 0.8))
						e.Graphics.FillRectangle(gradientBrush, rect1)
					End Using

					e.Handled = True
				End If

			End If
		End If
	End Sub
End Class

''' <summary>
''' Login statistics: one root row per user from log_overview, expandable into that user's log
''' entries.
''' </summary>
Public Class FolderListDatabaseContentUserLoginStatistics
	Inherits FolderList

	Public Sub New(Parameters As SortedList, FolderFilter As String)
		MyBase.New(Parameters, FolderFilter)
	End Sub
	Protected Overrides Sub OnCreateControls()
		MyBase.OnCreateControls()

		' Grid Einstellungen:
		With m_List
			With .AddColumnEx("username", "Benutzer", 200)
				.Image = My.Resources.png_16_man_blue
			End With

			.AddColumnEx("usersysname", "Anmeldename", 200)
			.AddColumnEx("duration", "Anmeldedauer", 200)
			With .AddColumnEx("status_loggedin", "Anmeldestatus", 100)
				.CompareTarget = ColumnCompareTarget.Text
			End With
		End With

		' Child table for the expanded rows; its rows are not bound to a data member but supplied
		' by List_GetChildList.
		Dim tableChild As New GridEXTable
		Dim col2 As GridEXColumn
		col2 = tableChild.Columns.Add("username", ColumnType.Text)
		col2.Visible = False
		col2 = tableChild.Columns.Add("clientname", ColumnType.Text)
		col2.Caption = "Arbeitsstation"
		col2 = tableChild.Columns.Add("date_login", ColumnType.Text)
		col2.Caption = "Anmeldung am"
		col2 = tableChild.Columns.Add("date_logout", ColumnType.Text)
		col2.Caption = "Abmeldung am"
		col2.CompareTarget = ColumnCompareTarget.Text
		col2 = tableChild.Columns.Add("duration", ColumnType.Text)
		col2.Caption = "Anmeldedauer"
		tableChild.RowHeight = 21
		tableChild.AllowEdit = InheritableBoolean.False
		m_List.RootTable.ChildTables.Add(tableChild)

		m_List.Hierarchical = True
		' SingleExpanding lets only one parent row be expanded at a time.
		m_List.RootTable.HierarchicalMode = HierarchicalMode.SingleExpanding
	End Sub
	Protected Overrides Sub List_GetChildList(sender As Object, e As GetChildListEventArgs)
		MyBase.List_GetChildList(sender, e)

		Dim dsLogInfos As New DataTable
		dsLogInfos.Columns.Add(New DataColumn("usersysname"))
		dsLogInfos.Columns.Add(New DataColumn("clientname"))
		dsLogInfos.Columns.Add(New DataColumn("date_login"))
		dsLogInfos.Columns.Add(New DataColumn("date_logout"))
		dsLogInfos.Columns.Add(New DataColumn("duration"))

		' Takes table index 1 of the data object, the second table requested in ReadData, filtered
		' by the parent's usersysname with quotes doubled. A new DataTable holding copies of these
		' rows is built on each call.
		Dim rows_details() As DataRow = m_ds_master.GetTableSelect(1, "usersysname='" & e.ParentRow.Cells("usersysname").Value.ToString.Replace("'", "''") & "'")
		For Each row As DataRow In rows_details
			Dim newrow As DataRow = dsLogInfos.NewRow
			newrow.BeginEdit()
			newrow("usersysname") = row("usersysname")
			newrow("clientname") = row("clientname")
			newrow("date_login") = row("date_login")
			newrow("date_logout") = row("date_logout")
			newrow("duration") = row("duration")
			newrow.EndEdit()
			dsLogInfos.Rows.Add(newrow)
		Next

		e.ChildList = dsLogInfos
	End Sub

	Public Overrides Sub ReadData()
		MyBase.ReadData()

		Memory.DisposeObject(m_ds_master)
		' Loads both log tables in one call instead of the AddQuery/Open sequence used by the user
		' list.
		m_ds_master = GetDatabase.GetData("cerp_admin.xsel_log_userinfo", New String() {"log_overview", "log_details"}, "Datenobjekt")
	End Sub
	Public Overrides Sub ReadDataFinished()
		MyBase.ReadDataFinished()

		' Unlike the user list, the previous selection is not restored after binding.
		m_List.SetDataBinding(m_ds_master.Dataset, "log_overview")
	End Sub

	Protected Overrides Sub List_FormattingRow(sender As Object, e As RowLoadEventArgs)
		MyBase.List_FormattingRow(sender, e)

		' Root records get the Online/Offline text and icon. Every other row, such as an expanded
		' log entry, shows "aktuell online" when it has no logout date.
		If e.Row.Table Is m_List.RootTable AndAlso e.Row.RowType = RowType.Record Then
			If Conv.ToBool(e.Row.Cells("status_loggedin").Value, False) Then
				e.Row.Cells("status_loggedin").Text = "Online"
				e.Row.Cells("status_loggedin").Image = My.Resources.png_16_point_green2
			Else
				e.Row.Cells("status_loggedin").Text = "Offline"
				e.Row.Cells("status_loggedin").Image = My.Resources.png_16_point_red2
			End If
		Else
			'Anmeldung
			If IsDBNull(e.Row.Cells("date_logout").Value) Then
				e.Row.Cells("date_logout").Text = "aktuell online"
			End If
		End If
	End Sub

End Class

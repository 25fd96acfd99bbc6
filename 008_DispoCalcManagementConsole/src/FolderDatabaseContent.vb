''' <summary>
''' Overview folder for the content database: server, edition, database, version, the sysadmin state of the
''' login and the users signed in now, with the page's two maintenance commands.
''' </summary>
Public Class FolderDatabaseContent
	Inherits Folder

	''' <summary>
	''' Created in OnCreateControls, placed in Client1 by SetInterface, filled in ReadDataFinished
	''' and disposed in OnDisposeControls. WithEvents lets its ExecuteCommand event reach
	''' m_overview_ExecuteCommand.
	''' </summary>
	Private WithEvents m_overview As FolderDatabaseContentOverview
	''' <summary>
	''' The one row of the server-property query in ReadData, released in OnDisposeDataResources.
	''' </summary>
	Private m_server As CERPSqlDataObject
	''' <summary>
	''' Result of the login procedure, with its tables named log_overview and log_details; only
	''' log_overview is shown on this page.
	''' </summary>
	Private m_logins As CERPSqlDataObject

	Public Sub New(ByVal Parameters As SortedList, ByVal folderfilter As String)
		MyBase.New(Parameters, folderfilter)
	End Sub

	Protected Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
		MyBase.OnSetAppearance(bDontStyle)
		Quavitix.CERP.LibSystem.CERPAppearance.Set(m_overview, False)
	End Sub

	Protected Overrides Sub SetInterface()

		With m_MainUserInterface
			.InterfaceAdd(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, m_overview)
			.InterfaceCaption(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Content, FolderTitle)
			' A "clienttitle" parameter overrides the Client1 caption; without it, both captions
			' are the folder title.
			.InterfaceCaption(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, _
				If(Parameters.ContainsKey("clienttitle"), Parameters("clienttitle").ToString, FolderTitle))
			.InterfaceStatus(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, True)
		End With
	End Sub

	Protected Overrides Sub OnCreateControls()
		MyBase.OnCreateControls()

		m_overview = New FolderDatabaseContentOverview()
		' Stays blank until ReadDataFinished fills in the database title.
		m_overview.lblOrganisationName.Text = ""
	End Sub

	''' <summary>
	''' The server's properties and the logins (the data of the login statistics folder), read in the background.
	''' </summary>
	Public Overrides Sub ReadData()
		MyBase.ReadData()

		' A select without FROM always yields exactly one row, which ReadDataFinished reads as
		' Rows(0). The row has no key column, hence NoPrimaryKey. is_srvrolemember gives 1, 0 or
		' NULL.
		m_server = GetDatabase.GetData("select serverproperty('ServerName') as servername, serverproperty('Edition') as edition, is_srvrolemember('sysadmin') as issysadmin", Nothing, "Datenobjekt", NoPrimaryKey:=True)
		m_logins = GetDatabase.GetData("cerp_admin.xsel_log_userinfo", New String() {"log_overview", "log_details"}, "Datenobjekt")
	End Sub

	Public Overrides Sub ReadDataFinished()
		MyBase.ReadDataFinished()

		Dim row As DataRow = m_server.Dataset.Tables(0).Rows(0)
		m_overview.lblOrganisationName.Text = GetDatabase.GetSettingStringValue("system.databasetitle", Nothing, "")
		m_overview.lblServerInstance.Text = row("servername").ToString
		m_overview.lblServerEdition.Text = row("edition").ToString
		m_overview.lblDatabaseName.Text = GetDatabase.DatabaseName
		m_overview.lblDatabaseVersion.Text = "Version " & GetDatabase.DatabaseVersion
		' NULL or any non-number converts to 0 and shows "Nein"; only exactly 1 shows the sysadmin
		' text.
		m_overview.lblDatabaseUserSysAdmin.Text = If(Conv.ToInteger(row("issysadmin"), 0) = 1, "Ja (Mitglied der Serverrolle sysadmin)", "Nein")
		' Only rows with status_loggedin = 1 are shown, ordered by username. For example, three
		' logins of which one is signed in give one grid row.
		m_overview.gridUser.SetDataBinding(New DataView(m_logins.Dataset.Tables("log_overview"), "status_loggedin = 1", "username", DataViewRowState.CurrentRows), "")
	End Sub

	''' <summary>
	''' The page's maintenance commands, each a procedure of the content database.
	''' </summary>
	Private Sub m_overview_ExecuteCommand(cmd As String) Handles m_overview.ExecuteCommand
		' Any command other than "db_freeproccache" runs the index rebuild.
		Dim sp As String = If(cmd = "db_freeproccache", "cerp_admin.adm_sys_freeproccache", "cerp_admin.adm_sys_rebuildindices")
		Try
			' The cursor is reset in both the success path and the error path, since there is no
			' Finally.
			m_overview.Cursor = Cursors.WaitCursor
			GetDatabase.ExecuteCommand(CERPSqlDatabase.GetExecString(sp))
			m_overview.Cursor = Cursors.Default
			Quavitix.CERP.LibSystem.MessageBox.ShowInfo("Der Befehl '" & sp & "' wurde in der Datenbank " & GetDatabase.DatabaseName & " ausgeführt.", "Datenbank-Verwaltungswerkzeuge")
		Catch ex As Exception
			m_overview.Cursor = Cursors.Default
			ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.MessageBox, "Der Befehl '" & sp & "' konnte in der Datenbank nicht ausgeführt werden.", "Fehler", True)
		End Try
	End Sub

	Protected Overrides Sub OnDisposeDataResources()
		MyBase.OnDisposeDataResources()
		Quavitix.CERP.LibSystem.Memory.DisposeObject(m_server)
		Quavitix.CERP.LibSystem.Memory.DisposeObject(m_logins)
	End Sub

	Protected Overrides Sub OnDisposeControls()
		MyBase.OnDisposeControls()
		Quavitix.CERP.LibSystem.Memory.DisposeObject(m_overview)
	End Sub

End Class

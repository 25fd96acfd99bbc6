''' <summary>
''' Shows a database overview panel inside a folder: OnCreateControls builds the panel with blank
''' labels, SetInterface places it in the Client1 area with captions, and ReadDataFinished fills the
''' labels with the stored database title setting (empty when unset) and a fixed type label. The
''' other members style and dispose the panel, all relying on m_overview having been created first.
''' The Client1 caption takes the "clienttitle" parameter when present, otherwise the folder title.
''' </summary>
Public Class FolderDatabaseMaster
	Inherits Folder

	Private m_overview As FolderDatabaseMasterOverview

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
			.InterfaceCaption(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, _
				If(Parameters.ContainsKey("clienttitle"), Parameters("clienttitle").ToString, FolderTitle))
			.InterfaceStatus(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, True)
		End With
	End Sub

	Protected Overrides Sub OnCreateControls()
		MyBase.OnCreateControls()

		m_overview = New FolderDatabaseMasterOverview()
		m_overview.lblOrganisationName.Text = ""
		m_overview.lblOrganisationType.Text = ""
	End Sub

	Public Overrides Sub ReadDataFinished()
		MyBase.ReadDataFinished()

		m_overview.lblOrganisationName.Text = GetDatabase.GetSettingStringValue("system.databasetitle", Nothing, "")
		m_overview.lblOrganisationType.Text = "Gesamtstruktur-Datenbank"
	End Sub

	Protected Overrides Sub OnDisposeControls()
		MyBase.OnDisposeControls()

		Quavitix.CERP.LibSystem.Memory.DisposeObject(m_overview)
	End Sub

End Class

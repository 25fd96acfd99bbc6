' Shows a shutdown panel in the Client1 area during exit; SetExitMessage updates its text, and the
' panel's cancel control logs a warning and ends the process.
Imports Quavitix.CERP.Nucleus
Imports Quavitix.CERP.LibControls

Public Class FolderExit
	Inherits Folder

	Protected WithEvents m_ExitPanel As New CERPExitPanel()

	Public Sub New(ByVal Parameters As SortedList, ByVal FolderFilter As String)
		MyBase.New(Parameters, FolderFilter)
		' Finds the cancel control by position in nested Controls collections, so changing the
		' panel's layout can attach this handler elsewhere or throw.
		AddHandler m_ExitPanel.Controls(0).Controls(0).Controls(1).Click, AddressOf ExitPanel_CancelClicked
	End Sub

	Public Overrides Sub Show()
		MyBase.Show()

		m_ExitPanel.AnimationStart()
		m_MainUserInterface.InterfaceAdd(Workplace.UserInterfaceAreas.Client1, m_ExitPanel)
		m_MainUserInterface.InterfaceCaption(Workplace.UserInterfaceAreas.Content, FolderTitle)
		If m_Parameters.Contains("clienttitle") Then
			m_MainUserInterface.InterfaceCaption(Workplace.UserInterfaceAreas.Client1, m_Parameters("clienttitle").ToString())
		Else
			m_MainUserInterface.InterfaceCaption(Workplace.UserInterfaceAreas.Client1, "Ordner")
		End If
		m_MainUserInterface.InterfaceStatus(Workplace.UserInterfaceAreas.Client1, True)
	End Sub

	Private Sub ExitPanel_CancelClicked(ByVal sender As Object, ByVal e As System.EventArgs)
		' After the warning is traced, End stops the process at once, skipping remaining shutdown
		' work.
		Quavitix.CERP.LibSystem.CERPTracing.GetInstance.Trace(My.Application.Info.ProductName & " wird aufgrund einer Abbruch-Anforderung beim Herunterfahren außerplanmäßig angehalten. Das Anwendungs-Ereignisprotokoll enthält möglicherweise weitere Informationen zu Fehlern, die in diesem Zusammenhang mit " & My.Application.Info.ProductName & " aufgetreten sind.", Quavitix.CERP.LibSystem.CERPTracing.TraceLevels.Warning, 1, False)
		End
	End Sub

	Public Sub SetExitMessage(ByVal msg As String)
		m_ExitPanel.lblShutDown.Text = msg
		' Processes pending window messages so the new text paints while the caller keeps the UI
		' thread busy.
		Application.DoEvents()
	End Sub
End Class

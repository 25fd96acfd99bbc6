' Builds the window through the designer's InitializeComponent and, on disposal, frees the
' designer's component container before the base window cleans up. It also declares a protected
' read flag that starts False and an event-bound timer.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.[Shared]
Imports Janus.Windows.UI.Dock
Imports System.Threading
Imports System.Security.Principal
Imports Janus.Windows.UI.StatusBar
Imports System.Runtime.InteropServices
Imports Quavitix.CERP.LibApplication.ACPL.ActiveControlPanel
Imports Quavitix.CERP.LibApplication.ACPL.ActiveControlLangCode
Imports Quavitix.CERP.LibApplication.ACPL.ActiveControlLog
Imports Quavitix.CERP.LibApplication.ACPL.ActiveControlChartData
Imports Quavitix.CERP.LibApplication.ACPL.BLACOSManagement
Imports Quavitix.CERP.LibApplication.ACPL.ActiveControlLogSQLiteClient
Imports Quavitix.CERP.LibSystem.Assistant

Namespace ACPL
Partial Public Class WinIDE
	Inherits CERPWindowOffice2016Ex

	Protected mReadData As Boolean = False
	''' <summary>
	''' WithEvents lets Handles clauses bind to this timer, which is created during field
	''' initialization before the constructor body runs.
	''' </summary>
	Protected WithEvents mTimer As New System.Windows.Forms.Timer

	Private VK_INSERT As Integer = 45


#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' Components are disposed only on an explicit Dispose, and components stays Nothing
			' when the designer created none.
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
		Finally
			' Finally makes base cleanup run even if disposing the components throws.
			MyBase.Dispose(disposing)
		End Try

	End Sub

#End Region

End Class
End Namespace

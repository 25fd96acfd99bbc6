' Shows a shell-style console in the lower-right corner of the screen's working area. ReadData
' pumps the message loop until the shell raises CommandEntered, which stores the typed text in
' Data and sets the flag the loop waits on. The "program_stop" command calls Break on Environment.
Imports Quavitix.CERP.LibControls.ShellControl
Imports Janus.Windows.UI.CommandBars

Namespace ACPL
Public Class WinConsole
    Inherits LibSystem.CERPWindowOffice2016Ex

    Property Data As String
    Protected mReadData As Boolean = False
    Public Property Environment As Environment

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' Leaves a 10-pixel margin; for example, a 1920-wide working area and a 400-wide form give
        ' Left = 1510.
        Left = My.Computer.Screen.WorkingArea.Width - Width - 10
        Top = My.Computer.Screen.WorkingArea.Height - Height - 10

        ShellOutput.ShellTextBackColor = LibSystem.CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.VisualStudio2003Controlbackcolor)
        ShellOutput.Prompt = ""
    End Sub

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)

        LibSystem.CERPAppearance.Set(CommandManager, False)
    End Sub

    Private Sub ShellOutput_CommandEntered(sender As Object, e As CommandEnteredEventArgs) Handles ShellOutput.CommandEntered

        Data = e.Command
        mReadData = True

    End Sub

    ''' <summary>
    ''' Returns only after a command is entered; callers then read Data.
    ''' </summary>
    Public Sub ReadData()

        mReadData = False

        While mReadData = False
            Application.DoEvents()
        End While

    End Sub

    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As CommandEventArgs) Handles CommandManager.CommandClick

        Select Case e.Command.Key.ToLower
            ' The key is lower-cased first, so this match ignores case.
            Case "program_stop"
                Environment.Break()
        End Select

    End Sub
End Class
End Namespace

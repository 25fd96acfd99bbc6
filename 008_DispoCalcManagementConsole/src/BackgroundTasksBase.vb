Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibControls

''' <summary>
''' Base of the background tasks (BTUpdater): holds the progress dialog and writes the status
''' messages of the task into its result list and progress bar.
''' </summary>
Public Class BackgroundTasksBase
    Public m_ProcessDialog As New WinProgress
    Protected CurrentProgressMessageList As New List(Of ProgressMessage)

    ''' <summary>
    ''' Writes a status message into the progress dialog; a progress not negative sets the bar.
    ''' </summary>
    Public Sub WriteMessage(ByVal cpm As ProgressMessage, Optional ByVal progress As Integer = -1)
        CurrentProgressMessageList.Add(cpm)
        m_ProcessDialog.gridResult.AddItem(cpm.Type, cpm.TextMessage)
        If progress >= 0 Then m_ProcessDialog.ProgressBar.Value = Math.Min(progress, m_ProcessDialog.ProgressBar.Maximum)
    End Sub
End Class

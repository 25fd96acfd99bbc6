' Makes a full SQL Server backup of the content database through SMO and reports its progress to
' an update wizard and a progress dialog. The constructor reads the backup folder from the current
' user's registry and queries the database version, so both must be set before DataBaseBackup
' builds the file name. The backup runs on the BackgroundWorker's DoWork. SMO percent events go to
' the wizard, and the completion message goes to the dialog grid. WriteMessage records messages
' and reports progress, and RunWorkerCompleted tallies the recorded messages and appends a
' timestamp row.
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibControls
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common


Public Class DatabaseBackup
    ''' <summary>
    ''' Last percentage passed to ReportProgress; WriteMessage recomputes it on each call.
    ''' </summary>
    Private internalProgress As Integer = 0
    ''' <summary>
    ''' Divisor of the progress ratio; with the defaults 100 and 0 the computed progress is 0.
    ''' </summary>
    Private Property OverallDataCount As Integer = 100
    Private Property CurrentDataCount As Integer = 0
    Private Property VersionMajor As Integer
    Private Property AutoClose As Boolean = True
    Private Property VersionMinor As Integer
    Private Property VersionRevision As Integer
    Private CurrentProgressMessageList As New List(Of ProgressMessage)
    Private ProgressMessageQueue As New Queue(Of ProgressMessage)

    ''' <summary>
    ''' DoWork runs DataBaseBackup on a worker thread; ReportProgress calls land in
    ''' BGW_ProgressChanged.
    ''' </summary>
    Public WithEvents BGW As New ComponentModel.BackgroundWorker() With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}

    Protected WithEvents m_ProcessDialog As New WinProgress
    Private m_wizard As WinUpdateWizard
    ''' <summary>
    ''' Backup folder from the registry; a "\" and the file name are appended to it.
    ''' </summary>
    Dim pathDispCalcDBBackup As String


    Dim dbVersion As String
    Dim dbDate As String
    Dim dbName As String

    ''' <summary>
    ''' Reads the path and the version here so that dbVersion is filled before any backup. Auto
    ''' close is turned off so the dialog stays open with its results.
    ''' </summary>
    Public Sub New(ByVal wizard As WinUpdateWizard)

        pathDispCalcDBBackup = CERPRegistry.GetValue("paths", "DispCalcDBBackup", Nothing, CERPRegistry.Hives.CurrentUser)
        CurrentProgressMessageList = New List(Of ProgressMessage)
        GetDatabaseVersion()
        m_ProcessDialog.AutoClose = False
        m_wizard = wizard
    End Sub


    Public Sub DataBaseBackup()

        Dim srvconn As New ServerConnection(My.Application.ContentDatabase.OpenConnection(CERPSqlDatabase.ConnectionModes.Default))
        Dim smocon = New Server(srvconn)
        Dim dbbu As Microsoft.SqlServer.Management.Smo.Backup = New Microsoft.SqlServer.Management.Smo.Backup()
        ' The connection's database name is both the backup target and the first part of the file
        ' name.
        dbName = srvconn.DatabaseName.ToString

        ' The German short date: a culture whose short date holds "/" would make a path that cannot be created.
        dbDate = DateTime.Now.ToString("dd.MM.yyyy")

        Try


            With dbbu
                .Database = dbName
                ' The file becomes
                ' "<folder>\<database>__<major.minor.revision>__<dd.MM.yyyy>.bak", so version
                ' 3.2.15 puts "__3.2.15__" in the middle.
                .Devices.AddDevice(pathDispCalcDBBackup + "\" + dbName + "__" + dbVersion + "__" + dbDate + ".bak", DeviceType.File)
                ' The handlers are attached before SqlBackup starts, so events raised during the
                ' run reach them.
                AddHandler .PercentComplete, AddressOf ProgressUpdate
                AddHandler .Complete, AddressOf ProgressSuccessful

                ' Checksum makes the server verify pages while writing. Initialize overwrites
                ' existing backup sets, so a second run on the same day replaces that day's file.
                .Checksum = True
                .Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database
                .Initialize = True
                ' SqlBackup blocks until done, so the wizard is told only after success. On an
                ' exception it is not told, and the error is shown in a message box instead.
                dbbu.SqlBackup(smocon)

                m_wizard.BackupFinished()
            End With
        Catch ex As Exception

            MsgBox(ex.ToString)

        End Try
    End Sub


    ''' <summary>
    ''' Forwards each SMO percent step to the wizard's progress view.
    ''' </summary>
    Public Sub ProgressUpdate(sender As Object, e As PercentCompleteEventArgs)
        'Updated Progressbar
        m_wizard.UpdateProgressView(e)

    End Sub


    Private Sub WriteLog(ByVal msg As String)

        Debug.WriteLine(msg)

    End Sub


    ''' <summary>
    ''' SMO's Complete event carries the server's message in e.Error; its text becomes an
    ''' Information row.
    ''' </summary>
    Private Sub ProgressSuccessful(ByVal sender As Object, ByVal e As ServerMessageEventArgs)
        m_ProcessDialog.gridResult.AddItem(New Object() {ProgressMessage.ProgressMessageTypes.Information, e.Error.Message.ToString})
    End Sub


    Protected Overridable Sub BGW_DoWork(ByVal sender As Object, ByVal e As ComponentModel.DoWorkEventArgs) Handles BGW.DoWork
        DataBaseBackup()

    End Sub

    ''' <summary>
    ''' In this method progress is reported to the backgroundworker
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Overridable Sub BGW_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW.ProgressChanged
        ' Updates the bar only while no cancellation is pending, and takes its value from
        ' CurrentDataCount.
        If Not m_ProcessDialog Is Nothing And Not Me.BGW.CancellationPending Then
            m_ProcessDialog.ProgressBar.Value = Me.CurrentDataCount
        End If
    End Sub


    Protected Overridable Sub BGW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW.RunWorkerCompleted

        ' Skipped once the dialog's grid has been disposed.
        If Not m_ProcessDialog.gridResult.IsDisposed Then
            Dim errorCount As Integer = 0
            Dim warningCount As Integer = 0
            Dim shouldBeDoneCount As Integer = 0
            Dim informationCount As Integer = 0

            ' Counts each message type over everything WriteMessage recorded during the run.
            For Each cpm As ProgressMessage In CurrentProgressMessageList
                Select Case cpm.Type
                    Case ProgressMessage.ProgressMessageTypes.Information
                        informationCount = informationCount + 1
                    Case ProgressMessage.ProgressMessageTypes.Errors
                        errorCount = errorCount + 1
                    Case ProgressMessage.ProgressMessageTypes.ShouldBeDone
                        shouldBeDoneCount = shouldBeDoneCount + 1
                    Case ProgressMessage.ProgressMessageTypes.Warning
                        warningCount = warningCount + 1
                End Select
            Next


            ' Appends a row with the finish time in the general short date and time format.
            Dim NewProgressMessage As New ProgressMessage(ProgressMessage.ProgressMessageTypes.Information, Date.Now.ToString("g"))
            m_ProcessDialog.gridResult.AddItem(New Object() {NewProgressMessage.Type, NewProgressMessage.TextMessage})

            If AutoClose Then
            End If
        End If
    End Sub

    Public Sub GetDatabaseVersion()
        ' Runs the version procedure. With several rows the last one wins, and with none the
        ' version stays 0.0.0.
        Using dso As CERPSqlDataObject = My.Application.ContentDatabase.GetData("exec cerp_public.usr_getversion", Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
            For Each row As DataRow In dso.GetFirstTableSelect("", "")
                VersionMajor = CInt(row("major"))
                VersionMinor = CInt(row("minor"))
                VersionRevision = CInt(row("revision"))
            Next
            dbVersion = VersionMajor.ToString + "." + VersionMinor.ToString + "." + VersionRevision.ToString
        End Using
    End Sub
    ''' <summary>
    ''' Writes a status message for displaying of the Update procedure
    ''' </summary>
    ''' <param name="cpm">The ProgressMessage</param>
    ''' <param name="progress">if not negative this will be the progress value</param>
    ''' <remarks></remarks>
    Public Sub WriteMessage(ByVal cpm As ProgressMessage, Optional ByVal progress As Integer = -1)
        Try
            CurrentProgressMessageList.Add(cpm)
            ProgressMessageQueue.Enqueue(cpm)

            ' Skips the ratio when OverallDataCount is zero or less, keeping the previous value.
            ' For example, 25 of 100 gives 25.
            If OverallDataCount > 0 Then
                internalProgress = CInt((CurrentDataCount / OverallDataCount) * 100)
            End If
            ' A larger explicit value overrides the computed one, so passing 40 when 25 was
            ' computed reports 40; the default -1 never wins.
            If progress > internalProgress Then
                internalProgress = progress
            End If

            'grafisches Update des Interface

            Me.BGW.ReportProgress(internalProgress)

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Wraps a SQL informational message as an Information entry without an explicit progress
    ''' value.
    ''' </summary>
    Private Sub InfoMessage(ByVal sender As Object, ByVal e As SqlInfoMessageEventArgs)
        WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Information, e.Message.ToString), -1)
    End Sub

End Class

' Runs scheduled and on-demand backups of the application database and several data folders from a
' polling loop on the service thread. ThreadDoWork wakes every two minutes or when a command is
' queued. It decides from the ScheduleNext setting or the queued command whether a run is due,
' then calls BackupDatabase, BackupFiles and BackupFinish in that order, and for scheduled runs
' CalcNextScheduledRun afterwards. These steps share the result text, both exception fields, the
' target-invalid flags and mRunDate; the "init" callback resets them. Registry suppress flags let
' a retried run skip a part that already succeeded.
Option Compare Text

Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibUserInterface
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.IO.Compression
Imports System.IO
Imports Microsoft.Win32

Public Class BackupService
Inherits ServiceGeneric

#Region "Declarations"

  ''' <summary>
  ''' Same parameter list as BackupCallback: command, two text fields, step text and progress, where
  ''' -1 means no progress value.
  ''' </summary>
  Public Delegate Sub BackupCallbackDelegate(ByVal cmd As String, ByVal info1 As String, ByVal info2 As String, ByVal infostep As String, ByVal prc As Double)

#End Region

#Region "Members"

  ''' <summary>
  ''' Marks that the first wait is over; ThreadDoWork uses it to switch the wait between passes from
  ''' 20 to 120 seconds.
  ''' </summary>
  Protected mIsSuspended As Boolean
  ''' <summary>
  ''' Start time of the latest database or file step, used by CalcNextScheduledRun as the point the
  ''' next run must follow; the 1899 sentinel or any value before 2000 means "use now".
  ''' </summary>
  Protected mRunDate As Date
  ''' <summary>
  ''' Set when the database part fails or its target can't be reached; non-null makes BackupFinish
  ''' report failure and, with LateStart on, keeps the schedule from advancing.
  ''' </summary>
  Protected mBackupDatabaseException As Exception = Nothing
  ''' <summary>
  ''' Same role for the file part; BackupFileProc also sets it for single files that fail to copy
  ''' while the walk continues.
  ''' </summary>
  Protected mBackupFileException As Exception = Nothing
  ''' <summary>
  ''' Collects one line per part, each prefixed with a line break, and is passed as step text to the
  ''' final callback.
  ''' </summary>
  Protected mBackupResult As String
  ''' <summary>
  ''' True when the database target was unreachable on the last attempt; with LateStart on, either
  ''' invalid flag blocks CalcNextScheduledRun so the run is retried.
  ''' </summary>
  Protected mTargetDatabaseInvalid As Boolean
  Protected mTargetFileInvalid As Boolean
  Protected mErrorShown As Boolean
  Protected m_domanualbackuprun As Boolean = False

#End Region

#Region "Service Interface"

  Public Overrides ReadOnly Property ServiceCode() As String
    Get
      Return "BackupService"
    End Get
  End Property

  Public Overrides ReadOnly Property ServiceName() As String
    Get
      Return "Backup Service"
    End Get
  End Property

  Public Overrides ReadOnly Property ServiceDescription() As String
    Get
      Return "Sichert die Anwendungsdatenbank zeitgesteuert im Hintergrund."
    End Get
  End Property

  Default Public Overloads Overrides ReadOnly Property IsCommandEnabled(ByVal cmd As String) As Boolean
    Get
      ' The shutdown command is always accepted so the shutdown backup can be queued; all other
      ' commands follow the base rule.
      If cmd = "onapplicationshutdown" Then Return True

      Return MyBase.IsCommandEnabled(cmd)
    End Get
  End Property

  Public Overrides Sub ThreadStart()
    ' Without the licensed component the thread is never started; the base ThreadStart runs only
    ' when both checks pass.
    If Not CERPLicensing.CheckLicensedComponent("backupservice", False) Then
      CERPTracing.GetInstance().Trace(Me.ServiceCode & ": Dieser Dienst kann nur gestartet werden, wenn er für diese Installation lizensiert ist. Er wird automatisch wieder beendet.", CERPTracing.TraceLevels.Warning, 1, False)
      Return
    End If

    ' backupuser is free text holding user names; %currentuser% is replaced by the signed-in user,
    ' so that token admits whoever is logged in.
    Dim backupuser As String = CStr(CERPApplicationSettings.GetInstance().GetSettingValue("services\" & Me.ServiceCode, "backupuser", "")).ToLower()
    backupuser = backupuser.Replace("%currentuser%", My.User.Name.ToLower())
    ' Membership is a substring test, so any separator between names works, and a user name
    ' contained in a longer listed name also matches.
    If backupuser.IndexOf(My.User.Name.ToLower()) > -1 Then
      MyBase.ThreadStart()
    Else
      CERPTracing.GetInstance().Trace(Me.ServiceCode + ": Dieser Dienst kann nur gestartet werden, wenn der angemeldete Benutzer als Backup-Operator für diesen Dienst eingetragen ist.", CERPTracing.TraceLevels.Warning, 1, False)
    End If

  End Sub

  Public Sub DoManualBackupRun()
    m_domanualbackuprun = True
  End Sub

#End Region

#Region "ThreadDoWork"

  ''' <summary>
  ''' Runs until mIsStopped is set. Each pass waits, reads scheduleplan, and then either checks the
  ''' daily or weekly timetable or handles one queued command for other plans.
  ''' </summary>
  Protected Overrides Sub ThreadDoWork()


    mIsSuspended = False
    mIsRunning = True

    ' Either failure flag left by an earlier run (set on failure, cleared on success by the backup
    ' steps) shows a modal notice once before the loop starts.
    Dim backupstatusbackupfilesfailed As Boolean = CERPApplicationSettings.GetInstance.GetSettingValue("services\" & ServiceCode, "BackupFilesStatusFailed", 0)
    Dim backupstatusbackupdatabasefailed As Boolean = CERPApplicationSettings.GetInstance.GetSettingValue("services\" & ServiceCode, "BackupDatabaseStatusFailed", 0)
    If (backupstatusbackupfilesfailed Or backupstatusbackupdatabasefailed) Then
      Dim dlg As New WinBackupServicePreviousFailed
      dlg.ShowDialog()
    End If

    Dim ct As Integer
    ' The first wait is 20 seconds; after the first pass mIsSuspended switches it to 120 seconds
    ' for all later passes.
    Dim runwait As Integer = 20

    Dim conttime As Date = Date.Now
    Do
      conttime = Date.Now
      If mIsSuspended Then
        runwait = 120
        mIsSuspended = False
      End If

      ' Polls every 100 ms so a stop request is seen quickly; a queued command ends the wait
      ' early. The Exit Do below leaves only this inner loop.
      Do
        For ct = 1 To 10
          Threading.Thread.Sleep(100)
          If mIsStopped Then Exit Do
        Next
      Loop Until mIsStopped Or conttime.AddSeconds(runwait) < Date.Now Or mCommandList.Count > 0

      If mIsStopped Then
        mIsRunning = False
        Exit Do
      End If

      ' Marks the first pass done, so the next wait becomes 120 seconds.
      mIsSuspended = True
      Threading.Thread.Sleep(1000)

      Dim scheduleplan As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "scheduleplan", "none")).ToLower().Trim()
      ' Daily and weekly plans run on the timetable; any other value, including manual and none,
      ' only processes queued commands in the Else branch.
      If scheduleplan = "daily" Or scheduleplan = "weekly" Then

        Dim backupuser As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupUser", "")).ToLower()
        backupuser = backupuser.Replace("%currentuser%", My.User.Name.ToLower())

        ' A scheduled run needs admin rights on the host, the user in the backupuser list and an
        ' empty queue; a queued command takes precedence for this pass.
        If mHost.CheckAdminRights() AndAlso backupuser.IndexOf(My.User.Name.ToLower()) > -1 AndAlso mCommandList.Count = 0 Then

          Dim runnext As String = CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "ScheduleNext", "")
          Dim runlate As Boolean = CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "LateStart", 1)

          ' No stored next time yet: one is computed now and a later pass runs it.
          If runnext = "" Then
            CalcNextScheduledRun()
          Else

            ' CalcNextScheduledRun stores this value as dd.MM.yy HH:mm, and CDate reads it back
            ' under the current culture.
            Dim runTime As Date = CDate(runnext)

            ' Runs if the stored time falls in the current minute, or with LateStart if it has
            ' passed. Example: ScheduleNext 02:00 and a pass at 02:03. The minute test fails, so
            ' only LateStart=1 starts the run; with LateStart=0 nothing starts on that pass.
            If (runTime.Date = Date.Now.Date And runTime.Hour = Date.Now.Hour And runTime.Minute = Date.Now.Minute) _
              Or (runlate And runTime < Now) Then

              ' init resets the result text and both exception fields before either part runs.
              BackupCallback("init", "", "", "", -1)

              ' With removable targets disallowed, an extra start is sent before both parts; each
              ' part still sends its own start.
              If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "allowremovabletargets", 1)) = 0 Then BackupCallback("start", "", "", "", -1)

              ' A part whose suppress flag is 1 has already succeeded since the last schedule
              ' calculation and is skipped, so a LateStart retry redoes only the failed part.
              If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "backupdatabasesuppress", 0)) = 0 Then BackupDatabase()

              If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "backupfilessuppress", 0)) = 0 Then BackupFiles()

              ' Failure is reported from the exception fields the two parts set.
              BackupFinish()

              ' With LateStart on, the next run is computed only after a run without exceptions, and an unreachable
              ' target also sets one. Otherwise ScheduleNext stays in the past, and with LateStart
              ' on the next pass, about two minutes later, tries again.
              Dim latestart As Integer = CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "latestart", 1))
              If latestart = 0 OrElse (mBackupFileException Is Nothing And mBackupDatabaseException Is Nothing) Then
                If latestart Then

                  If mTargetDatabaseInvalid = False And mTargetFileInvalid = False Then
                    CalcNextScheduledRun()
                  End If

                Else
                  CalcNextScheduledRun()
                End If
              End If

            End If

          End If

        ElseIf mCommandList.Count = 0 Then
          ' Without rights or user membership, the loop ends through mIsStopped at the bottom of
          ' this pass.
          CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Der Backup-Dienst kann kein Backup durchführen, da dem aktuell angemeldeten Benutzer die Anwendungsadministrator-Berechtigungen für die Datenbank fehlen oder die Datenbank nicht verbunden ist. Der Dienst wird für 2 Minuten unterbrochen, bevor ein neuer Versuch gestartet wird", CERPTracing.TraceLevels.Warning, 1, False)
          mIsStopped = True
        End If

        ' In daily or weekly mode a queued command is removed and recorded as last completed
        ' without running the command cases below.
        If mCommandList.Count > 0 Then mCommandLastCompleted = mCommandList.Dequeue().ToLower()

      Else
        If mCommandList.Count > 0 Then

          ' Commands are compared in lower case, and one command is handled per pass.
          Select Case mCommandList.Dequeue().ToLower()

            Case "onapplicationshutdown"

              ' The shutdown command starts a backup only in the manual plan; under any other
              ' non-timetable plan it is just recorded.
              If scheduleplan = "manual" Then

                'Dienst muss vollwertig starten
                BackupCallback("init", "", "", "", -1)

                If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "allowremovabletargets", 1)) = 0 Then BackupCallback("start", "", "", "", -1)

                ' Both parts run whatever the suppress flags say; the flags are reset afterwards
                ' so the next run starts with both parts again.
                BackupDatabase()
                BackupFiles()

                CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupdatabasesuppress", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupfilessuppress", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)

                BackupFinish()

              End If

              ' Recorded for every shutdown command, whether or not a backup ran.
              mCommandLastCompleted = "onapplicationshutdown"

            Case "manualbackuprequest"

              ' Reached only when the plan is not daily or weekly. It runs both parts at once for
              ' administrators, ignoring the backupuser list, and leaves ScheduleNext unchanged.
              If mHost.CheckAdminRights() Then

                'Dienst muss vollwertig starten
                BackupCallback("init", "", "", "", -1)

                If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "allowremovabletargets", 1)) = 0 Then BackupCallback("start", "", "", "", -1)

                BackupDatabase()
                BackupFiles()

                CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupdatabasesuppress", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupfilessuppress", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)

                BackupFinish()

              Else
                MessageBox.Show("Sie müssen ein " & CERPApplication.Instance.ApplicationShortName & "-Anwendungsadministrator sein, um Datensicherungen durchzuführen. Die Sicherung kann nicht durchgeführt werden.", MsgBoxStyle.Exclamation, "Datensicherung", Nothing)
              End If

          End Select

        End If
      End If

      If mIsStopped Then Exit Do

    Loop Until mIsStopped

  End Sub

  ''' <summary>
  ''' Receives progress messages from the database backup. A message ending in the percent phrase
  ''' carries the number before its first space: "30 Prozent verarbeitet." gives Val("30") = 30,
  ''' sent as progress. Any other message goes out as step text with -1.
  ''' </summary>
  Private Sub DatabaseInfoMessageCallback(ByVal dt As Date, ByVal msg As String, ByVal name As String)
    If msg.EndsWith("Prozent verarbeitet.") Then
      Dim prc As Integer = CInt(Val(msg.Substring(0, msg.IndexOf(" "))))
      BackupCallback("info", "", "", "", prc)
    Else
      BackupCallback("info", "", "", msg, -1)
    End If
  End Sub

  ''' <summary>
  ''' Overridable hook for progress and UI. The base version only resets run state on init and
  ''' clears mErrorShown on endsuccess. prc -1 means no value; the file part uses 100 to 200.
  ''' </summary>
  Protected Overridable Sub BackupCallback(ByVal cmd As String, ByVal info1 As String, ByVal info2 As String, ByVal infostep As String, ByVal prc As Double)

    Select Case cmd.ToLower()
      Case "uidisable"
      Case "uienable"
      Case "init"
        Me.mBackupFileException = Nothing
        Me.mBackupDatabaseException = Nothing
        Me.mBackupResult = ""
      Case "start"
      Case "info", "endprepare"
      Case "endsuccess"
        Me.mErrorShown = False
      Case "endfailed"
      Case "end"
    End Select


  End Sub

  ''' <summary>
  ''' Writes the next run time to schedulenext as dd.MM.yy HH:mm. It is measured from mRunDate, the
  ''' start of the last backup step, or from now when that is unset.
  ''' </summary>
  Public Sub CalcNextScheduledRun()

    Dim scheduleplan As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "scheduleplan", "none")).ToLower()
    ' Values before 2000 include the 1899 sentinel set in Finally, so a call not preceded by a
    ' backup step schedules from the current time.
    If mRunDate < #1/1/2000# Then mRunDate = Date.Now

    Try

      Select Case scheduleplan
        Case "none"
          CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", "", RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
          CERPTracing.GetInstance().Trace(Me.ServiceCode + ": Es ist keine nächste Ausführung des Backup-Dienstes geplant.", CERPTracing.TraceLevels.Info, 1, False)

        Case "daily"

          ' Times are comma-separated and parsed with CDate; an empty or unreadable entry throws
          ' and lands in the Catch, which clears schedulenext.
          Dim times() As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "scheduledailytimes", "")).ToLower().Split(CChar(","))
          Dim timec As String
          Dim rundt As Date
          Dim nextrun As Boolean

          ' Takes the first listed time later than mRunDate on the same day, in list order.
          ' Example: "02:00,14:00" with mRunDate 14:05 finds none and falls through to tomorrow
          ' 02:00; "14:00,02:00" at 01:00 picks 14:00.
          For Each timec In times

            rundt = mRunDate.Date
            rundt = rundt.AddHours(CDate(timec).Hour)
            rundt = rundt.AddMinutes(CDate(timec).Minute)

            If rundt > mRunDate Then
              nextrun = True
              CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", Format(rundt, "dd.MM.yy HH:mm"), RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
              CERPTracing.GetInstance().Trace(Me.ServiceCode + ": Die nächste Ausführung des Backup-Dienstes wird für " + Format(rundt, "dd.MM.yy HH:mm") + " geplant.", CERPTracing.TraceLevels.Info, 1, False)
              Exit For
            End If

          Next

          If nextrun = False Then

            ' No listed time is left today, so the first listed time on the following day is used.
            rundt = mRunDate.Date.AddDays(1)
            rundt = rundt.AddHours(CDate(times(0)).Hour)
            rundt = rundt.AddMinutes(CDate(times(0)).Minute)
            CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", Format(rundt, "dd.MM.yy HH:mm"), RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
            CERPTracing.GetInstance().Trace(Me.ServiceCode + ": Die nächste Ausführung des Backup-Dienstes wird für " + Format(rundt, "dd.MM.yy HH:mm") + " geplant.", CERPTracing.TraceLevels.Info, 1, False)

          End If

        Case "weekly"

          Dim times() As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "scheduleweeklytimes", "")).ToLower().Split(CChar(","))
          ' Days are two-letter German abbreviations (mo, di, mi, do, fr, sa, so), matched after
          ' trimming and lowercasing.
          Dim days() As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "scheduleweeklydays", "")).ToLower().Split(CChar(","))

          Dim nextrun As Boolean = False

          Dim dayc As Integer = 0
          ' Checks mRunDate's weekday, then the listed times after mRunDate; otherwise it moves
          ' mRunDate to midnight of the next day and repeats, for at most 11 days. Example: days
          ' "mo,fr", time 03:00, Friday 04:00. Friday has no later time and the weekend isn't
          ' listed, so Monday 03:00 is stored.
          Do
            Dim dayd As String = ""
            For Each dayd In days
              If dayd.Trim().ToLower = "mo" And mRunDate.Date.DayOfWeek = DayOfWeek.Monday Then nextrun = True
              If dayd.Trim().ToLower = "di" And mRunDate.Date.DayOfWeek = DayOfWeek.Tuesday Then nextrun = True
              If dayd.Trim().ToLower = "mi" And mRunDate.Date.DayOfWeek = DayOfWeek.Wednesday Then nextrun = True
              If dayd.Trim().ToLower = "do" And mRunDate.Date.DayOfWeek = DayOfWeek.Thursday Then nextrun = True
              If dayd.Trim().ToLower = "fr" And mRunDate.Date.DayOfWeek = DayOfWeek.Friday Then nextrun = True
              If dayd.Trim().ToLower = "sa" And mRunDate.Date.DayOfWeek = DayOfWeek.Saturday Then nextrun = True
              If dayd.Trim().ToLower = "so" And mRunDate.Date.DayOfWeek = DayOfWeek.Sunday Then nextrun = True
            Next

            If nextrun Then
              ' Reset so that a listed day with no later time counts as no match and the day
              ' advances.
              nextrun = False

              Dim timec As String
              Dim rundt As Date
              For Each timec In times

                rundt = mRunDate.Date
                rundt = rundt.AddHours(CDate(timec).Hour)
                rundt = rundt.AddMinutes(CDate(timec).Minute)

                If rundt > mRunDate Then
                  nextrun = True
                  CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", Format(rundt, "dd.MM.yy HH:mm"), RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                  CERPTracing.GetInstance().Trace(Me.ServiceCode + ": Die nächste Ausführung des Backup-Dienstes wird für " + Format(rundt, "dd.MM.yy HH:mm") + " geplant.", CERPTracing.TraceLevels.Info, 1, False)
                  Exit For
                End If

              Next

            End If

            If nextrun = False Then
              mRunDate = mRunDate.Date
              mRunDate = mRunDate.AddDays(1)
            End If

            dayc += 1
          Loop Until nextrun Or dayc > 10

          ' After 11 days without a match, for example with an empty or unrecognised day list, the
          ' user is told and schedulenext is cleared.
          If nextrun = False Then
            MessageBox.Show("Bei der Berechnung des Datums für den nächsten Sicherungslauf ist ein Fehler aufgetreten." + vbCrLf + "Das Backup wird nicht erneut auf ein Datum gesetzt. Prüfen Sie die Backupeinstellungen.", MsgBoxStyle.Critical, "Backup-Planer", Nothing)
            CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", "", RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
          End If

        ' The manual plan keeps no next time; backups then come only from queued commands.
        Case "manual"
          CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", "", RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)

      End Select

    Catch ex As Exception
      CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Die nächste Ausführung des Backup-Dienstes konnte nicht ermittelt/gespeichert werden.", CERPTracing.TraceLevels.Warning, 1, False)
      CERPRegistry.SetValue("services\" & Me.ServiceCode, "schedulenext", "", RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
    Finally
      ' Always resets mRunDate to the sentinel and clears both suppress flags, so the next
      ' scheduled run does both parts again.
      mRunDate = #1/1/1899#
      CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupdatabasesuppress", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
      CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupfilessuppress", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
    End Try

  End Sub

  ''' <summary>
  ''' Sends endprepare, then endfailed or endsuccess with the collected result text as step, then
  ''' end. Failure is decided only by the two exception fields, which an unreachable target also
  ''' sets.
  ''' </summary>
  Private Sub BackupFinish()
    BackupCallback("endprepare", "", "", "", 200)

    If mBackupDatabaseException IsNot Nothing Or mBackupFileException IsNot Nothing Then
      BackupCallback("endfailed", "", "Bei der Sicherung traten Fehler auf!", mBackupResult, -1)
    Else
      BackupCallback("endsuccess", "", "Die Sicherung war erfolgreich.", mBackupResult, -1)
    End If

    BackupCallback("end", "", "", "", -1)
  End Sub

  ''' <summary>
  ''' Copies the repository, output, filestorage and publish folders, and optionally the local
  ''' database backup folder, into subfolders of the configured target, each through BackupFileProc.
  ''' </summary>
  Private Sub BackupFiles()

    If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupFileEnabled", 1)) Then

      mRunDate = Date.Now()

      ' The setting is lower-cased before placeholders are replaced, so substituted values keep
      ' their own case.
      Dim targetfile As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupTargetFile", "")).ToLower()
      Dim targetfileValid As Boolean = True

      targetfile = targetfile.Replace("%output%", CERPApplicationSettings.GetInstance.GetSettingValue("paths", "output", "").ToString())

      targetfile = targetfile.Replace("%licensee%", CType(CERPLicensing.LicenseeUser + " " + CERPLicensing.LicenseeCompany, String))
      targetfile = targetfile.Replace("%licensee_user%", CType(CERPLicensing.LicenseeUser, String))
      targetfile = targetfile.Replace("%licensee_company%", CType(CERPLicensing.LicenseeCompany, String))

      Try
        ' Reading the attributes probes the target. Any exception here or while creating the
        ' folder marks the target invalid, records the exception and skips all copying.
        Dim fatr As FileAttributes = My.Computer.FileSystem.GetDirectoryInfo(targetfile).Attributes()

        If targetfile.EndsWith("\") = False Then targetfile += "\"
        If My.Computer.FileSystem.DirectoryExists(targetfile) = False Then My.Computer.FileSystem.CreateDirectory(targetfile)
        If targetfile.EndsWith("\") = False Then targetfile += "\"

      Catch x As System.IO.IOException

        CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Der Datenablage-Backup-Zielpfad konnte nicht erreicht werden (" & x.Message & "). Das Datenablage-Backup wird zu diesem Zeitpunkt nicht durchgeführt.", CERPTracing.TraceLevels.Warning, 1, False)
        targetfileValid = False
        mBackupFileException = x
        mBackupResult += vbCrLf + "Beim Sichern der Datenablage trat ein Fehler auf!"

      Catch ex As Exception

        CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Der Datenablage-Backup-Zielpfad konnte nicht erreicht werden (" & ex.Message & "). Das Datenablage-Backup wird zu diesem Zeitpunkt nicht durchgeführt.", CERPTracing.TraceLevels.Warning, 1, False)
        targetfileValid = False
        mBackupFileException = ex
        mBackupResult += vbCrLf + "Beim Sichern der Datenablage trat ein Fehler auf!"

      End Try

      If targetfileValid Then

        mTargetFileInvalid = False
        BackupCallback("start", "", "", "", 100)

        Try

          ' Progress values 120 to 180 mark the four folders in turn; the database folder step
          ' reuses 180.
          BackupCallback("info", "", "Das Repository wird gesichert...", _
                         "Sichern von '" + CERPApplicationSettings.GetInstance.GetSettingValue("paths", "repository", "").ToString() + "' nach '" + targetfile + "'", 120)
          BackupFileProc(CERPApplicationSettings.GetInstance.GetSettingValue("paths", "repository", "").ToString(), targetfile + "\repository")

          BackupCallback("info", "", "Der Output-Ordner wird gesichert...", _
                         "Sichern von '" + CERPApplicationSettings.GetInstance.GetSettingValue("paths", "output", "").ToString() + "' nach '" + targetfile + "'", 140)
          BackupFileProc(CERPApplicationSettings.GetInstance.GetSettingValue("paths", "output", "").ToString(), targetfile + "\output")

          BackupCallback("info", "", "Die Dateianhänge werden gesichert...", _
                         "Sichern von '" + CERPApplicationSettings.GetInstance.GetSettingValue("paths", "filestorage", "").ToString() + "' nach '" + targetfile + "'", 160)
          BackupFileProc(CERPApplicationSettings.GetInstance.GetSettingValue("paths", "filestorage", "").ToString(), targetfile + "\filestorage")

          BackupCallback("info", "", "Die Anwendungsveröffentlichungen werden gesichert...", _
                         "Sichern von '" + CERPApplicationSettings.GetInstance.GetSettingValue("paths", "publish", "").ToString() + "' nach '" + targetfile + "'", 180)

          BackupFileProc(CERPApplicationSettings.GetInstance.GetSettingValue("paths", "publish", "").ToString(), targetfile + "\publish")

          ' The backuptargetdatabase path is passed unchanged; BackupFileProc replaces the same
          ' placeholders in its source path.
          If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\backupservice", "backupdatabaseasfile", 1)) = True Then
            If CERPApplicationSettings.GetInstance.GetSettingValue("services\backupservice", "backuptargetdatabase", "").ToString() <> "" Then
              BackupCallback("info", "", "Die lokale Datenbanksicherung wird gesichert...", _
                                    "Sichern von '" + CERPApplicationSettings.GetInstance.GetSettingValue("services\backupservice", "backuptargetdatabase", "").ToString() + "' nach '" + targetfile + "'", 180)
              BackupFileProc(CERPApplicationSettings.GetInstance.GetSettingValue("services\backupservice", "backuptargetdatabase", "").ToString(), targetfile + "\backupdb")
            Else
              BackupCallback("info", "", "Die Sicherung der lokale Datenbanksicherung wird übersprungen", _
                                    "Es wurde noch keine lokale Datenbanksicherung durchgeführt, die als Datei weggesichert werden könnte.", 180)
            End If
          End If


          ' BackupFileProc records single-file failures without throwing, so the field is checked
          ' here. On success, the suppress flag keeps a retry from copying again.
          If Not mBackupFileException Is Nothing Then
            mBackupResult += vbCrLf & "Beim Sichern der Datenablage trat ein Fehler auf (" & mBackupFileException.Message & ")."
            CERPRegistry.SetValue("services\" & Me.ServiceCode, "BackupFilesStatusFailed", 1, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
          Else
            mBackupResult += vbCrLf & "Die Datenablage wurde gesichert."
            CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupfilessuppress", 1, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
            CERPRegistry.SetValue("services\" & Me.ServiceCode, "BackupFilesStatusFailed", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
          End If

        Catch ex As Exception

          ' The trace prefers the inner message; the result text uses the outer one.
          Dim msg As String = ex.Message
          If Not ex.InnerException Is Nothing Then msg = ex.InnerException.Message

          CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Die Datenablagesicherung wurde fehlerbedingt beendet. Fehlernachricht war '" + msg + "'", CERPTracing.TraceLevels.Error, 1, False)
          mBackupFileException = ex
          mBackupResult += vbCrLf & "Beim Sichern der Datenablage trat ein Fehler auf (" & ex.Message & ")."
          CERPRegistry.SetValue("services\" & Me.ServiceCode, "BackupFilesStatusFailed", 1, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        End Try
      Else
        ' Stays set until a later run reaches the target, which keeps a LateStart schedule from
        ' advancing.
        mTargetFileInvalid = True
        mBackupResult += vbCrLf & "Der Zielpfad für die Datenablage-Sicherung ist nicht erreichbar oder ungültig."
        BackupCallback("info", "", "Zielpfad für Datenablage-Sicherung nicht verfügbar.", "", 200)
      End If

    Else
      mBackupResult += vbCrLf & "Die Datenablagesicherung wurde übersprungen."
      BackupCallback("info", "", "Die Datenablagesicherung wird übersprungen.", "", 200)
    End If
  End Sub

  ''' <summary>
  ''' Backs up the content database into the configured folder as a full or differential backup,
  ''' then optionally gzips the .bak file.
  ''' </summary>
  Private Sub BackupDatabase()

    If CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseEnabled", 1)) Then

      mRunDate = Date.Now()
      Dim rundate As Date = Date.Now()
      ' yyMMddHHmm stamps the file name in single-file mode. Because BackupDatabaseLastFullBackup
      ' is written from the same rundate, the stamp rebuilds the last full backup's name.
      Dim formattime As String = Format(rundate, "yyMMddHHmm")

      Dim targetdatabase As String = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupTargetDatabase", "")).ToLower()
      targetdatabase = targetdatabase.Replace("%output%", CERPApplicationSettings.GetInstance.GetSettingValue("paths", "output", "").ToString())

      targetdatabase = targetdatabase.Replace("%licensee%", CType(CERPLicensing.LicenseeUser + " " + CERPLicensing.LicenseeCompany, String))
      targetdatabase = targetdatabase.Replace("%licensee_user%", CType(CERPLicensing.LicenseeUser, String))
      targetdatabase = targetdatabase.Replace("%licensee_company%", CType(CERPLicensing.LicenseeCompany, String))

      Dim targetdatabaseValid As Boolean = True
      Dim diff As Boolean = True

      Try
        Dim fatr As FileAttributes = My.Computer.FileSystem.GetDirectoryInfo(targetdatabase).Attributes()

        If targetdatabase.EndsWith("\") = False Then targetdatabase += "\"
        If My.Computer.FileSystem.DirectoryExists(targetdatabase) = False Then My.Computer.FileSystem.CreateDirectory(targetdatabase)
        If targetdatabase.EndsWith("\") = False Then targetdatabase += "\"


        Dim targetDirectoryDatabase As String = targetdatabase

        ' Single-file mode writes a new cerp_db_<stamp>.bak per run; otherwise every run targets
        ' cerp_db.bak.
        If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseDifferentialSingleFiles", 0)) = True Then

          targetdatabase += "cerp_db_" & formattime & ".bak"
        Else
          targetdatabase += "cerp_db.bak"
        End If

        Dim force As Boolean = False
        If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseDifferentialSingleFiles", 0)) = True Then

          Dim interval As Integer = CInt(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseFullBackupInterval", 0))
          Dim lastFullBackupString As String = CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseLastFullBackup", "")

          ' An empty or unparsable stored date leaves 1900, whose stamp names no existing file, so
          ' a full backup follows.
          Dim lastFullBackup As New Date(1900, 1, 1)
          Try
            lastFullBackup = CDate(lastFullBackupString)
          Catch ex As Exception

          End Try

          Dim lastTargetDatabase As String = targetDirectoryDatabase + "cerp_db_" & Format(lastFullBackup, "yyMMddHHmm") + ".bak"
          Dim lastTargetDatabaseFromZip As String = targetDirectoryDatabase + "cerp_db_" & Format(lastFullBackup, "yyMMddHHmm") + ".bak.gz"
          ' A full backup is forced when the last full file exists neither raw nor as .gz, or is
          ' older than the interval. Example: interval 7, last full 10 days ago gives full. With
          ' the default 0, only a full backup from today allows a differential.
          If (My.Computer.FileSystem.FileExists(lastTargetDatabase) = False) AndAlso My.Computer.FileSystem.FileExists(lastTargetDatabaseFromZip) = False Then
            diff = False
            force = True
          Else
            If lastFullBackup < Date.Today.AddDays(-interval) Then
              diff = False
              force = True
            End If
          End If


        Else

          ' Without an existing cerp_db.bak the run is full.
          If My.Computer.FileSystem.FileExists(targetdatabase) = False Then
            diff = False
          End If
        End If

        ' Turning differential off always gives a full backup, but force keeps its computed value.
        If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseDifferential", 1)) = False Then
          diff = False
        End If

        ' Only a forced full backup in single-file mode can clear the folder; it deletes every
        ' file whose name contains cerp_db, including older .gz copies.
        If force AndAlso CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseClearBeforeFullBackup", 0)) Then
          For Each file As String In My.Computer.FileSystem.GetFiles(targetDirectoryDatabase)
            If file.Contains("cerp_db") Then
              My.Computer.FileSystem.DeleteFile(file)
            End If
          Next
        End If

      Catch x As System.IO.IOException

        CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Der Datenbank-Backup-Zielpfad konnte nicht erreicht werden (" & x.Message & "). Das Datenbank-Backup wird zu diesem Zeitpunkt nicht durchgeführt.", CERPTracing.TraceLevels.Warning, 1, False)
        targetdatabaseValid = False
        mBackupDatabaseException = x
        mBackupResult += vbCrLf + "Beim Sichern der Datenbank trat ein Fehler auf!"

      Catch ex As Exception

        CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Fehler bei der Vorbereitung des Datenbank-Backups (" & ex.Message & "). Das Datenbank-Backup wird zu diesem Zeitpunkt nicht durchgeführt.", CERPTracing.TraceLevels.Warning, 1, False)
        targetdatabaseValid = False
        mBackupDatabaseException = ex
        mBackupResult += vbCrLf + "Beim Sichern der Datenbank trat ein Fehler auf!"

      End Try

      If targetdatabaseValid Then

        mTargetDatabaseInvalid = False
        BackupCallback("start", "", "", "", -1)


        If diff Then BackupCallback("info", "", "Eine differentielle Sicherung wird durchgeführt...", "Sichern von '" + CERPApplication.Instance.ContentDatabase.DatabaseName + "' nach '" + targetdatabase + "'", -1) Else BackupCallback("info", "", "Eine vollständige Sicherung wird durchgeführt...", "Sichern von '" + CERPApplication.Instance.ContentDatabase.DatabaseName + "' nach '" + targetdatabase + "'", -1)

        Try

          ' uidisable and the uienable in Finally bracket the database call, so the hook
          ' re-enables the UI on failure too.
          BackupCallback("uidisable", "", "", "", -1)
          ' The callback routes server messages to DatabaseInfoMessageCallback; diff selects a
          ' differential backup.
          CERPApplication.Instance.ContentDatabase.Admin_BackupDatabaseCustom(targetdatabase, AddressOf Me.DatabaseInfoMessageCallback, diff)

          If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseCompressTarget", 0)) = True Then

            BackupCallback("info", "", "Die gesicherte Datenbankdatei wird gepackt...", "", -1)

            Dim zipResult As Boolean = False

            ' Compression errors are swallowed: the backup still counts as successful and the
            ' uncompressed .bak is kept.
            Try
              Compress(targetdatabase)
              zipResult = True
            Catch ex As Exception
            End Try

            If zipResult Then
              If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("services\" & Me.ServiceCode, "BackupDatabaseCompressDeleteTarget", 0)) = True Then
                My.Computer.FileSystem.DeleteFile(targetdatabase)
              End If
            End If
          End If

          ' Only a full backup updates the reference date for later differential decisions.
          If diff = False Then
            CERPRegistry.SetValue("services\" & Me.ServiceCode, "BackupDatabaseLastFullBackup", Format(rundate, "dd.MM.yy HH:mm"), RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
          End If

          CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Die Datenbanksicherung wurde erfolgreich beendet (Ziel '" + targetdatabase + "')", CERPTracing.TraceLevels.Info, 1, False)
          mBackupResult += vbCrLf & "Die Datenbank wurde gesichert."
          ' The suppress flag marks the database part done until CalcNextScheduledRun clears it;
          ' the failed flag feeds the notice shown at the next start.
          CERPRegistry.SetValue("services\" & Me.ServiceCode, "backupdatabasesuppress", 1, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
          CERPRegistry.SetValue("services\" & Me.ServiceCode, "BackupDatabaseStatusFailed", 0, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        Catch ex As Exception

          Dim ie As Exception = ex.InnerException
          Dim msg As String = ex.Message
          If Not ie Is Nothing Then msg = ie.Message

          CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Die Datenbanksicherung wurde fehlerbedingt beendet. Fehlernachricht war '" + msg + "'", CERPTracing.TraceLevels.Error, 1, False)
          mBackupDatabaseException = ex
          mBackupResult += vbCrLf & "Beim Sichern der Datenbank trat ein Fehler auf!"
          CERPRegistry.SetValue("services\" & Me.ServiceCode, "BackupDatabaseStatusFailed", 1, RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        Finally
          BackupCallback("uienable", "", "", "", -1)
        End Try

      Else
        mTargetDatabaseInvalid = True
        mBackupResult += vbCrLf & "Der Zielpfad für die Datenbank-Sicherung ist nicht erreichbar oder ungültig."
        BackupCallback("info", "", "Zielpfad für Datenbank-Sicherung nicht verfügbar.", "", 200)
      End If
    Else
      mBackupResult += vbCrLf & "Die Datenbanksicherung wurde übersprungen."
      BackupCallback("info", "", "Die Datenbanksicherung wird übersprungen.", "", 100)
      Threading.Thread.Sleep(1000)
    End If
  End Sub

  ''' <summary>
  ''' Copies the files of source into target and recurses into every subfolder, mirroring the tree.
  ''' Per-file copy errors are recorded and the walk continues; errors while listing a folder
  ''' propagate to BackupFiles.
  ''' </summary>
  Private Sub BackupFileProc(ByVal source As String, ByVal target As String)
    Dim fileexceptionrecorded As Boolean = False
    Dim exfiles As String = CStr(CERPApplicationSettings.GetInstance().GetSettingValue("services\" & Me.ServiceCode, "ExcludeFiles", "")).ToLower()
    ' thumbs.db is always excluded; ExcludeFiles holds semicolon-separated Like patterns.
    If exfiles.Length > 0 Then exfiles += ";"
    exfiles += "thumbs.db"
    Dim exflist() As String = exfiles.Split(CChar(";"))

    source = source.Replace("%output%", CERPApplicationSettings.GetInstance.GetSettingValue("paths", "output", "").ToString())

    source = source.Replace("%licensee%", CType(CERPLicensing.LicenseeUser + " " + CERPLicensing.LicenseeCompany, String))
    source = source.Replace("%licensee_user%", CType(CERPLicensing.LicenseeUser, String))
    source = source.Replace("%licensee_company%", CType(CERPLicensing.LicenseeCompany, String))

    ' The target folder is created even when source is empty or every file is skipped.
    My.Computer.FileSystem.CreateDirectory(target)

    BackupCallback("info", "", "", "Prüfen von '" + source + "'...", -1)

    Dim filefqn As String
    For Each filefqn In My.Computer.FileSystem.GetFiles(source)
      Dim lidx As Integer = filefqn.LastIndexOf("\")
      Dim filename As String = filefqn.Substring(lidx + 1)

      ' A file is copied when its archive attribute is set or no copy exists in the target.
      ' Afterwards its attributes are set to Normal, clearing the archive bit, so an unchanged
      ' file is skipped next time; Windows sets the bit again on change.
      If (System.IO.File.GetAttributes(filefqn) And FileAttributes.Archive) = FileAttributes.Archive _
       Or Not My.Computer.FileSystem.FileExists(target + "\" + filename) Then

        Dim filecan As Boolean = True
        For Each s As String In exflist
          ' With text comparison, Like ignores case: the pattern *.tmp also excludes A.TMP.
          If filename Like s Then
            filecan = False
            Exit For
          End If
        Next

        If filecan Then

          BackupCallback("info", "", "", "Sichern von '" + filename + "'...", -1)

          Try
            My.Computer.FileSystem.CopyFile(filefqn, target + "\" + filename, True)
            System.IO.File.SetAttributes(filefqn, FileAttributes.Normal)
          Catch ex As NotSupportedException
            ' fileexceptionrecorded is local to each call, so only the first failure per folder is
            ' traced, while every failure overwrites mBackupFileException.
            If Not fileexceptionrecorded Then CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Während der Datensicherung der Datei '" & filefqn & "' wurde ein fehlerhafter Pfad verwendet (source='" & source & "', target='" & target & "'). Die Fehlernachricht war '" & ex.Message & "'. Dies könnte auch bei der Sicherung anderer Dateien dieser Quell/Zielpfad-Kombination geschehen (Kopierfehler werden pro Pfad nur einmal aufgezeichnet). Das Backup wird fortgesetzt, ist aber wahrscheinlich nicht vollständig.", CERPTracing.TraceLevels.Error, 1, False)
            mBackupFileException = ex
            fileexceptionrecorded = True
          Catch ex As ArgumentException
            If Not fileexceptionrecorded Then CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Während der Datensicherung der Datei '" & filefqn & "' wurde ein fehlerhafter Pfad verwendet (source='" & source & "', target='" & target & "'). Die Fehlernachricht war '" & ex.Message & "'. Dies könnte auch bei der Sicherung anderer Dateien dieser Quell/Zielpfad-Kombination geschehen (Kopierfehler werden pro Pfad nur einmal aufgezeichnet). Das Backup wird fortgesetzt, ist aber wahrscheinlich nicht vollständig.", CERPTracing.TraceLevels.Error, 1, False)
            mBackupFileException = ex
            fileexceptionrecorded = True
          Catch ex As IO.IOException
            If Not fileexceptionrecorded Then CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Während der Datensicherung der Datei '" & filefqn & "' trat ein E/A-Fehler auf (source='" & source & "', target='" & target & "'). Die Fehlernachricht war '" & ex.Message & "'. Dies könnte auch bei der Sicherung anderer Dateien dieser Quell/Zielpfad-Kombination geschehen (Kopierfehler werden pro Pfad nur einmal aufgezeichnet). Das Backup wird fortgesetzt, ist aber wahrscheinlich nicht vollständig.", CERPTracing.TraceLevels.Error, 1, False)
            mBackupFileException = ex
            fileexceptionrecorded = True
          Catch ex As System.Security.SecurityException
            If Not fileexceptionrecorded Then CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Während der Datensicherung der Datei '" & filefqn & "' trat ein Zugriffsfehler auf (source='" & source & "', target='" & target & "'). Die Fehlernachricht war '" & ex.Message & "'. Dies könnte auch bei der Sicherung anderer Dateien dieser Quell/Zielpfad-Kombination geschehen (Kopierfehler werden pro Pfad nur einmal aufgezeichnet). Das Backup wird fortgesetzt, ist aber wahrscheinlich nicht vollständig.", CERPTracing.TraceLevels.Error, 1, False)
            mBackupFileException = ex
            fileexceptionrecorded = True
          Catch ex As UnauthorizedAccessException
            If Not fileexceptionrecorded Then CERPTracing.GetInstance.Trace(Me.ServiceCode + ": Während der Datensicherung der Datei '" & filefqn & "' trat ein Zugriffsfehler auf (source='" & source & "', target='" & target & "'). Die Fehlernachricht war '" & ex.Message & "'. Dies könnte auch bei der Sicherung anderer Dateien dieser Quell/Zielpfad-Kombination geschehen (Kopierfehler werden pro Pfad nur einmal aufgezeichnet). Das Backup wird fortgesetzt, ist aber wahrscheinlich nicht vollständig.", CERPTracing.TraceLevels.Error, 1, False)
            mBackupFileException = ex
            fileexceptionrecorded = True
          End Try
        End If
      End If
    Next

    Dim filedir As String
    For Each filedir In My.Computer.FileSystem.GetDirectories(source)
      Dim lidx As Integer = filedir.LastIndexOf("\")
      Dim dirname As String = filedir.Substring(lidx + 1)
      ' Exclusion patterns apply only to file names; every subfolder is entered.
      BackupFileProc(filedir, target + "\" + dirname)
    Next
  End Sub

  ''' <summary>
  ''' Reads the whole file into memory and writes it gzip-compressed to source plus ".gz", replacing
  ''' any file of that name; the source file stays in place.
  ''' </summary>
  Public Sub Compress(ByVal source As String)
    Dim buf() As Byte = Nothing
    Using infile As FileStream = New FileStream(source, FileMode.Open)
      ' CInt limits the size to the Int32 range, and a larger file throws, which BackupDatabase's
      ' empty Catch turns into no .gz and no deletion. A zero-length file gives an empty array.
      ReDim buf(CInt(infile.Length - 1))
      infile.Read(buf, 0, buf.Length)
      infile.Close()
    End Using

    Dim compfile As String = source & ".gz"

    Dim outstream As FileStream = New FileStream(compfile, FileMode.Create)
    Try
      Dim outfilestream As New GZipStream(outstream, CompressionMode.Compress)
      outfilestream.Write(buf, 0, buf.Length)

      outfilestream.Flush()
      ' Closing the GZipStream writes the gzip trailer; outstream is also closed in Finally if
      ' writing fails.
      outfilestream.Close()
    Finally
      outstream.Close()
    End Try

  End Sub

#End Region

End Class

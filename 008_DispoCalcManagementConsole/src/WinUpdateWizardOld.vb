' Runs a database and application update from a dialog whose settings are saved per content
' database in the LocalMachine registry. The dialog fills its text boxes from the registry on
' load. The start button writes the text boxes back to the registry and copies them into the
' public properties. It then runs the steps in order: back up the database, extract the zip
' package, run its patch script and patch procedures, alter two row-filter views, and copy the
' published application files. Each step reads the properties set earlier, and all progress goes
' to the log text box.
Imports System.IO
Imports System.IO.Compression
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql

Public Class WinUpdateWizardOld
    Inherits CERPWindowOffice2016ExDialog_OK

    ''' <summary>
    ''' Set from the text boxes when the update starts, and read by the step methods after that.
    ''' </summary>
    Public Property DatabaseServer As String
    Public Property DatabaseName As String
    Public Property PublishPath As String
    Public Property BackupFilePath As String
    Public Property UpdateFilePath As String
    ''' <summary>
    ''' Set by ExtractUpdatePackage. It stays Nothing when no package file exists, and the later
    ''' steps test it to decide whether to run.
    ''' </summary>
    Public Property ExtractedUpdateFIlePath As String

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' The key includes the current content database name, so each database keeps its own saved
        ' update settings.
        Dim regKey As String = "DispoCalcUpdate\" & My.Application.ContentDatabase.DatabaseName

        ' Database name and server fall back to the current connection's values when nothing is
        ' stored. The three paths fall back to empty text.
        txtDatabaseName.Text = Conv.ToString(CERPRegistry.GetValue(regKey, "DatabaseName", Nothing, CERPRegistry.Hives.LocalMachine), My.Application.ContentDatabase.DatabaseName)
        txtDatabaseServer.Text = Conv.ToString(CERPRegistry.GetValue(regKey, "DatabaseServer", Nothing, CERPRegistry.Hives.LocalMachine), My.Application.ContentDatabase.ServerName)
        txtBackupPath.Text = Conv.ToString(CERPRegistry.GetValue(regKey, "BackupPath", Nothing, CERPRegistry.Hives.LocalMachine), "")
        txtUpdateFilePath.Text = Conv.ToString(CERPRegistry.GetValue(regKey, "UpdateFilePath", Nothing, CERPRegistry.Hives.LocalMachine), "")
        txtPublishPath.Text = Conv.ToString(CERPRegistry.GetValue(regKey, "PublishPath", Nothing, CERPRegistry.Hives.LocalMachine), "")
    End Sub

    ''' <summary>
    ''' Settings are saved before any step runs, so they are kept even if a step throws. Nothing
    ''' catches errors here, so an exception stops every step after it.
    ''' </summary>
    Private Sub btnStartUpdate_Click(sender As Object, e As EventArgs) Handles btnStartUpdate.Click
        Dim regKey As String = "DispoCalcUpdate\" & My.Application.ContentDatabase.DatabaseName

        CERPRegistry.SetValue(regKey, "DatabaseName", txtDatabaseName.Text, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.LocalMachine)
        CERPRegistry.SetValue(regKey, "DatabaseServer", txtDatabaseServer.Text, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.LocalMachine)
        CERPRegistry.SetValue(regKey, "BackupPath", txtBackupPath.Text, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.LocalMachine)
        CERPRegistry.SetValue(regKey, "UpdateFilePath", txtUpdateFilePath.Text, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.LocalMachine)
        CERPRegistry.SetValue(regKey, "PublishPath", txtPublishPath.Text, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.LocalMachine)

        Me.DatabaseServer = txtDatabaseServer.Text
        Me.DatabaseName = txtDatabaseName.Text
        Me.BackupFilePath = txtBackupPath.Text
        Me.UpdateFilePath = txtUpdateFilePath.Text
        Me.PublishPath = txtPublishPath.Text

        ' Backup der Datenbank
        BackupSQLDatabase()

        ' Entpacken des Updatepaketes
        ExtractUpdatePackage()

        ' Patchdaten ausführen
        ExecutePatchData()

        ' Views patchen
        PatchSQLViews()

        ' Anwendungsdaten kopieren
        ExtractApplicationFiles()
    End Sub

    ''' <summary>
    ''' The backup runs before anything changes, so the database can be restored if a later step
    ''' fails.
    ''' </summary>
    Private Sub BackupSQLDatabase()
        Call WriteLog("Starte Datenbankbackup...")

        ' FileInfo is used only to take the folder part of the file path, for example
        ' D:\Bak\db.bak gives D:\Bak.
        Dim backupDirInfo As New FileInfo(BackupFilePath)
        If Not Directory.Exists(backupDirInfo.DirectoryName) Then
            Directory.CreateDirectory(backupDirInfo.DirectoryName)
        End If

        ' "]" is doubled inside the bracketed name and "'" inside the string literal, so a name
        ' like a]b becomes [a]]b]. The command goes through the application's own content database
        ' connection.
        My.Application.ContentDatabase.ExecuteCommand("backup database [" & DatabaseName.Replace("]", "]]") & "] to disk='" & BackupFilePath.Replace("'", "''") & "'", CERPSqlDatabase.ConnectionModes.Default)
        Call WriteLog("Datenbankbackup beendet")
    End Sub

    Private Sub ExtractUpdatePackage()
        ExtractedUpdateFIlePath = Nothing
        If File.Exists(UpdateFilePath) Then
            Call WriteLog("Entpacke Updatepaket...")
            ' Every ".zip" in the path is removed, so C:\Upd\v2.zip extracts to C:\Upd\v2. If the
            ' file is missing, this property stays empty, and the later steps that test it
            ' skip their work.
            ExtractedUpdateFIlePath = UpdateFilePath.Replace(".zip", "")

            ' An existing folder from an earlier run is deleted because ExtractToDirectory fails
            ' on files that already exist. ExtractToDirectory creates the target folder itself.
            If Not Directory.Exists(ExtractedUpdateFIlePath) Then
                Directory.CreateDirectory(ExtractedUpdateFIlePath)
            Else
                Directory.Delete(ExtractedUpdateFIlePath, True)
            End If
            ZipFile.ExtractToDirectory(UpdateFilePath, ExtractedUpdateFIlePath)
            Call WriteLog("Updatepaket erfolgreich entpackt")
        End If
    End Sub

    ''' <summary>
    ''' Reads DB\PatchData.sql from the extracted package. If the script is missing, this step and
    ''' both patch procedures are skipped.
    ''' </summary>
    Private Sub ExecutePatchData()
        Dim patchDataFilePath As String = ExtractedUpdateFIlePath & "\DB\PatchData.sql"
        If File.Exists(patchDataFilePath) Then
            Call WriteLog("Führe PatchData-Skript aus...")
            Dim line As String
            Dim reader As New StreamReader(patchDataFilePath, System.Text.Encoding.Default)

            Dim command As String = ""
            Do
                line = reader.ReadLine
                ' Lines exactly "go" (any case) end a batch, and each batch is sent as its own
                ' command. Empty lines are dropped.
                If line Is Nothing OrElse line.ToLower.Equals("go") Then
                    If command <> "" Then
                        My.Application.ContentDatabase.ExecuteCommand(command, CERPSqlDatabase.ConnectionModes.Default)
                    End If
                    command = ""
                ElseIf Not line.ToLower.Equals("") Then
                    command &= line & vbCrLf
                End If
            Loop Until line Is Nothing
            reader.Close()
            Call WriteLog("PatchData-Skript erfolgreich ausgeführt")

            ' patch database version
            Call WriteLog("Starte Versionserhöhung der Datenbank...")
            ' The version procedure runs before the schema procedure, and both run only after
            ' every PatchData batch has succeeded.
            My.Application.ContentDatabase.ExecuteCommand("exec [cerp_admin].[adm_sys_patch] 'version'", CERPSqlDatabase.ConnectionModes.Default)
            Call WriteLog("Versionserhöhung der Datenbank erfolgreich abgeschlossen")

            ' Patch database schema
            Call WriteLog("Starte Patch des Datenbankschemas")
            My.Application.ContentDatabase.ExecuteCommand("exec [cerp_admin].[adm_sys_patch] 'schema'", CERPSqlDatabase.ConnectionModes.Default)
            Call WriteLog("Patch des Datenbankschemas erfolgreich abgeschlossen")
        End If
    End Sub

    ''' <summary>
    ''' Runs even when no package was extracted, because nothing here tests ExtractedUpdateFIlePath.
    ''' </summary>
    Private Sub PatchSQLViews()
        Call WriteLog("Starte Viewupdate der Datenbank")

        ' Alter View [jobs_rowfilter].[jobs]
        My.Application.ContentDatabase.ExecuteCommand("ALTER VIEW [jobs_rowfilter].[jobs]
                                                AS
                                                    SELECT  *,
		                                                     '' AS realsource#dbo#jobs_rowfilter
                                                    FROM            dbo.jobs AS jobs_1
                                                WHERE        (cerp_admin.getrowfilterstate('job', id) = 1)", CERPSqlDatabase.ConnectionModes.Default)

        ' Alter View [staff_rowfilter].[staff]
        My.Application.ContentDatabase.ExecuteCommand("ALTER VIEW [staff_rowfilter].[staff]
                                                    AS
                                                    SELECT  *,
		                                                    '' realsource#staff#staff_rowfilter
                                                    FROM         staff.staff
                                                    WHERE     (cerp_admin.getrowfilterstate('staff',id) = 1)", CERPSqlDatabase.ConnectionModes.Default)

        Call WriteLog("Viewupdate der Datenbank abgeschlossen")
    End Sub

    ''' <summary>
    ''' Copies the package's publish subfolder into PublishPath, overwriting existing files. It is
    ''' skipped when nothing was extracted.
    ''' </summary>
    Private Sub ExtractApplicationFiles()
        If Not String.IsNullOrEmpty(ExtractedUpdateFIlePath) Then
            Call WriteLog("Start Kopie der Anwendungsdaten...")

            If Not IO.Directory.Exists(PublishPath) Then
                IO.Directory.CreateDirectory(PublishPath)
            End If

            My.Computer.FileSystem.CopyDirectory(ExtractedUpdateFIlePath & "\publish", PublishPath, True)
            Call WriteLog("Kopie der Anwendungsdaten beendet")
        End If
    End Sub

    ''' <summary>
    ''' Text is appended, so the log shows the step messages in the order they ran.
    ''' </summary>
    Private Sub WriteLog(ByVal message As String)
        txtUpdateLog.AppendText(message & vbNewLine)
    End Sub

End Class

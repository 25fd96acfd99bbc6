' Runs a wizard that backs up the content database and installs a DispoCalc update from a zip
' archive. It reads the database size, free disk space and both versions, and asks for three
' folders, which it keeps in the current-user registry under "paths". It lists the files of the
' update folder in the grid, and on the last tab extracts the chosen archive, runs its SQL scripts
' and copies its application files and manifest into the publish folder. Unzip, SqlScripts and
' copyApplicationfiles form a chain in which each calls the next only on success, sending progress
' values 14 to 100 to BT.WriteMessage. The flags isCancel and isPathCancel record cancelled folder
' dialogs and decide whether the startup message is written and the grid filled.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibControls
Imports System.Data.SqlClient
Imports Cake.Core
Imports Cake.Core.IO
Imports Cake.Core.Configuration
Imports Cake.Core.Tooling
Imports Cake.Core.Diagnostics
Imports Cake.SqlServer
Imports System.Xml
Imports System.IO
Imports System.IO.Compression
Imports System.Data.Sql
Imports Microsoft.SqlServer.Management.Smo

Public Class WinUpdateWizard
    Inherits CERPWindowOffice2016ExDialogWizard
    Implements Cake.Core.ICakeContext

    ''' <summary>
    ''' BT is created before GetDcVersionAndDCApplication, whose call into paths() writes messages
    ''' through it. InitializeComponent runs before the same call, which writes into labels.
    ''' setLableTexts comes after datbaseSize and freeSpace because it reads dbSizeFinal and
    ''' AvailableFreeSpaceS.
    ''' </summary>
    Public Sub New()

        'Show this Form
        Show()
        Application.DoEvents()

        'Initialize BTUpdata
        BT = New BTUpdater

        'Set startposition
        Location = New Point(480, 175)
        'Load Component
        InitializeComponent()
        datbaseSize()
        freeSpace()
        GetDatabaseVersion()
        GetDcVersionAndDCApplication()
        BT.m_ProcessDialog.AutoClose = False
        BT.m_ProcessDialog.Show()
        ' This is True unless isCancel is False and isPathCancel is True, i.e. the publish folder was
        ' chosen but a path dialog in paths() was cancelled.
        If isCancel Or Not isPathCancel Then
            BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Update-Wizard gestartet"), -1)
        End If

        'Öffnen im Vordergrund
        TopMost = True
        TopMost = False
        lblDBVersion.Text = dbVersion
        gridUpdater.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        ' Adds one text column named "Updates"; Tab_SelectedTabChanged reads the chosen version
        ' from the cell by that name, so both places must use the same name.
        gridUpdater.AddColumn("Updates", " Mögliche Updates durchsuchen", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.Text, _
                              Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.DropDownList, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
        'setLableTexts------------------------------------------------------------------------------------------
        setLableTexts()
        If isCancel Or Not isPathCancel Then
            availableUpdates()
        End If
        ' DbDatabaseBackup_Click reads db.BGW, so this object must exist before that button can
        ' work.
        db = New DatabaseBackup(Me)
    End Sub

    ''' <summary>
    ''' Each fixed drive overwrites the three fields in turn, so they end up holding the values of
    ''' the last fixed drive that DriveInfo.GetDrives returns. The units are decimal (1000), not
    ''' 1024.
    ''' </summary>
    Public Sub freeSpace()
        Dim allDrives() As DriveInfo = DriveInfo.GetDrives()
        For Each d As DriveInfo In allDrives
            If d.DriveType = DriveType.Fixed Then
                ' Example: 250,000,000,000 free bytes give AvailableFreeSpaceMb "250000",
                ' AvailableFreeSpace 250 and AvailableFreeSpaceS "250 GB". The MB value is kept as
                ' a string and turned back into a number with CDbl wherever it is compared.
                AvailableFreeSpaceMb = CStr(Math.Round(d.AvailableFreeSpace / 1000 / 1000))
                AvailableFreeSpace = (d.AvailableFreeSpace / 1000 / 1000 / 1000)
                AvailableFreeSpaceS = CStr(Math.Round(AvailableFreeSpace, 0)) & " GB"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Computes the used size of the database in MB, which is the total size minus the unallocated
    ''' space, both taken from sp_spaceused. If several rows come back, the last one wins.
    ''' </summary>
    Public Sub datbaseSize()

        Dim dbsize As String = ""
        Dim dbunallocatedSpace As String = ""
        Using soDB As CERPSqlDataObject = My.Application.ContentDatabase.GetData("exec sp_spaceused", Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
            Dim drDB As DataRow() = soDB.GetFirstTableSelect("", "")
            For Each r As DataRow In drDB
                dbsize = CStr(r("database_size"))
                dbunallocatedSpace = CStr(r("unallocated space"))
            Next
        End Using

        ' sp_spaceused returns text such as "1234.56 MB". Splitting at the first dot keeps only
        ' the whole MB, "1234". Integer.Parse then needs that part to be digits only.
        Dim DBsizeSpilt() As String = Split(dbsize, ".")
        Dim DBunallocatedSpaceSpilt() As String = Split(dbunallocatedSpace, ".")

        dbsizeS = DBsizeSpilt(0)
        dbunallocatedSpaceS = DBunallocatedSpaceSpilt(0)

        Dim dbsizeNr As Integer
        dbsizeNr = Integer.Parse(dbsizeS)

        Dim dbunallocatedSizeNr As Integer
        dbunallocatedSizeNr = Integer.Parse(dbunallocatedSpaceS)

        ' Example: database_size "1234.56 MB" and unallocated space "100.25 MB" give 1234 - 100 =
        ' 1134 MB.
        dbSizeFinal = dbsizeNr - dbunallocatedSizeNr

    End Sub


    ''' <summary>
    ''' Loads the backup folder and the update-files folder from the registry, or asks for each in
    ''' turn if none is stored. Each choice is saved back to the registry and shown in its label. A
    ''' cancelled dialog moves the wizard to the first tab and sets isPathCancel.
    ''' </summary>
    Public Sub paths()
        Dim pfad As Boolean = False
        If pfad = False Then
            DispoCalcSQLBackup = CERPRegistry.GetValue("paths", "DispCalcDBBackup", Nothing, CERPRegistry.Hives.CurrentUser)
            If CERPRegistry.GetValue("paths", "DispCalcDBBackup", Nothing, CERPRegistry.Hives.CurrentUser) Is Nothing Then
                MsgBox("Bitte geben sie den Pfad für das Datenbankbackup an")
                Dim objfolderdlg As New FolderBrowserDialog
                lblError.Text = "Bitte wählen sie den Pfad für das Datenbankbackup"
                lblError2.Text = "Bitte wählen sie den Pfad für das Datenbankbackup"
                If objfolderdlg.ShowDialog() = DialogResult.OK Then
                    DispoCalcSQLBackup = objfolderdlg.SelectedPath
                    CERPRegistry.SetValue("paths", "DispCalcDBBackup", DispoCalcSQLBackup, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                    BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Der Pfad für die Backup-Files ist: " & DispoCalcSQLBackup), -1)
                    lblPathBackup.Text = DispoCalcSQLBackup
                    pfad = True
                Else
                    BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Auswahl des Backupfades wurde abgebrochen"), -1)
                    Tab.SelectedIndex = 0
                    ' Only choosing the update folder with its button resets isPathCancel.
                    isPathCancel = True
                End If
            Else
                ' A stored folder that no longer exists is created again from its registry value,
                ' so later steps have a target.
                If Directory.Exists(DispoCalcSQLBackup) Then
                    DispoCalcSQLBackup = CERPRegistry.GetValue("paths", "DispCalcDBBackup", Nothing, CERPRegistry.Hives.CurrentUser)
                    lblPathBackup.Text = DispoCalcSQLBackup
                Else
                    DispoCalcSQLBackup = CERPRegistry.GetValue("paths", "DispCalcDBBackup", Nothing, CERPRegistry.Hives.CurrentUser)
                    My.Computer.FileSystem.CreateDirectory(DispoCalcSQLBackup)
                    lblPathBackup.Text = DispoCalcSQLBackup
                End If
            End If

        End If

        ' Same pattern as the backup folder. Unzip and availableUpdates read this registry value
        ' again rather than the field, so this write is what they see.
        DispoCalcUpdateFiles = CERPRegistry.GetValue("paths", "DispoCalcUpdateFiles", Nothing, CERPRegistry.Hives.CurrentUser)
        If CERPRegistry.GetValue("paths", "DispoCalcUpdateFiles", Nothing, CERPRegistry.Hives.CurrentUser) Is Nothing Then
            Dim objfolderdlg1 As New FolderBrowserDialog
            MsgBox("Bitte wählen sie den Pfad für die Update-Files")
            If objfolderdlg1.ShowDialog() = DialogResult.OK Then
                DispoCalcUpdateFiles = objfolderdlg1.SelectedPath
                CERPRegistry.SetValue("paths", "DispoCalcUpdateFiles", DispoCalcUpdateFiles, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Der Pfad für die Update-Files ist: " & DispoCalcUpdateFiles), -1)
                lblPathUpdateFiles.Text = DispoCalcUpdateFiles
            Else
                BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Auswahl des Pfades für die Update-Files wurde abgebrochen"), -1)
                Tab.SelectedIndex = 0
                isPathCancel = True
            End If
        Else
            If Directory.Exists(DispoCalcUpdateFiles) Then
                DispoCalcUpdateFiles = CERPRegistry.GetValue("paths", "DispoCalcUpdateFiles", Nothing, CERPRegistry.Hives.CurrentUser)
                lblPathUpdateFiles.Text = DispoCalcUpdateFiles
            Else
                DispoCalcUpdateFiles = CERPRegistry.GetValue("paths", "DispoCalcUpdateFiles", Nothing, CERPRegistry.Hives.CurrentUser)
                My.Computer.FileSystem.CreateDirectory(DispoCalcUpdateFiles)
                lblPathUpdateFiles.Text = DispoCalcUpdateFiles
            End If
        End If
        ' The database version is read again only when neither folder dialog was cancelled.
        If Not isPathCancel Then

            GetDatabaseVersion()
        End If
    End Sub

    Public Overrides Sub OnSetAppearanceFinished()
        ' Binds the WithEvents field to the second navigation button, so btnNextClicked handles
        ' its clicks. copyApplicationfiles later renames the same item to "Fertig".
        m_nextBtn = m_navbuttonlist.Item(1)
    End Sub

    Public Sub setLableTexts()
        ' dbSizeFinal is in MB, so dividing by 1000 gives GB. Example: 1134 MB gives 1.134, which
        ' is rounded to 1.1 and shown as "1.1 GB".
        Dim dbSizeFinalMb As Double = dbSizeFinal / 1000
        Dim dbSizeFinalMbShort As Double = Math.Round(dbSizeFinalMb, 1)


        Text = "DispoCalc Update"
        StartPageTitle = "Mit diesem Assistent können sie die Datenbank sichern und DispoCalc Updaten"
        StartPageText = ""
        lblVersionDC.Text = "DispoCalc Version: " & dcVersion
        lblSelectUpdate.Text = "Bitte wählen sie das Update aus, welches sie installieren wollen"
        btnBackupPath.Text = "Pfad für Datenbankbackup wählen"
        btnDatabaseBackup.Text = "Datenbankbackup starten"
        btnUpdateFiles.Text = "Pfad für Update-Files"
        btnApplicationFiles.Text = "Pfad für Application-Files"
        lblInstallUpdate.Text = "Update hat begonnen"
        lblDatabaseSize.Text = "Die Datenbank benötigt " & dbSizeFinalMbShort & " GB freien Speicher"
        lblFreeDiskSpace.Text = "Es stehen " & AvailableFreeSpaceS & " freier Speicher auf dem Laufwerk zur Verfügung"
        lblDBVersion.Text = dbVersion


    End Sub


    '-------------------------------First-Weizard-Page------------------------------------------
    'Function that calls the Updatefiles and SQL-Scripts
    '-------------------------------------------------------------------------------------------
    Private Sub Tab_SelectedTabChanged(sender As Object, e As EventArgs) Handles Tab.SelectedTabChanged

        ' Runs each time a tab becomes active. Going back to UiTabPage1 calls paths() again.
        ' Reaching UiTabPage3 starts the whole install chain.
        Select Case Tab.SelectedTab.Name

            Case "Page1"

            Case "UiTabPage1"
                paths()
            Case "UiTabPage2"
                ' Unless a backup was started with the button in this session, the user must
                ' confirm. Answering No moves back to tab index 1.
                If isDbBackup = False Then
                    Select Case MsgBox("Es wurde kein Datenbank-Backup erstellt, wollen sie fortfahren?", MsgBoxStyle.YesNo, "Warnung")
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            Tab.SelectedIndex = 1
                    End Select
                End If

                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Wählen Sie die gewünschte DispoCalc Version zur Installation aus"))

            Case "UiTabPage3"

                ' Without a selected row, the error labels are set and the wizard returns to tab
                ' index 2. With several selected rows, only the first is used.
                If gridUpdater.GetSelectedRows(False) Is Nothing OrElse gridUpdater.GetSelectedRows(False).Count <= 0 Then
                    lblError.Text = "Bitte Wählen sie ein Update aus"
                    lblError2.Text = "Bitte Wählen sie ein Update aus"
                    Tab.SelectedIndex = 2
                Else
                    ' The cell holds the file name without its extension, so Unzip rebuilds
                    ' "<name>.zip" from it.
                    updateVersion = CStr(gridUpdater.GetSelectedRows(False).Item(0).Cells("Updates").Value)
                    WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Starte Entpackungsvorgang"))
                    Unzip()
                End If

        End Select

    End Sub

    'Function gets the from "paths.publish" in registry on pc. Cancels Application if no path in there
    Private Sub GetDcVersionAndDCApplication()
        ' Makes sure a publish folder is stored and reads the DispoCalc version from its manifest.
        ' It then continues into paths() unless the folder choice was cancelled.
        Dim publish As String = ""
        Dim publishFolder As String = ""
        Dim xmlDoc As New Xml.XmlDocument
        If CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser) Is Nothing Then
            MsgBox("Bitte geben Sie den Pfad für den Publish-Ordner an")

            Dim folderDialog As New FolderBrowserDialog
            If folderDialog.ShowDialog() = DialogResult.OK Then
                publishFolder = folderDialog.SelectedPath
                CERPRegistry.SetValue("paths", "publish", publishFolder, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)

            Else
                ' A cancelled choice sets isCancel, which skips the manifest error labels and the
                ' call to paths() below. It also changes the constructor's checks.
                isCancel = True
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Abbruch weil keine Publish-Ordner ausgewählt wurde"))
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Bitte den Update-Wizard neustarten und einen Publish-Ordner auswählen"))
                Me.Close()

            End If
            ' Read back from the registry so the value just written is used. After a cancel it
            ' stays empty.
            publish = CStr(CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser))
        Else
            publish = CStr(CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser))
        End If

        If CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser) = "" Then
                applicationFilePath = "Es wurde kein Ordner gwählt"
                lblApplicationPath.Text = applicationFilePath
            Else
                applicationFilePath = CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser)
                lblApplicationPath.Text = applicationFilePath
            End If

        dcVersion = " DipoCalc Version nicht Verfügbar"
        ' dcVersion keeps the placeholder text unless the manifest file exists.
        If File.Exists(publish & "/DispoCalc.application") Then

            xmlDoc.Load(publish & "/DispoCalc.application")
            ' The version attribute of the first child element "assemblyIdentity" of the
            ' manifest's root becomes dcVersion.
            Dim node2 As XmlElement = xmlDoc.DocumentElement("assemblyIdentity")
            dcVersion = node2.GetAttribute("version")
        Else
            If isCancel = False Then
                isApplicationFiles = False
                lblError.Text = "FEHLER!1 Dispocalc.Application-File ist nicht vorhanden, zum Fortfahren bitte das richtige Verzeichniss angeben"
                lblError2.Text = "FEHLER! 1Dispocalc.Application-File ist nicht vorhanden, zum Fortfahren bitte das richtige Verzeichniss angeben"
                ' The navigation buttons are disabled only when the wizard is on tab index 1.
                ' isApplicationFiles = False makes btnNextClicked disable them on later clicks
                ' too.
                If Tab.SelectedIndex = 1 Then
                    m_navbuttonlist.Item(0).Enabled = False
                    m_navbuttonlist.Item(1).Enabled = False
                    m_navbuttonlist.Item(2).Enabled = False
                End If

            End If

        End If
        If Not isCancel Then
            paths()
        End If

    End Sub

    Public Sub GetDatabaseVersion()
        ' If the procedure returns several rows, the last one wins. With no rows, the version
        ' keeps its earlier values, which are 0.0.0 on the first call.
        Using obj As CERPSqlDataObject = My.Application.ContentDatabase.GetData("exec cerp_public.usr_getversion", Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
            Dim dr As DataRow() = obj.GetFirstTableSelect("", "")
            For Each r As DataRow In dr
                VersionMajor = CInt(r("major"))
                VersionMinor = CInt(r("minor"))
                VersionRevision = CInt(r("revision"))
            Next
            ' Example: major 3, minor 2, revision 15 give "Datenbank Version: 3.2.15".
            dbVersion = "Datenbank Version: " & VersionMajor.ToString & "." & _
            VersionMinor.ToString & "." & _
            VersionRevision.ToString
        End Using
    End Sub

    Private Sub BtnCancle_Click(sender As Object, e As EventArgs)
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    'Button for getting the Update-Files-Path
    Public Sub btnUpdateFiles_Click(sender As Object, e As EventArgs) Handles btnUpdateFiles.Click
        ' Saves a new update-files folder, clears isPathCancel and refills the grid from it. A
        ' cancelled dialog changes nothing.
        Dim objfolderdlg As New FolderBrowserDialog
        If objfolderdlg.ShowDialog() = DialogResult.OK Then
            pathDcUpdateFiles = objfolderdlg.SelectedPath
            CERPRegistry.SetValue("paths", "DispoCalcUpdateFiles", pathDcUpdateFiles, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
            BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Der Pfad für die Backup-Files ist: " & pathDcUpdateFiles), -1)
            lblPathUpdateFiles.Text = pathDcUpdateFiles
            isPathCancel = False
            ' isPathCancel was just set to False, so this condition holds whenever a folder was
            ' chosen.
            If isCancel Or Not isPathCancel Then
                availableUpdates()
            End If
        End If
    End Sub

    'To start the DB-Backup and Update-Wizard
    Public Sub BtnBackupPath_Click(sender As Object, e As EventArgs) Handles btnBackupPath.Click

        Dim objFolderdlg As New FolderBrowserDialog
        If objFolderdlg.ShowDialog() = DialogResult.OK Then
            pathDispCalcDBBackup = objFolderdlg.SelectedPath
            CERPRegistry.SetValue("paths", "DispCalcDBBackup", pathDispCalcDBBackup, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
            BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Der Pfad für die Backup-Files ist: " & pathDispCalcDBBackup), -1)
            lblPathBackup.Text = pathDispCalcDBBackup
        End If

        ' The check runs even if the dialog was cancelled. It compares MB values: dbSizeFinal plus
        ' the 10000 MB buffer against free space measured at startup for the last fixed drive, not
        ' the drive of the chosen folder. Example: 1134 + 10000 = 11134 > 8000 shows the warning.
        If (dbSizeFinal + backupBufferSpace) > CDbl(AvailableFreeSpaceMb) Then
            MsgBox("Bitte wählen Sie ein anderes Laufwerk, auf dem aktuell ausgewähltem Laufwerk ist nicht genügend Speicherpaltz vorhanden")

        End If

    End Sub

    Private Sub DbDatabaseBackup_Click(sender As Object, e As EventArgs) Handles btnDatabaseBackup.Click
        ' A second click while the backup runs does nothing.
        If db.BGW.IsBusy Then Exit Sub

        ' With less than backupBufferSpace MB free, no backup starts. The message shows 10000 /
        ' 1000 = 10 GB.
        If CDbl(AvailableFreeSpaceMb) < backupBufferSpace Then
            MsgBox("Achtung! Auf dem Laufwerk stehen weniger als " & backupBufferSpace / 1000 & " GB frei Speicherplatz zur verfügung.")

        Else
            m_navbuttonlist.Item(0).Enabled = False
            m_navbuttonlist.Item(1).Enabled = False
            m_navbuttonlist.Item(2).Enabled = False

            ' Set before the backup runs, so moving to UiTabPage2 no longer asks for confirmation.
            ' It is never reset, even if the backup fails.
            isDbBackup = True

            db.BGW.RunWorkerAsync()
            BT.m_ProcessDialog.gridResult.AddItem(ProgressMessage.ProgressMessageTypes.Message, "Backup gestartet")
            BT.m_ProcessDialog.gridResult.AddItem(ProgressMessage.ProgressMessageTypes.Message, "Backup Pfad: " & DispoCalcSQLBackup)

        End If

    End Sub
    Public Sub UpdateProgressView(e As PercentCompleteEventArgs)
        ' Goes through m_ProcessDialog.Invoke so the message and percentage are written on the
        ' thread that owns the dialog, which lets this be called from another thread.
        BT.m_ProcessDialog.Invoke(Sub() BT.WriteMessage(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, e.Message), e.Percent))
    End Sub

    Public Sub BackupFinished()
        ' Turns the three navigation buttons back on that DbDatabaseBackup_Click turned off, on
        ' the dialog's own thread.
        BT.m_ProcessDialog.Invoke(Sub()
                                      BT.m_ProcessDialog.gridResult.AddItem(ProgressMessage.ProgressMessageTypes.Message, "Backup beendet")
                                      m_navbuttonlist.Item(0).Enabled = True
                                      m_navbuttonlist.Item(1).Enabled = True
                                      m_navbuttonlist.Item(2).Enabled = True
                                  End Sub)
    End Sub

    'Function for Unzipping the file to a subfolder
    Private Sub Unzip()
        ' Re-reads the folder from the registry, so a folder picked with btnUpdateFiles is used
        ' even though that button stores it in pathDcUpdateFiles.
        DispoCalcUpdateFiles = CERPRegistry.GetValue("paths", "DispoCalcUpdateFiles", Nothing, CERPRegistry.Hives.CurrentUser)
        Dim fileok As Boolean = True
        Try

            ' Example: folder "D:\Upd" and version "1.2.3" give "D:\Upd\1.2.3.zip".
            zipPathFull = DispoCalcUpdateFiles & "\" & updateVersion & ".zip"

            ' The archive is extracted into the update folder itself, so it must contain a top
            ' folder named like the version; SqlScripts and copyApplicationfiles read
            ' "<folder>\<version>\Scripts" and "\Applicationfiles".
            If Not Directory.Exists(DispoCalcUpdateFiles & "\" & updateVersion) Then
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Entpacken der Update-Dateien hat begonnen"), 14)
                ZipFile.ExtractToDirectory(zipPathFull, DispoCalcUpdateFiles)
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Alle Update-Dateien erfolgreich entpackt"), 28)
            Else
                ' An older extraction is deleted first, because ExtractToDirectory throws when a
                ' file it would write already exists.
                Directory.Delete(DispoCalcUpdateFiles & "\" & updateVersion, True)
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Entpacken der Update-Dateien hat begonnen"), 14)
                ZipFile.ExtractToDirectory(zipPathFull, DispoCalcUpdateFiles)
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Alle Update-Dateien erfolgreich entpackt"), 28)
            End If


        Catch ex As Exception
            MsgBox(ex.ToString())
            fileok = False

        End Try

        ' Any exception above is shown in full and stops the chain before any script runs.
        If fileok = True Then
            SqlScripts()
        End If

    End Sub

    Public Sub availableUpdates()
        Dim updateFiles() As String
        Dim availableUpdateFiles As Integer = 0
        Dim warningUpdateFiles As String = "WARNUNG! Bitte wählen Sie den Ordner mit den Update-Files oder kopieren Sie diesen in den Ausgewählten Ordner"
        Dim warningApplicationsFiles As String = "ACHTUNG! Bitte geben Sie den richtigen Ordner für die Application-Files an"

        ' Without a stored folder the grid keeps its old rows.
        DispoCalcUpdateFiles = CERPRegistry.GetValue("paths", "DispoCalcUpdateFiles", Nothing, CERPRegistry.Hives.CurrentUser)
        If Not DispoCalcUpdateFiles Is Nothing Then
            updateFiles = Directory.GetFiles(DispoCalcUpdateFiles)
            gridUpdater.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            gridUpdater.ClearItems()

            For Each elements As String In updateFiles

                ' Every file in the folder is listed, not only archives, and the last extension is
                ' cut off, e.g. "1.2.3.zip" shows as "1.2.3". Each name needs a dot. Extracted
                ' subfolders are not listed. GetFileName cuts at the separator of the system.
                Dim updateFileFull As String = Path.GetFileName(elements)
                updateName = updateFileFull.Substring(0, updateFileFull.LastIndexOf("."))
                gridUpdater.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
                gridUpdater.AddItem(New Object() {updateName})

            Next
        Else
        End If

        ' Builds a two-bit code: 1 when the grid has no rows, plus 2 when the publish folder has
        ' no DispoCalc.application. The Select below picks the warning text from the result, 0 to
        ' 3.
        If gridUpdater.GetRows.Length = 0 Then
            availableUpdateFiles = 1
        End If

        publish = CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser)
        If Not File.Exists(publish & "/DispoCalc.application") Then
            availableUpdateFiles = availableUpdateFiles + 2
        End If

        Select Case availableUpdateFiles
            Case 0
                lblError.Text = ""
                lblError2.Text = ""
            Case 1
                lblError.Text = warningUpdateFiles
                lblError2.Text = warningUpdateFiles
            Case 2
                lblError.Text = warningApplicationsFiles
                lblError2.Text = warningApplicationsFiles
            Case 3
                lblError.Text = warningUpdateFiles & vbNewLine & warningApplicationsFiles
                lblError2.Text = warningUpdateFiles & vbNewLine & warningApplicationsFiles
        End Select


    End Sub


    'Function that executes the SQL-Scripts of the update
    Public Sub SqlScripts()
        Dim sqlOK As Boolean = True
        Try
            ' The navigation buttons stay disabled here until copyApplicationfiles turns the
            ' second one on. After a failure in the scripts, all three stay disabled.
            m_navbuttonlist.Item(0).Enabled = False
            m_navbuttonlist.Item(1).Enabled = False
            m_navbuttonlist.Item(2).Enabled = False
            WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Die Skripte werden ausgeführt"), 42)
            Dim connection As New Microsoft.SqlServer.Management.Common.ServerConnection(My.Application.ContentDatabase.OpenConnection(CERPSqlDatabase.ConnectionModes.Default))


            Dim filePaths As String()

            ' The paths are built from the fields DispoCalcUpdateFiles and updateVersion that
            ' Unzip set just before.
            filePaths = Directory.GetFiles(DispoCalcUpdateFiles & "\" & updateVersion & "\Scripts")
            Array.Sort(filePaths)

            Dim context As ICakeContext = Me
            Dim scriptPath As FilePath = Nothing

            ' Scripts run in the order of their names: Directory.GetFiles does not sort them.
            For Each element As String In filePaths

                Dim pathParts() As String
                pathParts = Split(element, "\")
                ' The file name is taken as the text after the last backslash and used only in the
                ' progress message.
                Dim scriptname As String = pathParts(pathParts.Length - 1)
                WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Es wird Skript " & scriptname & " ausgeführt"), 56)

                scriptPath = New FilePath(element)
                ' A failing script shows a message and stops the scripts: sqlOK turns False, so the
                ' application files are not copied.
                Try
                    ' The form itself is passed as the ICakeContext. The script runs against the
                    ' connection string of the content database.
                    context.ExecuteSqlFile(My.Application.ContentDatabase.ConnectionString, scriptPath)
                Catch
                    MsgBox("Verbindung zum Server fehlgeschlagen")
                    Throw
                End Try
            Next

            WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Die Skripte wurden erfolgreich ausgeführt"), 70)
            lblInstallUpdate.Text = "Update hat begonnen"

        Catch ex As Exception
            sqlOK = False
            MsgBox("Skripte wurde nicht richtig ausgeführt")
        End Try
        ' The application files are copied only when every script ran without an exception.
        If sqlOK Then
            copyApplicationfiles()
        End If

    End Sub

    'Copy Application-Files to DispoCalc-Files and update DispoCalc.Application
    Public Sub copyApplicationfiles()

        ' The publish folder is the target. Files go into "application files\<version>" below it,
        ' which gives every version its own subfolder.
        Dim targetPath As String = CERPRegistry.GetValue("paths", "publish", Nothing, CERPRegistry.Hives.CurrentUser)

        Dim sourcePath As String = targetPath & "\application files"
        ' Overwriting is on, so installing the same version again replaces its files.
        My.Computer.FileSystem.CopyDirectory(DispoCalcUpdateFiles & "\" & updateVersion & "\Applicationfiles", sourcePath & "\" & updateVersion, True)
        ' The manifest in the publish root is replaced only after all application files are
        ' copied, so readers of it see the new version only once its files are in place. All
        ' reads use this spelling too, as file names are case-sensitive off Windows.
        My.Computer.FileSystem.CopyFile((sourcePath & "\" & updateVersion & "\DispoCalc.application"), targetPath + "\DispoCalc.application", True)
        ' Renaming the second navigation button to "Fertig" is the signal that btnNextClicked
        ' checks.
        lblInstallUpdate.Text = "Update beendet"
        m_navbuttonlist.Item(1).Enabled = True
        m_navbuttonlist.Item(1).Text = "Fertig"

        ' The 84 and 100 messages are written after copying has already finished.
        WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Application-Files werden kopiert"), 84)

        WriteMessageInternal(New ProgressMessage(ProgressMessage.ProgressMessageTypes.Message, "Update erfolgreich beendet"), 100)

    End Sub
    ''' <summary>
    ''' The close needs two clicks after "Fertig". On the first, m_finished is still False, so
    ''' nothing closes and the flag is then set. On the second, m_ProcessDialog is closed.
    ''' </summary>
    Private Sub btnNextClicked() Handles m_nextBtn.Click

        If isApplicationFiles = False Then

            m_navbuttonlist.Item(0).Enabled = False
            m_navbuttonlist.Item(1).Enabled = False
            m_navbuttonlist.Item(2).Enabled = False

        End If


        If m_finished Then
            BT.m_ProcessDialog.Close()

        End If


        If m_navbuttonlist.Item(1).Text.Equals("Fertig") Then
                m_finished = True
            End If
    End Sub


    ''' <summary>
    ''' Writes the UTF-8 bytes of the text at the stream's current position. GetBytes does not emit
    ''' a byte order mark, even though the encoding is created with one.
    ''' </summary>
    Private Shared Sub AddText(fs As FileStream, value As String)
        Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(value)
        fs.Write(info, 0, info.Length)
    End Sub

    Private WithEvents m_nextBtn As Janus.Windows.EditControls.UIButton
    Private m_finished As Boolean = False
    ''' <summary>
    ''' The three MB-related fields and backupBufferSpace share MB as their unit.
    ''' </summary>
    Property AutoClose As Boolean = True
    Private db As DatabaseBackup
    Private dbVersion As String
    Private dcVersion As String
    Private updateVersion As String
    Private updateName As String
    Private Property VersionMajor As Integer
    Private Property VersionMinor As Integer
    Private Property VersionRevision As Integer
    Private isDbBackup As Boolean = False
    Private zipPathFull As String
    Private AvailableFreeSpace As Double
    Private AvailableFreeSpaceS As String
    Private AvailableFreeSpaceMb As String
    ''' <summary>
    ''' Free-space buffer in MB, about 10 GB, that the backup checks require beyond the database
    ''' size.
    ''' </summary>
    Private backupBufferSpace As Integer = 10000
    Private DispoCalcUpdateFiles As String = ""
    Private DispoCalcSQLBackup As String = ""
    ''' <summary>
    ''' True once the publish-folder choice was cancelled. It blocks paths() and, with isPathCancel,
    ''' the startup message and grid fill.
    ''' </summary>
    Private isCancel As Boolean = False
    Private applicationFilePath As String = ""
    ''' <summary>
    ''' Set to False when the manifest is missing at startup, and back to True only by choosing a
    ''' folder with the manifest through btnApplicationFiles.
    ''' </summary>
    Private isApplicationFiles As Boolean = True
    Private isPathCancel As Boolean = False
    Private Property pathDispCalcDBBackup As String
    Private Property pathDcUpdateFiles As String
    Private Property dbsizeS As String
    Private Property dbunallocatedSpaceS As String
    ''' <summary>
    ''' Used database size in whole MB, from datbaseSize.
    ''' </summary>
    Private Property dbSizeFinal As Integer
    Private Property BT As BTUpdater
    Private publish As String = ""

    ''' <summary>
    ''' Every ICakeContext member of this form returns Nothing. The form is passed as a context only
    ''' to ExecuteSqlFile in SqlScripts.
    ''' </summary>
    Public ReadOnly Property FileSystem As Cake.Core.IO.IFileSystem Implements Cake.Core.ICakeContext.FileSystem
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Environment As Cake.Core.ICakeEnvironment Implements Cake.Core.ICakeContext.Environment
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Globber As Cake.Core.IO.IGlobber Implements Cake.Core.ICakeContext.Globber
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Log As Cake.Core.Diagnostics.ICakeLog Implements Cake.Core.ICakeContext.Log
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Arguments As Cake.Core.ICakeArguments Implements Cake.Core.ICakeContext.Arguments
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ProcessRunner As Cake.Core.IO.IProcessRunner Implements Cake.Core.ICakeContext.ProcessRunner
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Registry As Cake.Core.IO.IRegistry Implements Cake.Core.ICakeContext.Registry
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Tools As Cake.Core.Tooling.IToolLocator Implements Cake.Core.ICakeContext.Tools
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Data As Cake.Core.ICakeDataResolver Implements Cake.Core.ICakeContext.Data
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Configuration As Cake.Core.Configuration.ICakeConfiguration Implements Cake.Core.ICakeContext.Configuration
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' DoEvents lets the window repaint between the long steps of Unzip, SqlScripts and
    ''' copyApplicationfiles, which run on the UI thread.
    ''' </summary>
    Private Sub WriteMessageInternal(Message As ProgressMessage, Optional progress As Integer = -1)
        BT.WriteMessage(Message, progress)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Stores a new publish folder. The navigation buttons are enabled only when it holds
    ''' DispoCalc.application. availableUpdates runs in both cases to refresh the warning labels.
    ''' The local publish hides the field of the same name.
    ''' </summary>
    Private Sub btnApplicationFiles_Click(sender As Object, e As EventArgs) Handles btnApplicationFiles.Click
        Dim publish As String = ""
        Dim publishFolder As String = ""
        Dim folderDialog As New FolderBrowserDialog
        If folderDialog.ShowDialog() = DialogResult.OK Then
            publishFolder = folderDialog.SelectedPath
            CERPRegistry.SetValue("paths", "publish", publishFolder, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
            lblApplicationPath.Text = publishFolder

            If File.Exists(publishFolder & "/DispoCalc.application") Then
                isApplicationFiles = True
                m_navbuttonlist.Item(0).Enabled = True
                m_navbuttonlist.Item(1).Enabled = True
                m_navbuttonlist.Item(2).Enabled = True
                availableUpdates()

            Else
                m_navbuttonlist.Item(0).Enabled = False
                m_navbuttonlist.Item(1).Enabled = False
                m_navbuttonlist.Item(2).Enabled = False
                availableUpdates()
            End If
        End If
    End Sub
End Class

Imports Quavitix.CERP.LibSystem

''' <summary>
''' Each file is stored as &lt;rootdir&gt;\&lt;random 8-character directory&gt;\&lt;name&gt;, with
''' one database row per file kept through the m_*Procedure stored procedures.
''' </summary>
Public Class FileStorage_Legacy
    Inherits FileStorage

#Region "Properties"
    ''' <summary>
    ''' Anzeige wird ListView-Objekt sein (Ansicht Legacy)
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property DisplayType As FileStorage.FileStorageDisplayTypes = FileStorageDisplayTypes.Legacy


    ''' <summary>
    ''' Die Daten werden als Legacy verarbeitet
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property FileStorageType As FileStorage.FileStorageTypes = FileStorageTypes.Legacy

    Public Overrides ReadOnly Property CanShellFileOperations As Boolean = True

#End Region

#Region "Constructors"
    Public Sub New(ByVal objecttype As String, ByVal objectid As Integer, ByVal objectmappingkey As String, ByVal partitionkey As String, ByVal modulename As Object, ByVal filestoragekey As Object)
        MyBase.New(objecttype, objectid, objectmappingkey, partitionkey, modulename, filestoragekey)
    End Sub
#End Region

#Region "Private Methods"

#End Region

#Region "Public Methods"

#End Region

#Region "Overrides"

    ''' <summary>
    ''' Aktuelle Daten einlesen
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnUpdateCurrentFiles()
        ' The previous dataset is released before it is replaced.
        Memory.DisposeObject(Me.CurrentFiles)

        ' Both reads call the same procedure with the same arguments. Quotes in ObjectType are
        ' doubled so they stay inside the SQL string literal. The copy is taken before dataobj is
        ' disposed.
        Using dataobj = CERPApplication.Instance.ContentDatabase.GetData("exec " & Me.m_selectItemProcedure & " " & Me.ObjectID.ToString & ",'" & ObjectType.Replace("'", "''") & "'", {"object_documents"}, "Datenobjekt")
            Me.CurrentFiles = dataobj.Dataset.Copy()
        End Using

    End Sub

    ''' <summary>
    ''' Liste aller im Filestorage enthaltenen Dateien neu einlesen
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnUpdateAllFiles()
        Memory.DisposeObject(Me.AllFiles)

        Using dataobj = CERPApplication.Instance.ContentDatabase.GetData("exec " & Me.m_selectItemProcedure & " " & Me.ObjectID.ToString & ",'" & ObjectType.Replace("'", "''") & "'", {"object_documents"}, "Datenobjekt")
            Me.AllFiles = dataobj.Dataset.Copy()
        End Using
    End Sub
    ''' <summary>
    ''' Neue Datei hinzufügen.
    ''' </summary>
    ''' <param name="sourcefile">Pfad zur Quelldatei</param>
    ''' <param name="newname"> Neuer Name im Verzeichnis. Es wird die Originalserweiterung übernommen.</param>
    ''' <param name="fs_metadata">Metadaten, die mit übernommen werden.</param>
    ''' <param name="mode">Steuert das Verhalten bei vorhandener Datei. Evtl wird die Datei einfach überschrieben, immer eindeutige Namen erzeugt oder eine Exception geworfen.</param>
    ''' <param name="fldr">nicht benötigt bei Legacy-Dateien</param>
    ''' <returns>Vervollständigtes File-Objekt.</returns>
    ''' <remarks>Nicht überschreiben. Diese Methode muss auch aufgerufen werden, wenn andere Daten gecached werden.</remarks>
    Protected Overrides Function OnAddSingleFile(sourcefile As String, newname As String, fs_metadata As FileStorageFile, ByVal mode As AddSingleFileModes, ByVal fldr As FileStorageFolder) As FileStorageFile

        ' AllFiles is refreshed so that the name check below sees the current database rows.
        UpdateAllFiles()

        Dim rootdir = Me.GetAbsoluteFileOperationsUrl()

        ' sicherstellen, dass der Name der Datei im Filestorage sinnvoll ist
        If newname.Trim.Length = 0 Then
            ' A blank newname falls back to the source file's name, so "C:\tmp\offer.pdf" gives
            ' "offer.pdf".
            Dim fInfo = My.Computer.FileSystem.GetFileInfo(sourcefile)
            newname = fInfo.Name
        End If

        ' Other modes leave newname unchanged. The copy still lands in a fresh directory, so a
        ' duplicate title becomes a second record.
        Select Case mode
            ' Überschreiben aller vorhandenen Dateien
            ' Die Verwendung dieses Modus für Legacy-Dateien ist nicht erlaubt,
            ' da die Einzelreferenzen über die Datenbank nicht auf einmalig überschrieben werden können (lock).
            ' Zur Deaktivierung und Reaktivierung der bisherigen wird jedoch nur die ID benötigt.
            Case FileStorage.AddSingleFileModes.OverwriteIfExists
                Throw New NotImplementedException("Die Operation OverwriteIfExists wird von der Legacy-FileStorage nicht unterstützt")

                ' Umbenennen der zu addierenden Datei, wenn bereits eine Datei mit dem Namen in newname vorhanden ist.
            Case FileStorage.AddSingleFileModes.RenameIfExists
                Dim x = 1

                ' This checks against every document_title of the object, not just one folder.
                ' Quotes are doubled for the filter expression.
                While Me.AllFiles.Tables(0).Select("document_title like '" & newname.Replace("'", "''") & "'").Length > 0
                    Dim xend = ""
                    Dim xbase = newname
                    If newname.Contains(".") Then
                        xend = newname.Substring(newname.LastIndexOf("."))
                        xbase = newname.Substring(0, newname.LastIndexOf("."))
                    End If

                    ' The suffix is added to the current newname each round, so "report.pdf"
                    ' becomes "report (1).pdf" and then "report (1) (2).pdf". A name without a dot
                    ' gets no extension, so "memo" becomes "memo (1)".
                    newname = xbase & " (" & x.ToString & ")" & xend
                    x += 1
                End While
        End Select

        ' Es wird ein zufälliger 8-stelliger Verzeichnispfad erzeugt (Legacyverhalten, keine Chance auf einmalige Namen im Verzeichnis wegen Shorty-Problem)
        Dim retried = 0
        Dim create = False
        Dim objdir = ""
        Do
            ' This makes at most 11 attempts, because retried counts 1 to 11 before the loop gives
            ' up.
            objdir = StringHelper.GetRandomString(8)
            If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.CombinePath(rootdir, objdir)) Then create = True
            retried += 1
        Loop Until (retried > 10) Or create

        ' When all attempts hit existing directories, this throws before anything is written.
        If Not create Then Throw New Exception("Die Vorlage konnte nicht in einen freien Dateisystem-Speicherbereich für Anlagen verschoben werden (out of entropy)")

        ' Ordner erzeugen
        Dim targetdir = My.Computer.FileSystem.CombinePath(rootdir, objdir)
        My.Computer.FileSystem.CreateDirectory(targetdir)

        ' Datei kopieren
        Dim targetfile = My.Computer.FileSystem.CombinePath(targetdir, newname)
        My.Computer.FileSystem.CopyFile(sourcefile, targetfile)

        ' Datei-DB-Eintrag erzeugen
        Dim objs() As Object = {Me.ObjectID, Me.ObjectType, newname, objdir, fs_metadata.TemplateType, fs_metadata.SubObjectID, fs_metadata.SubObjectType, fs_metadata.PaperKey,
                                fs_metadata.FollowUpDate, fs_metadata.ReturnState, fs_metadata.PrinterMapping, fs_metadata.FollowUpDate, fs_metadata.ValidUntil, fs_metadata.Options}

        ' The argument order must match the parameters of m_updateItemProcedure. FollowUpDate is
        ' passed twice, at positions 9 and 12. If this command fails, the copied file and its
        ' directory stay on disk with no record.
        Dim cmd = CERPApplication.Instance.ContentDatabase.CreateExecCommand(Me.m_updateItemProcedure, objs)
        CERPApplication.Instance.ContentDatabase.ExecuteCommand(cmd)

        ' Dateiobjekt erstellen und für die Rückgabe mit Informationen auffüllen
        Dim fl = fs_metadata.Clone
        fl.FileStorage = Me
        ' Url is relative to rootdir and uses '/', for example "ABCDEFGH/offer.pdf". Readers
        ' rebuild the path from it with backslashes.
        fl.Location = New FileStorageLocation(objdir & "/" & newname)


        Return fl
    End Function

    ''' <summary>
    ''' Öffnet die angegebenen Items oder entpackt die originalen Dateien
    ''' Kopien derselben Datei werden nur einmal geöffnet. 
    ''' </summary>
    ''' <param name="fs">Zu öffnende Dokumente.</param>
    ''' <param name="forceEdit">Es wird kein Viewer geöffnet, auch wenn der Item-Type mit ItemTypeSupportsViewing(itemType) abgefragt werden kann.</param>
    ''' <remarks>Nicht überschreiben!</remarks>
    Protected Overrides Sub OnOpenItems(fs() As FileStorageItem, forceEdit As Boolean)
        Dim rootdir = Me.GetAbsoluteFileOperationsUrl()

        For Each item In fs
            ' Example: "\\srv\docs" with "ABCDEFGH/offer.pdf" gives
            ' "\\srv\docs\ABCDEFGH\offer.pdf".
            Dim appath = (rootdir & "\" & item.Location.Url).Replace("/", "\")

            Try
                ' Each item is started on its own. A failure is shown softly, and the loop
                ' continues with the next item.
                ProcessManager.StartProcess(appath)
            Catch ex As Exception
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die Datei '" & appath & "' konnte nicht geöffnet werden." & vbNewLine & ex.Message, "Fehler")
            End Try
        Next
    End Sub


    ''' <summary>
    ''' Legt eine vorhandene Datei in einem temporären Verzeichnis ab und gibt die TempFiles-URL zurück.
    ''' </summary>
    ''' <param name="fsi">Item, das kopiert werden soll</param>
    ''' <returns>Instanz einer temporären Datei (CERPAppLib.TempFileManager). Über die TempFiles-Instanz kann auch das Verzeichnis gelöscht werden.</returns>
    ''' <remarks>Nicht überschreiben!</remarks>
    Protected Overrides Function OnOpenItemCopy(ByVal fsi As FileStorageItem, Optional ByVal revisionid As Integer = 0) As TempFile

        Dim rootdir = Me.GetAbsoluteFileOperationsUrl()

        ' Ablageverzeichnis anlegen
        Dim targetdir = TempDirs.CreateLocalTempDir()

        ' Datei kopieren
        Dim file = DirectCast(fsi, FileStorageFile)
        Dim sourcefile = (rootdir & "\" & file.Location.Url).Replace("/", "\")

        Dim targetfile As New TempFile("", My.Computer.FileSystem.GetFileInfo(sourcefile).Name, "")
        ' CopyFile without overwrite fails on an existing target, so anything already at
        ' targetfile.Path is removed first.
        My.Computer.FileSystem.DeleteFile(targetfile.Path)
        My.Computer.FileSystem.CopyFile(sourcefile, targetfile.Path)

        Return targetfile
    End Function

    ''' <summary>
    ''' Ermittelt die real belegte Größe in Bytes für jedes angegebene Element.
    ''' </summary>
    ''' <param name="fsi">Element, für das die Größe ermittelt werden soll.</param>
    ''' <returns>Größe in Bytes</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnGetItemSize(fsi As FileStorageItem) As Long
        If TypeOf fsi Is FileStorageFile Then
            ' Files report their own length, and anything else is summed as a directory.
            Return My.Computer.FileSystem.GetFileInfo(fsi.GetFullFileOperationsPath).Length
        Else
            Return GetDirectorySize(fsi.GetFullFileOperationsPath)
        End If
    End Function

    Private Function GetDirectorySize(ByVal directory As String) As Long
        Dim length As Long = 0
        ' This sums files at every depth, so an empty directory gives 0.
        For Each filePath As String In My.Computer.FileSystem.GetFiles(directory)
            length = length + My.Computer.FileSystem.GetFileInfo(filePath).Length
        Next
        For Each subdirectory As String In My.Computer.FileSystem.GetDirectories(directory)
            length = length + GetDirectorySize(subdirectory)
        Next
        Return length
    End Function
    ''' <summary>
    ''' Gibt den beschreibenden Namen des Verzeichnisses zurück/gespeichert zurück. 
    ''' </summary>
    ''' <param name="fsi">Element, für das die Location ermittelt werden soll.</param>
    ''' <returns>Ort in String-Darstellung</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnGetItemLocation(fsi As FileStorageItem) As String
        Dim file = My.Computer.FileSystem.GetFileInfo(fsi.GetFullFileOperationsPath)
        ' This returns the containing folder, which is the random per-file directory.
        Return file.Directory.FullName
    End Function

    ''' <summary>
    ''' Benennt ein Element um, sofern noch kein Element mit dem neuen Namen vorhanden ist.
    ''' </summary>
    ''' <param name="fsi"></param>
    ''' <param name="newname"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnRenameItem(fsi As FileStorageItem, newname As String) As Boolean

        ' This refreshes first so the duplicate check sees rows added since the last load.
        UpdateAllFiles()

        ' Kollisionen sicherstellen
        Dim existsrows = Me.AllFiles.Tables(0).Select("document_title like '" & newname.Replace("'", "''") & "'")
        ' A duplicate throws before the file or its record is touched.
        If existsrows.Length > 0 Then
            Throw New System.Data.DuplicateNameException("Ein Element mit dem Namen '" & newname & "' ist bereits vorhanden.")
        End If

        Dim rootdir = Me.GetAbsoluteFileOperationsUrl()
        Dim file = (rootdir & "\" & fsi.Location.Url).Replace("/", "\")

        ' RenameFile takes a bare file name, not a path. The disk is renamed before the database,
        ' so if the procedure call fails, the disk name and document_title differ.
        My.Computer.FileSystem.RenameFile(file, newname)

        CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_renameItemProcedure, {DirectCast(fsi, FileStorageFile).ItemID, newname})


        Return True
    End Function

    Protected Overrides Sub OnDeleteItems(fs() As FileStorageItem)
        Dim rootdir = Me.GetAbsoluteFileOperationsUrl()

        ' Einzelne Dateien durchgehen und das Verzeichnis suchen
        For Each file In fs

            ' absoluten Pfad zusammensetzen
            Dim delpath = (rootdir & "\" & file.Location.Url).Replace("/", "\")

            Try
                ' The file is deleted before its record. If DeleteFile throws, the record stays
                ' and the loop goes on with the next item. The per-file directory is left in
                ' place.
                My.Computer.FileSystem.DeleteFile(delpath)

                ' A non-file item fails the DirectCast here and is reported by the same handler.
                CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_deleteItemProcedure, {DirectCast(file, FileStorageFile).ItemID})
            Catch ex As Exception
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Das Element '" & delpath & "' konnte nicht gelöscht werden." & vbNewLine & ex.Message, "Fehler")
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Ermittelt alle Dateien aus dem Filestorage, die den Suchkriterien entsprechen
    ''' </summary>
    ''' <param name="fsquery">z.B. FileStorage-Suchbedingung</param>
    ''' <param name="useLoadedData">Für Legacy wird der Parameter ignoriert. Die im FileStorage geladenen Daten werden verwendet.</param>
    ''' <returns>Liste von FileStorageItems</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnGetItems(fsquery As FileStorageQuery, Optional ByVal useLoadedData As Boolean = False, Optional ByVal sorter As String = "") As List(Of FileStorageItem)
        Dim ret As New List(Of FileStorageItem)

        ' If AllFiles was never loaded, the list is empty. Nothing is refreshed here, and
        ' useLoadedData has no effect.
        If AllFiles IsNot Nothing Then


            ' SQLQuery is a DataTable filter expression and sorter is a sort expression such as
            ' "document_title ASC". An empty sorter keeps the table order.
            Dim dat = Me.AllFiles.Tables(0).Select(fsquery.SQLQuery, sorter)
            For Each r As DataRow In dat
                Dim i = FileStorageItem.CreateItem(Me, r)

                ret.Add(i)
            Next
        End If

        Return ret
    End Function

    Public Overrides Function GetAbsoluteFileOperationsUrl4Attachments() As String
        Dim urls As New List(Of String)
        If Me.ServerLocation IsNot Nothing Then urls.Add(Me.ServerLocation.FileOperationsUrl)
        If Me.BaseLocation IsNot Nothing Then urls.Add(Me.BaseLocation.FileOperationsUrl)
        If Me.LibraryLocation IsNot Nothing Then urls.Add(Me.LibraryLocation.FileOperationsUrl)

        ' Example: "\\srv\share", "docs" and "lib" are joined to "\\srv\share/docs/lib" and then
        ' turned into "\\srv\share\docs\lib".
        Dim u = FileStorageLocation.MakeUrl(urls, True).Replace("/", "\")

        ' Sonderbehandlung ".doc". Soll im Filestorage eigentlich gar nicht vorhanden sein.
        If u.ToLower.EndsWith(".doc") Then u = u.Substring(0, u.Length - 4)

        Return u
    End Function

    ''' <summary>
    ''' Gibt den lokal für den Benutzer gültigen Pfad als Dateisystem  zurück. 
    ''' </summary>
    ''' <param name="fsi">Element, für das der Pfad ermittelt werden soll</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnGetItemFriendlyPath(fsi As FileStorageItem) As String
        ' This is the same fixed text for every item, not a path.
        Return "Filestorage"
    End Function

    ''' <summary>
    ''' Aktualisiert alle Metadaten, die in einem Item gespeichert sind auch in der Datenbank und für die Laufzeit im Hintergrund.
    ''' Wird nur aufgerufen wenn das ChangeItem()-Event akzeptiert wurde. Andernfalls muss die Klasse die Änderungen selbstständig 
    ''' im Hintergrund aktualisieren.
    ''' </summary>
    ''' <param name="fsis">Liste der Items, die gespeichert werden sollen.</param>
    ''' <param name="metadata">Beinhaltet die zu speichernden Metadaten</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnSaveItemsProperties(fsis() As FileStorageItem, ByVal metadata As FileStorage.MetadataSave)
        For Each fsi In fsis
            ' Metadaten und Databinding aktualisieren
            If TypeOf (fsi) Is FileStorageFile Then
                ' The flags are tested bitwise, so ReturnState Or FollowUpDate makes two procedure
                ' calls per file. Items that are not files are skipped. The values are read from
                ' the item itself.
                If (metadata And FileStorage.MetadataSave.ReturnState) > 0 Then
                    ' Returnstate aktualisieren
                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_updateMetadataReturnstateProcedure, {
                    DirectCast(fsi, FileStorageFile).ItemID,
                    DirectCast(fsi, FileStorageFile).ReturnState
                    })
                End If


                If (metadata And FileStorage.MetadataSave.FollowUpDate) > 0 Then
                    ' Fälligkeit aktualisieren
                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure(Me.m_updateMetadataFollowUpDateProcedure, {
                    DirectCast(fsi, FileStorageFile).ItemID,
                    DirectCast(fsi, FileStorageFile).FollowUpDate
                    })
                End If
            End If
        Next
    End Sub

#End Region

End Class

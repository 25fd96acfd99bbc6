' Runs a scan dialog, lets the user confirm or edit the resulting file's name, and adds the file
' to a file storage, returning the new file's unique id. Cancelling either dialog, or a storage of
' Legacy type, yields Nothing. The scanned temp file is disposed when the function returns on
' every path.
Imports Quavitix.CERP.LibSystem
Imports Syncfusion.Edit.Windows

Public Class Scanner

  Shared Function AddScanToFileStorage(ByVal fs As FileStorage, Optional ByVal fldr As FileStorageFolder = Nothing, Optional ByVal ProposedFileName As String = "", Optional ByVal parent As Form = Nothing)
    Using WinScanner As New WinScanner
    If WinScanner.ShowDialog(parent) <> System.Windows.Forms.DialogResult.OK Then
      Return Nothing
    Else
      Using ResultFile As TempFile = WinScanner.ResultFile
        Using dlgRename As New WinRenameFile
        dlgRename.DialogCaption.Text = "Zieldateinamen festlegen"
        dlgRename.txtDocName.Text = If(ProposedFileName.Length > 0, ProposedFileName, ResultFile.Name)
        If dlgRename.ShowDialog(parent) = DialogResult.OK Then
          dlgRename.txtDocName.Text = FileHelper.FileNameNormalize(dlgRename.txtDocName.Text, "_")
          ' Renaming happens only when the normalized name differs beyond letter case and
          ' surrounding spaces from the temp file's current name.
          If dlgRename.txtDocName.Text.Trim.ToLower <> ResultFile.Name.Trim.ToLower Then
            ResultFile.RenameFile(dlgRename.txtDocName.Text)
          End If
        Else
          Return Nothing
        End If
        End Using

        If Not parent Is Nothing Then parent.Activate()

        If Not fs.FileStorageType = FileStorage.FileStorageTypes.Legacy Then
          ' A name collision in the target folder is resolved through the RenameIfExists mode
          ' rather than aborting the add.
          Dim FileStorageFile As FileStorageFile = fs.AddSingleFile(ResultFile.Path, ResultFile.Name, , FileStorage.AddSingleFileModes.RenameIfExists, fldr)
          Return FileStorageFile.UniqueId
        End If
        Return Nothing
      End Using
    End If
    End Using
  End Function


End Class

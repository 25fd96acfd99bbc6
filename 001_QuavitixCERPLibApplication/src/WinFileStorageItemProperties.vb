Imports Quavitix.CERP.LibSystem

''' <summary>
''' Eigenschaften von Elementen der Dateiablage: Seite "Allgemein" (Name, Typ, Größe, Ort,
''' erstellt/geändert) und bei Dateien "Erweitert" (Wiedervorlage, gültig bis, Rückgabestatus).
''' OK speichert Name und Metadaten.
''' </summary>
Public Class WinFileStorageItemProperties
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    Public Property Filestorage As FileStorage
    Public ReadOnly Property FileStorageItems As New List(Of FileStorageItem)

    Protected m_tabs As New TabControl With {.Dock = DockStyle.Top}
    Protected m_common As New TabPage_WinFileStorageItemProperties_Common With {.Dock = DockStyle.Fill}
    Protected m_extended As New TabPage_WinFileStorageItemProperties_Extended With {.Dock = DockStyle.Fill}

    Public Sub AddContentTypes(attachmenttypes As SortedList(Of String, String))
        If attachmenttypes Is Nothing Then Return
        For Each kv As KeyValuePair(Of String, String) In attachmenttypes
            m_extended.AddObjectType(kv.Key, kv.Value)
        Next
    End Sub

    Public Sub Initialize()
        Me.Text = "Eigenschaften"
        Dim pg As New TabPage("Allgemein")
        pg.Controls.Add(m_common)
        m_tabs.TabPages.Add(pg)
        m_tabs.Height = Me.cmdOk.Top - 8
        Me.PanelContentContainer.Controls.Add(m_tabs)
        If FileStorageItems.Count = 0 Then Return

        Dim fsi As FileStorageItem = FileStorageItems(0)
        m_common.txtName.Text = fsi.Name
        m_common.txtName.Enabled = (FileStorageItems.Count = 1)
        m_common.txtFileLocation.Text = fsi.FriendlyPath
        m_common.lblFileSize.Text = Format(Filestorage.GetItemSize(fsi) / 1024, "#,##0.0") & " KB"
        m_common.lblCreatedDate.Text = Format(fsi.DateCreated, "g")
        m_common.lblCreatedUser.Text = fsi.UserCreated
        m_common.lblModifiedDate.Text = Format(fsi.DateModified, "g")
        m_common.lblModifiedUser.Text = fsi.UserChanged

        Dim fsf As FileStorageFile = TryCast(fsi, FileStorageFile)
        If fsf IsNot Nothing Then
            m_common.lblFileType.Text = fsf.FileType
            m_common.lblDocId.Text = Conv.ToString(fsf.DocID, "")
            m_extended.cmbFollowup.BindableValue = fsf.FollowUpDate
            m_extended.cmbValidUntil.BindableValue = fsf.ValidUntil
            pg = New TabPage("Erweitert")
            pg.Controls.Add(m_extended)
            m_tabs.TabPages.Add(pg)
        End If
    End Sub

    Protected Overrides Sub OnDialogButtonClicked(sender As Janus.Windows.EditControls.UIButton)
        If sender Is Me.cmdOk AndAlso FileStorageItems.Count > 0 Then
            If FileStorageItems.Count = 1 AndAlso m_common.txtName.Text <> FileStorageItems(0).Name Then
                Filestorage.RenameItem(FileStorageItems(0), m_common.txtName.Text)
            End If
            For Each fsf As FileStorageFile In FileStorageItems.OfType(Of FileStorageFile)
                fsf.FollowUpDate = m_extended.cmbFollowup.BindableValue
                fsf.ValidUntil = m_extended.cmbValidUntil.BindableValue
            Next
            Filestorage.SaveItemsProperties(FileStorageItems.ToArray, FileStorage.MetadataSave.FollowUpDate Or FileStorage.MetadataSave.ValidUntil)
        End If
        MyBase.OnDialogButtonClicked(sender)
    End Sub

End Class

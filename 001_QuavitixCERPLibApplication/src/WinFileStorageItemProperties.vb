Imports Quavitix.CERP.LibSystem

''' <summary>
''' Eigenschaften von Elementen der Dateiablage: Seite "Allgemein" (Name, Typ, Größe, Ort,
''' erstellt/geändert) und bei Dateien "Erweitert" (Wiedervorlage, gültig bis, Rückgabestatus).
''' OK speichert Name und Metadaten.
''' </summary>
Public Class WinFileStorageItemProperties
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    Public Property Filestorage As FileStorage
    ''' <summary>
    ''' The caller fills this list before Initialize. Only the first item supplies the values shown.
    ''' </summary>
    Public ReadOnly Property FileStorageItems As New List(Of FileStorageItem)

    Protected m_tabs As New TabControl With {.Dock = DockStyle.Top}
    Protected m_common As New TabPage_WinFileStorageItemProperties_Common With {.Dock = DockStyle.Fill}
    Protected m_extended As New TabPage_WinFileStorageItemProperties_Extended With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Captured when the field is initialized, before the page sits in a tab, so it keeps the
    ''' designer size that OnLoad compares against.
    ''' </summary>
    Private ReadOnly m_pagesize As Size = m_common.Size

    ''' <summary>
    ''' Each pair is handed to the Erweitert page as an object type. Nothing is ignored.
    ''' </summary>
    Public Sub AddContentTypes(attachmenttypes As SortedList(Of String, String))
        If attachmenttypes Is Nothing Then Return
        For Each kv As KeyValuePair(Of String, String) In attachmenttypes
            m_extended.AddObjectType(kv.Key, kv.Value)
        Next
    End Sub

    ''' <summary>
    ''' Call after FileStorageItems is filled. With an empty list, the window shows only the empty
    ''' Allgemein page.
    ''' </summary>
    Public Sub Initialize()
        Me.Text = "Eigenschaften"
        Dim pg As New TabPage("Allgemein")
        pg.Controls.Add(m_common)
        m_tabs.TabPages.Add(pg)
        m_tabs.Height = Me.cmdOk.Top - 8
        Me.PanelContentContainer.Controls.Add(m_tabs)
        ' Stops after the Allgemein tab is added when there are no items.
        If FileStorageItems.Count = 0 Then Return

        Dim fsi As FileStorageItem = FileStorageItems(0)
        m_common.txtName.Text = fsi.Name
        ' The name is editable only for a single item. With several items the first name is shown
        ' but locked, matching the save, which renames only when Count is 1.
        m_common.txtName.Enabled = (FileStorageItems.Count = 1)
        m_common.txtFileLocation.Text = fsi.FriendlyPath
        ' Bytes become kilobytes with one decimal. For example, 2560 bytes gives 2.5, with the
        ' decimal mark of the current culture, plus " KB".
        m_common.lblFileSize.Text = Format(Filestorage.GetItemSize(fsi) / 1024, "#,##0.0") & " KB"
        m_common.lblCreatedDate.Text = Format(fsi.DateCreated, "g")
        m_common.lblCreatedUser.Text = fsi.UserCreated
        m_common.lblModifiedDate.Text = Format(fsi.DateModified, "g")
        m_common.lblModifiedUser.Text = fsi.UserChanged

        ' Only files get a type, document id and the Erweitert page. Other items show just the
        ' common fields.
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

    ' The window grows by what the tabs lack to show the pages whole at their own size (605 x 487 in the designer).
    Protected Overrides Sub OnLoad(e As EventArgs)
        ' For example, a page of 605 x 487 in tabs that display 580 x 450 grows the window by 25 x
        ' 37.
        Me.Size += m_pagesize - m_tabs.DisplayRectangle.Size
        ' Recomputed after the resize, against where cmdOk now sits.
        m_tabs.Height = Me.cmdOk.Top - 8
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnDialogButtonClicked(sender As Janus.Windows.EditControls.UIButton)
        ' Cancel, or an empty list, saves nothing. The base handling below still runs.
        If sender Is Me.cmdOk AndAlso FileStorageItems.Count > 0 Then
            If FileStorageItems.Count = 1 AndAlso m_common.txtName.Text <> FileStorageItems(0).Name Then
                Filestorage.RenameItem(FileStorageItems(0), m_common.txtName.Text)
            End If
            ' The window shows the first file's dates: only a date changed here goes to every file, the others keep their own.
            Dim shown As FileStorageFile = TryCast(FileStorageItems(0), FileStorageFile), save As FileStorage.MetadataSave = 0
            ' If the first item is not a file, save stays 0 and no dates are written, even for
            ' files further down the list.
            If shown IsNot Nothing AndAlso Not Object.Equals(m_extended.cmbFollowup.BindableValue, shown.FollowUpDate) Then save = save Or FileStorage.MetadataSave.FollowUpDate
            If shown IsNot Nothing AndAlso Not Object.Equals(m_extended.cmbValidUntil.BindableValue, shown.ValidUntil) Then save = save Or FileStorage.MetadataSave.ValidUntil
            ' Items that are not FileStorageFile are skipped. A date is copied only when its flag
            ' is set in save.
            For Each fsf As FileStorageFile In FileStorageItems.OfType(Of FileStorageFile)
                If (save And FileStorage.MetadataSave.FollowUpDate) > 0 Then fsf.FollowUpDate = m_extended.cmbFollowup.BindableValue
                If (save And FileStorage.MetadataSave.ValidUntil) > 0 Then fsf.ValidUntil = m_extended.cmbValidUntil.BindableValue
            Next
            Filestorage.SaveItemsProperties(FileStorageItems.ToArray, save)
        End If
        ' Runs for every button, after any saving.
        MyBase.OnDialogButtonClicked(sender)
    End Sub

End Class

' A ribbon panel that lists cached files in an unbound grid and lets the user open them, check
' them in, cancel their checkout or refresh the list. OnLoadInternal builds the columns and then
' calls UpdateFiles, which asks the application's file storage cache manager for files matching
' the five filter properties. As each row loads, its file extension is resolved to an icon in the
' shared IconList and its origin text is filled in. FormattingRow then draws the icon from that
' list. The file commands go through the CacheManager property, so it must be assigned before
' those commands run.
Imports Atapi
Imports Janus.Windows.GridEX

Public Class WinFileStorageCacheManager
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExRibbonPanel

#Region " Private Constructor "
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub
#End Region

#Region "Öffenliche Properties"
    ''' <summary>
    ''' Filter defaults passed unchanged to GetCachedFiles; ModuleName and FilestorageKey start as
    ''' DBNull.Value rather than Nothing.
    ''' </summary>
    Private _Partitionkey As String = "object"
    Private _ObjectType As String = ""
    Private _ObjectID As Integer = 0
    Private _ModuleName As Object = DBNull.Value
    Private _FilestorageKey As Object = DBNull.Value
    Private _CacheManager As FileStorageCacheManager

    Public Property Partitionkey() As String
        Get
            Return _Partitionkey
        End Get
        Set(ByVal value As String)
            _Partitionkey = value
        End Set
    End Property
    Public Property ObjectType() As String
        Get
            Return _ObjectType
        End Get
        Set(ByVal value As String)
            _ObjectType = value
        End Set
    End Property
    Public Property ObjectID() As Integer
        Get
            Return _ObjectID
        End Get
        Set(ByVal value As Integer)
            _ObjectID = value
        End Set
    End Property
    Public Property ModuleName() As Object
        Get
            Return _ModuleName
        End Get
        Set(ByVal value As Object)
            _ModuleName = value
        End Set
    End Property
    Public Property FilestorageKey() As Object
        Get
            Return _FilestorageKey
        End Get
        Set(ByVal value As Object)
            _FilestorageKey = value
        End Set
    End Property
    Public Property CacheManager() As FileStorageCacheManager
        Get
            Return _CacheManager
        End Get
        Set(ByVal value As FileStorageCacheManager)
            _CacheManager = value
        End Set
    End Property
#End Region

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)

        ' Runs after the base styling, so the CERP appearance on the command bar is applied last.
        LibSystem.CERPAppearance.Set(CommandManager, False)
    End Sub


#Region "Just like DesignerMode not working in Vista =( ... ()"
    Protected Sub UpdateFiles()
        ' Clearing first keeps a refresh from appending duplicate rows.
        gridFiles.ClearItems()
        For Each FileCache As FileStorageCacheFile In CERPApplication.Instance.GetFileStorageCacheManager().GetCachedFiles(Partitionkey, ObjectType, ObjectID, ModuleName, FilestorageKey)
            With gridFiles
                ' Value order must match column creation order: icon, filename and objectname
                ' first, then the six hidden key columns. The icon and objectname cells stay empty
                ' here and are filled by the row events.
                .AddItem(New Object() {"", FileCache.FileName, "", FileCache.FileGuid, FileCache.PartitionKey, FileCache.ObjectType, FileCache.ObjectID, FileCache.ModuleName, FileCache.FileStorageKey})
            End With
        Next
        ' Puts the cursor on the first row after each reload.
        gridFiles.MoveFirst()
    End Sub

    ''' <summary>
    ''' Keyed by extension including the dot, for example ".pdf". It is kept for the panel's
    ''' lifetime, so each extension is resolved once and reused across rows and refreshes.
    ''' </summary>
    Private IconList As New SortedList(Of String, Image)()

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        With gridFiles
            .RootTable.RowHeight = 23
            .BoundMode = BoundMode.Unbound
            .AllowRemoveColumns = InheritableBoolean.Default 'withstate?
            ' The image column is fixed at 20 pixels and cannot be resized.
            Dim col As GridEXColumn = .AddColumn("icon", "", 20, "",
                                                    True, True, False, InheritableBoolean.True, ColumnType.Text,
                                                    LibControls.CERPGridEXBase.colformattypes.None, EditType.NoEdit, FilterEditType.Combo, True, _
                                                    InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.ContainsFilter)
            col.ColumnType = ColumnType.Image
            col.AllowSize = False
            .AddColumn("filename", "Dateiname", 170, "",
                    True, True, False, InheritableBoolean.True, ColumnType.Text,
                                LibControls.CERPGridEXBase.colformattypes.None, EditType.NoEdit, FilterEditType.Combo, True, _
                                                InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.ContainsFilter)
            col = .AddColumn("objectname", "Ursprung", 100, "",
                                    True, True, False, InheritableBoolean.True, ColumnType.Text,
                                                LibControls.CERPGridEXBase.colformattypes.None, EditType.NoEdit, FilterEditType.Combo, True, _
                                                                InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.ContainsFilter)
            col.BoundMode = ColumnBoundMode.Bound
            col.DefaultGroupPrefix = ""

            ' The hidden columns carry the file's keys, which the commands and row events read
            ' back by name.
            .AddHiddenColumn("fileguid")
            .AddHiddenColumn("partitionkey")
            .AddHiddenColumn("objecttype")
            .AddHiddenColumn("objectid")
            .AddHiddenColumn("modulename")
            .AddHiddenColumn("filestoragekey")

            .RootTable.SortKeys.Add("filename")

            ' Text the grid shows when UpdateFiles returns no files.
            .BuiltInTexts(GridEXBuiltInText.EmptyGridInfo) = "Es sind aktuell keine Dateien ausgecheckt"
        End With

        UpdateFiles()
    End Sub

    ''' <summary>
    ''' Fills the per-row data that UpdateFiles leaves blank: it caches the extension icon and sets
    ''' the origin text.
    ''' </summary>
    Private Sub gridFiles_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridFiles.LoadingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim strExtension As String = LibSystem.Conv.ToString(e.Row.Cells("filename").Value, "")
            ' Only the part from the last dot is kept, so "report.v2.pdf" gives ".pdf". A name
            ' without a dot, or an empty name, is used whole as the key.
            If strExtension.Contains(".") Then strExtension = strExtension.Substring(strExtension.LastIndexOf("."))

            If Not IconList.ContainsKey(strExtension) Then
                Try
                    Dim iconHandle As IntPtr = LibSystem.FileHelper.GetIconForExtension(strExtension)
                    ' Handles 0 and 1 count as no icon. In that case, and when an exception is
                    ' swallowed below, nothing is cached, so the lookup is tried again on later
                    ' rows and FormattingRow shows the default image meanwhile.
                    If (iconHandle <> New IntPtr(0)) And (iconHandle <> New IntPtr(1)) Then
                        Dim icon As Icon = Drawing.Icon.FromHandle(iconHandle)
                        ' The bitmap copy is taken before the native handle is destroyed and the
                        ' Icon disposed, so the cached image does not depend on either.
                        IconList.Add(strExtension, icon.ToBitmap())
                        DestroyIcon(iconHandle)
                        LibSystem.Memory.DisposeObject(icon)
                    End If
                Catch ex As Exception
                End Try
            End If

            'Ursprung
            Dim strPartitionKey As String = LibSystem.Conv.ToString(e.Row.Cells("partitionkey").Value, "")
            Dim strObjectType As String = LibSystem.Conv.ToString(e.Row.Cells("objecttype").Value, "")
            Dim intObjectID As Integer = LibSystem.Conv.ToInteger(e.Row.Cells("objectid").Value, 0)

            ' For the "object" partition, each loaded row runs one database lookup by object id
            ' and type. A found row gives "name (type name)"; no row gives "Unbekannt".
            If strPartitionKey = "object" Then
                Using OBJ As LibDatabase.Sql.CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData(
                        "cerp_userconf.xsel_objectname", New Object() {intObjectID, strObjectType}, Nothing, "Datenobjekt",
                        LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default, False, "", False)
                    Dim row As DataRow = OBJ.GetFirstTableRow()
                    If row IsNot Nothing Then
                        e.Row.Cells("objectname").Value = LibSystem.Conv.ToString(row("name"), "") & " (" & CERPApplication.Instance.GetObjectTypeName(strObjectType) & ")"
                    Else
                        e.Row.Cells("objectname").Value = "Unbekannt"
                    End If
                End Using
            Else
                ' Other partitions show the panel's Partitionkey property, not the key stored in
                ' the row.
                e.Row.Cells("objectname").Value = "Bereich: " & Partitionkey
            End If

        End If
    End Sub

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="DestroyIcon")>
    Private Shared Function DestroyIcon(ByVal handle As IntPtr) As Boolean
    End Function

    Private Declare Function ExtractIcon Lib "shell32.dll" _
        Alias "ExtractIconA" (ByVal hInst As IntPtr, ByVal lpszExeFileName As String, _
        ByVal nIconIndex As Integer) As IntPtr



    Private Sub gridFiles_ShowContextMenu(sender As Object, isRow As Boolean) Handles gridFiles.ShowContextMenu
        ' The menu opens only when the click is on a row.
        If isRow Then ctxFIles.Show()
    End Sub

    Protected Overrides Sub OnExecuteCommand(cmd As String)
        ' Command keys are matched case-insensitively. Handled commands return early, and any
        ' other key falls through to the base class.
        Select Case cmd.ToLower()
            Case "close"
                Me.Close()
                Return
            Case "fileopen"
                ' Each selected record is opened by the guid in its hidden fileguid column.
                For Each row As Janus.Windows.GridEX.GridEXRow In gridFiles.GetSelectedRecords()
                    Dim strGuid As String = LibSystem.Conv.ToString(row.Cells("fileguid").Value, "")
                    CacheManager.OpenLocalFile(strGuid)
                Next
                Return
            Case "filecheckin"
                ' Check-in failures are counted per file so the remaining selected files are
                ' still processed.
                Dim iCheckinErrorCount As Integer = 0
                For Each row As Janus.Windows.GridEX.GridEXRow In gridFiles.GetSelectedRecords()
                    Dim strGuid As String = LibSystem.Conv.ToString(row.Cells("fileguid").Value, "")
                    Try
                        CacheManager.Checkin(strGuid, Nothing, False)
                    Catch ex As Exception
                        iCheckinErrorCount += 1
                    End Try
                Next
                ' The list is reloaded once after all selected files are processed, whether or not
                ' some check-ins failed.
                UpdateFiles()
                If iCheckinErrorCount > 0 Then
                    LibSystem.MessageBox.ShowWarning("Das Einchecken konnte nicht für alle Dateien problemlos durchgeführt werden.", "Warnung", Nothing)
                End If
                Return
            Case "filecancel"
                ' The Finally block resets the wait cursor even if UpdateFiles or the warning
                ' throws.
                Try
                    Me.UseWaitCursor = True
                    Dim iErrorCount As Integer = 0
                    ' As with check-in, a failure on one file is counted and the loop goes on with
                    ' the rest.
                    For Each row As Janus.Windows.GridEX.GridEXRow In gridFiles.GetSelectedRecords()
                        Try
                            Dim strGuid As String = LibSystem.Conv.ToString(row.Cells("fileguid").Value, "")
                            CacheManager.CancelCheckout(strGuid, Nothing)
                        Catch ex As Exception
                            iErrorCount += 1
                        End Try
                    Next
                    UpdateFiles()
                    If iErrorCount > 0 Then
                        LibSystem.MessageBox.ShowWarning("Das Abbrechen des Auscheckvorgangs konnte nicht für alle Dateien problemlos durchgeführt werden.", "Warnung", Nothing)
                    End If
                Finally
                    Me.UseWaitCursor = False
                End Try
                Return
            Case "viewrefresh"
                UpdateFiles()
                Return
        End Select

        MyBase.OnExecuteCommand(cmd)
    End Sub

    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ' Routes every ribbon or menu click through the same command switch, using the command's
        ' key.
        OnExecuteCommand(e.Command.Key)
    End Sub

    Private Sub gridFiles_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridFiles.FormattingRow
        ' Uses the same extension rule as LoadingRow so both handlers agree on the IconList key.
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim strExtension As String = LibSystem.Conv.ToString(e.Row.Cells("filename").Value, "")
            If strExtension.Contains(".") Then strExtension = strExtension.Substring(strExtension.LastIndexOf("."))

            If IconList.ContainsKey(strExtension) Then
                e.Row.Cells("icon").Image = IconList(strExtension)
            Else
                ' Fallback for extensions that have no cached icon.
                e.Row.Cells("icon").Image = My.Resources.png_16_document_text
            End If
        End If
    End Sub

#End Region

End Class

' Provides a folder view built around a FolderGridEX list, with an optional preview panel, a
' delayed wait overlay, layout storage per user, Excel export and printing. OnCreateControls and
' OnCreateControlsFinished build the controls, SetInterface places them, OnShow restores the
' stored grid layout, and OnHide writes it back together with the preview-pane flag. ShowData
' starts a 2.5-second timer and sets m_SuppressCellChangeEvents; ReadDataFinished stops the timer
' and hides the overlay, and SelectPrevious clears the flag after reselecting the remembered row.
' Menu and ribbon clicks reach OnExecuteCommand, and UpdateMenu copies grid state back into their
' check marks under a lock so those changes do not run commands again.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibControls.VisualIndicators
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.Export
Imports Janus.Windows.TimeLine
Imports Janus.Windows.UI.CommandBars


<ClassVersion("Basisordner zur Verwaltung von Listen", 5, 0, 0, "", "", "")> _
Public Class FolderList
    Inherits Folder
    Implements IFolderPrint, IFolderExportExcel

#Region "Standardfunktionen"

    ' Objekteigenschaften
    Protected WithEvents m_List As FolderGridEX
    ''' <summary>
    ''' Preview panel shown in the AdditionalClient1 area. Its label receives the preview-row text
    ''' of the first selected item, cut to 350 characters.
    ''' </summary>
    Protected WithEvents m_PreviewPanel As CERPPreviewPanel
    Protected WithEvents m_ListPrint As GridEXPrintDocument
    Protected WithEvents m_PrintPreview As PrintPreviewDialog
    Protected WithEvents m_Exporter As GridEXExporter
    Protected WithEvents m_menulist As uiMenuList
    ''' <summary>
    ''' Print document returned by Print_GetDocument. PrintText and PrintLine offset their
    ''' coordinates by this document's margins, so it must be set before either of them draws.
    ''' </summary>
    Protected WithEvents m_printdoc As Printing.PrintDocument
    ''' <summary>
    ''' True while UpdateMenu sets check marks. m_menulist_OnCommandClicked ignores clicks while it
    ''' is set, so the check changes made by UpdateMenu do not execute the toggle commands again.
    ''' </summary>
    Protected m_menulockupdate As Boolean = False
    Protected m_ImageList As New ImageList
    Protected m_IsTimeout As Boolean
    ''' <summary>
    ''' ID cell value of the last selected row. SelectPrevious uses it to find that row again after
    ''' a reload, and OnHide sets it to Nothing so that a hidden folder starts without a remembered
    ''' selection.
    ''' </summary>
    Protected m_CurrentItem As Object = Nothing
    ''' <summary>
    ''' Index of the first visible row, taken on selection and on scrolling. SelectPrevious restores
    ''' it before moving to the remembered row, so the scroll position stays the same across a
    ''' reload.
    ''' </summary>
    Protected m_CurrentFirstRow As Integer
    ''' <summary>
    ''' Whether the preview pane is shown. SetInterface reads it from the application settings, the
    ''' viewpreviewpane command toggles it, and OnHide stores it.
    ''' </summary>
    Protected m_IsPreview As Boolean
    ''' <summary>
    ''' One-shot timer for the wait overlay. ShowData starts it and ReadDataFinished stops it, so
    ''' the overlay only appears when loading takes longer than the interval.
    ''' </summary>
    Protected WithEvents m_UpdateInfoTimer As New Timer
    <Flags()>
    Public Enum FolderListFlags
        ''' <summary>
        ''' Bit flags that can be combined. All is 7, which is 1 + 2 + 4, so it contains every other
        ''' member.
        ''' </summary>
        CanModifyContextMenu = 1
        CanCreateNewItems = 2
        Reserved2 = 4
        All = 7
    End Enum

    Public Enum ListLayoutLocations
        ''' <summary>
        ''' SingleFolder stores the layout under a registry key that ends in FolderID, so each
        ''' folder of a type keeps its own layout. FolderType stores one layout under the key for
        ''' the whole type.
        ''' </summary>
        SingleFolder = 1
        FolderType = 2
    End Enum

    Public Enum HideUpdateInfoMode
        ''' <summary>
        ''' Always hides the overlay as soon as HideUpdateInfo is called. WhenNoReadOperationPending
        ''' hides it only once m_readdatapending is False.
        ''' </summary>
        Always = 1
        WhenNoReadOperationPending = 2
    End Enum
    Protected m_hideupdateinfomode As HideUpdateInfoMode = HideUpdateInfoMode.Always
    Protected m_UpdateInfo As New CERPUpdateInfo
    ''' <summary>
    ''' Master data object for the current load. ReadData releases the previous one and
    ''' OnDisposeDataResources disposes it and sets it to Nothing.
    ''' </summary>
    Protected m_ds_master As CERPSqlDataObject

    Protected m_openoperationinprogress As Boolean = False
    ''' <summary>
    ''' Set by ShowData and cleared by SelectPrevious. While it is True, selection and scroll events
    ''' do not overwrite m_CurrentItem and m_CurrentFirstRow, so the rebinding during a reload
    ''' cannot replace the remembered position.
    ''' </summary>
    Protected m_SuppressCellChangeEvents As Boolean = False

    Protected m_isnologging As Boolean = False

    Private m_SuppressFormattingRow As Boolean = False


    ' Standard-properties
    Protected m_allownew As Boolean = True '-> Wird benötigt für Listenordner ohne Datengrid
    Protected m_allowdelete As Boolean = True '-> Wird benötigt für Listenordner ohne Datengrid

    ' Überschriebene Standardfunktionen

    Public Sub New(Parameters As SortedList, FolderFilter As String)
        MyBase.New(Parameters, FolderFilter)

        ' Sets up the loading circle of the wait overlay: a green colour with alpha 0, a style
        ' preset, the two radii, 48 spokes and the rotation speed.
        With m_UpdateInfo.LoadingCircle
            .Color = Color.FromArgb(0, 0, 192, 0)
            .StylePreset = VisualIndicators.LoadingCircle.StylePresets.Style4
            .InnerCircleRadius = 12
            .OuterCircleRadius = 10
            .NumberSpoke = 48
            .RotationSpeed = 70
        End With

        ' Uses 32-bit colour depth for the images that OnCreateControls attaches to the grid.
        m_ImageList.ColorDepth = ColorDepth.Depth32Bit
    End Sub

    ''' <summary>
    ''' Styles the list, preview panel, overlay, command manager, ribbon and every context menu,
    ''' giving each context menu the 8-point default font. The grid gets GridLines.Both here, in
    ''' place of the RowOutline set in OnCreateControls.
    ''' </summary>
    Protected Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)
        CERPAppearance.Set(m_List, False)
        CERPAppearance.Set(m_PreviewPanel, False)
        CERPAppearance.Set(m_UpdateInfo, False)
        CERPAppearance.Set(m_menulist.CommandManager, False)
        CERPAppearance.Set(m_menulist.Ribbon, False)
        CERPAppearance.Set(m_PreviewPanel, False)
        m_menulist.CommandManager.ShowShadowUnderMenus = True
        For Each cm As UIContextMenu In m_menulist.CommandManager.ContextMenus
            CERPAppearance.Set(cm, False)
            cm.PopupSettings.StateStyles.FormatStyle.Font = My.Application.FontDefault8
        Next
        m_List.GridLines = GridLines.Both
    End Sub

    ''' <summary>
    ''' Creates the list grid, the preview panel, the print preview dialog and the exporter, and
    ''' registers the format styles "yellow", "textgrey2" and "textred". The grid uses the shared
    ''' m_ImageList, and administrative editing starts off.
    ''' </summary>
    Protected Overrides Sub OnCreateControls()
        MyBase.OnCreateControls()
        m_menulist = New uiMenuList
        m_List = New FolderGridEX
        ' Applies the library's KeepRowSettings option to the grid, with no border, row outlines,
        ' and a German text for an empty grid.
        m_List.KeepRowSettings = True
        m_List.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        m_List.GridLines = GridLines.RowOutline
        m_List.BuiltInTexts(GridEXBuiltInText.EmptyGridInfo) = "Es sind keine Elemente vorhanden"

        Dim fs_yellow As New GridEXFormatStyle
        fs_yellow.Key = "yellow"
        fs_yellow.BackColor = System.Drawing.Color.FromArgb(255, 255, 250, 205)
        m_List.FormatStyles.Add(fs_yellow)

        m_List.SelectedFormatStyle.ForeColor = Color.Empty

        m_PreviewPanel = New CERPPreviewPanel
        m_PreviewPanel.GridLeft.BuiltInTexts(GridEXBuiltInText.EmptyGridInfo) = "Es ist keine Vorschau verfügbar"
        m_PreviewPanel.GridLeft.EmptyGridInfoAlignment = ContentAlignment.TopLeft
        m_PrintPreview = New PrintPreviewDialog
        m_Exporter = New GridEXExporter

        ' Listen-Grid einrichten
        m_List.ImageList = m_ImageList
        Dim fs As New GridEXFormatStyle
        fs.Key = "textgrey2"
        fs.ForeColor = SystemColors.GrayText
        m_List.FormatStyles.Add(fs)
        fs = New GridEXFormatStyle
        fs.Key = "textred"
        fs.ForeColor = Color.Red
        m_List.FormatStyles.Add(fs)
        CanEditAdministrative = False
    End Sub

    ''' <summary>
    ''' Adds a command with the given key and text to a context menu. A negative idx appends it at
    ''' the end; 0 or more inserts it at that index, so idx 0 puts it first.
    ''' </summary>
    Public Sub AddMenuCommand(ByVal cm As UIContextMenu, ByVal key As String, ByVal text As String, Optional ByVal idx As Integer = -1)
        Dim newcommand As New UICommand(key, text)
        If idx < 0 Then
            cm.Commands.Add(newcommand)
        Else
            cm.Commands.Insert(idx, newcommand)
        End If
    End Sub

    Public Sub AddMenuSeparator(ByVal cm As UIContextMenu, Optional ByVal idx As Integer = -1)
        ' Separators have no key of their own, so each gets a random eight-character key, which
        ' stops two separators in one menu from sharing a key.
        Dim newcommand As New UICommand(StringHelper.GetRandomString(8), "")
        newcommand.CommandType = CommandType.Separator

        If idx < 0 Then
            cm.Commands.Add(newcommand)
        Else
            cm.Commands.Insert(idx, newcommand)
        End If
    End Sub

    ''' <summary>
    ''' Same as the context-menu overload, but adds to the subcommands of a command, for example a
    ''' dropdown, and handles idx the same way.
    ''' </summary>
    Public Sub AddMenuCommand(ByVal cm As UICommand, ByVal key As String, ByVal text As String, Optional ByVal idx As Integer = -1)
        Dim newcommand As New UICommand(key, text)
        If idx < 0 Then
            cm.Commands.Add(newcommand)
        Else
            cm.Commands.Insert(idx, newcommand)
        End If
    End Sub

    Public Sub AddMenuSeparator(cm As UICommand, Optional ByVal idx As Integer = -1)
        Dim newcommand As New UICommand(StringHelper.GetRandomString(8), "")
        newcommand.CommandType = CommandType.Separator

        If idx < 0 Then
            cm.Commands.Add(newcommand)
        Else
            cm.Commands.Insert(idx, newcommand)
        End If
    End Sub

    ''' <summary>
    ''' Adds the audit columns for creation and change date and user as hidden, filterable,
    ''' read-only columns. The user columns compare by their display text, which List_FormattingRow
    ''' replaces with the full user name.
    ''' </summary>
    Protected Overrides Sub OnCreateControlsFinished()
        MyBase.OnCreateControlsFinished()
        With m_List
            .AddHiddenColumn("sysdatecreated", "Erstellt am", 100, "", False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.DateTime, EditType.NoEdit, FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddHiddenColumn("sysusercreated", "Erstellt durch", 100, "", False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains).CompareTarget = ColumnCompareTarget.Text
            .AddHiddenColumn("sysdatechanged", "Geändert am", 100, "", False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.DateTime, EditType.NoEdit, FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddHiddenColumn("sysuserchanged", "Geändert durch", 100, "", False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains).CompareTarget = ColumnCompareTarget.Text
            ' System columns that hold the two owner user values.
            .AddSystemColumn("ownuser1", "")
            .AddSystemColumn("ownuser2", "")
            .RootTable.RowHeight = 23
        End With
    End Sub


    ''' <summary>
    ''' Places the list in Client1, the preview panel in AdditionalClient1 (visible only when
    ''' m_IsPreview is True), and the menu and ribbon in their areas, then adds the wait overlay on
    ''' top of the Client1 container. The settings key drops the first ten characters of the full
    ''' type name and adds FolderID, the same pattern the layout methods use.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        m_IsPreview = CBool(CERPApplicationSettings.GetInstance.GetSettingValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, "PreviewPanelVisible", 0))
        With m_MainUserInterface
            m_List.Dock = DockStyle.Fill
            .InterfaceAdd(Workplace.UserInterfaceAreas.Client1, m_List)
            .InterfaceStatus(Workplace.UserInterfaceAreas.Client1, True)
            .InterfaceCaption(Workplace.UserInterfaceAreas.Content, Me.FolderTitle)
            .InterfaceCaption(Workplace.UserInterfaceAreas.Client1, "Listenansicht")
            .InterfaceAdd(Workplace.UserInterfaceAreas.AdditionalClient1, m_PreviewPanel)
            .InterfaceStatus(Workplace.UserInterfaceAreas.AdditionalClient1, m_IsPreview)
            .InterfaceCaption(Workplace.UserInterfaceAreas.AdditionalClient1, "") ' Caption wird dynamisch eingetragen
            .InterfaceAdd(Workplace.UserInterfaceAreas.Menu, Me.m_menulist.CommandManager)
            .InterfaceAdd(Workplace.UserInterfaceAreas.Ribbon, Me.m_menulist.Ribbon)
            .uiContentClient1.InnerContainer.Controls.Add(m_UpdateInfo)
        End With

        ' Set the check marks now that the menus exist, so they match the grid's starting state.
        UpdateMenu()
    End Sub

    Protected Overrides Sub OnShow()
        ' Listenlayout laden
        LoadListLayout(ListLayoutLocations.SingleFolder)
        ' Auto-resized columns always fit the width, so only a vertical scroll bar is needed.
        ' Fixed widths need horizontal scrolling as well.
        If Me.ColumnAutoResize Then
            m_List.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Else
            m_List.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        End If

        ' The filter row is set up after the layout, which may have changed FilterMode.
        m_List.InitFilterRow()
        UpdateMenu()
    End Sub

    Public Overrides Sub SetFocus()
        MyBase.SetFocus()
        m_List.Focus()
    End Sub

    ''' <summary>
    ''' Clears the preview text, stores the layout and preview flag, and forgets the current item.
    ''' The layout is saved before FilterMode is set to None, so a visible filter row is stored and
    ''' comes back on the next OnShow.
    ''' </summary>
    Protected Overrides Sub OnHide()
        MyBase.OnHide()
        m_PreviewPanel.LabelPreviewRow.Text = ""
        ' Listenlayout speicher
        SaveListLayout(ListLayoutLocations.SingleFolder)
        m_List.FilterMode = Janus.Windows.GridEX.FilterMode.None
        m_CurrentItem = Nothing

        ' Vorschaueinstellung speichern
        CERPRegistry.SetValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, "previewpanelvisible", m_IsPreview, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
    End Sub

    Protected Overrides Sub OnDisposeControls()
        MyBase.OnDisposeControls()
        ' The menu list is disposed only when this folder is current. In every case the fields are
        ' set to Nothing so that no control references remain.
        If Me.IsCurrentFolder Then m_menulist.Dispose()
        m_menulist = Nothing
        m_List = Nothing
        m_PreviewPanel = Nothing
        m_PrintPreview = Nothing
    End Sub

    ''' <summary>
    ''' Starts a load cycle. m_SuppressCellChangeEvents stays True until SelectPrevious runs, and
    ''' the wait timer starts only when the ShowUpdateWaitMessage setting is on, which it is by
    ''' default (1).
    ''' </summary>
    Public Overrides Sub ShowData(Optional ByVal args() As Object = Nothing)
        MyBase.ShowData()
        m_SuppressCellChangeEvents = True
        If CBool(CERPApplicationSettings.GetInstance.GetSettingValue("UserInterface", "ShowUpdateWaitMessage", 1)) Then
            ' 2.5 seconds: loads that finish sooner never show the overlay, because
            ' ReadDataFinished stops the timer first.
            m_UpdateInfoTimer.Interval = 2500 ' Vorheriges Wert hier war 200')
            m_UpdateInfoTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Chosen by LoadListLayout as the grid's final ColumnAutoResize value, and used by OnShow to
    ''' decide between vertical-only and both scroll bars.
    ''' </summary>
    Public Property ColumnAutoResize() As Boolean = True


    Public Overrides Sub ReadData()
        MyBase.ReadData()
        ' Release the previous master data object, so it does not stay alive next to the new data.
        Memory.DisposeObject(m_ds_master)
    End Sub

    ''' <summary>
    ''' Stop the timer first, so a tick cannot show the overlay after loading has ended, then hide
    ''' an overlay that is already visible.
    ''' </summary>
    Public Overrides Sub ReadDataFinished()
        MyBase.ReadDataFinished()
        m_UpdateInfoTimer.Stop()
        HideUpdateInfo()
    End Sub

    Protected Overrides Sub OnDisposeDataResources()
        MyBase.OnDisposeDataResources()
        If m_ds_master IsNot Nothing Then
            m_ds_master.Dispose()
            m_ds_master = Nothing
        End If
    End Sub

    ''' <summary>
    ''' One-shot: the timer stops itself before doing anything. The overlay appears only if this
    ''' folder is still current, so a folder the user has left does not show a wait message.
    ''' </summary>
    Private Sub UpdateInfoTimer_Tick(ByVal o As Object, ByVal e As EventArgs) Handles m_UpdateInfoTimer.Tick
        m_UpdateInfoTimer.Stop()
        If Me.IsCurrentFolder Then
            CERPTracing.GetInstance.Trace("Die Datenanzeige für den Ordner '" & FolderIdentification & "' dauert länger als " & m_UpdateInfoTimer.Interval.ToString() & "ms. Es wird eine Wartemeldung eingeblendet.", CERPTracing.TraceLevels.Debug, 1, False)
            OnShowUpdateInfo()
        End If
    End Sub

    ''' <summary>
    ''' Centres the overlay over the list using half of each size. Example: a 800×400 list and a
    ''' 100×60 overlay give (400−50, 200−30) = (350, 170). CInt rounds halves to the even number, so
    ''' 801/2 gives 400. Errors during layout are ignored, so showing the overlay cannot stop the
    ''' load.
    ''' </summary>
    Protected Overridable Sub OnShowUpdateInfo()
        Try
            Dim w As Integer = m_List.Width
            Dim h As Integer = m_List.Height

            m_UpdateInfo.Location = New System.Drawing.Point(CInt(w / 2) - CInt(m_UpdateInfo.Width / 2), CInt(h / 2) - CInt(m_UpdateInfo.Height / 2))
            m_UpdateInfo.Show()
            m_UpdateInfo.AnimationStart()
            m_UpdateInfo.BringToFront()
        Catch ex As Exception
        End Try
    End Sub

    Protected Overridable Sub HideUpdateInfo()
        If m_UpdateInfo.Visible Then
            ' Or evaluates both sides. In Always mode the overlay is hidden on every call; in
            ' WhenNoReadOperationPending mode it stays up while m_readdatapending is True.
            If m_hideupdateinfomode = HideUpdateInfoMode.Always Or Not m_readdatapending Then
                CERPTracing.GetInstance.Trace("Die Wartemeldung für die Datenanzeige des Ordners '" & FolderIdentification & "' wird ausgeblendet.", CERPTracing.TraceLevels.Debug, 1, False)
                m_UpdateInfo.Hide()
                m_UpdateInfo.AnimationStop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hook for subclasses. In the base class it only calls HideUpdateInfo.
    ''' </summary>
    Protected Overridable Sub OnUpdateInfoHideRequest() ' Damit diese Funktion ausgeführt wird, muss bei ControlValue "ShowUpdateInfo = True" gesetzt werden und auf eigene Funktion referenziert werden
        HideUpdateInfo()
    End Sub

    Public Overrides Sub Resize()
        MyBase.Resize()

        ' Vorschaufenster aktualisieren, wenn sich Größe der Liste ändert (falls img dimesions sich geändert haben
        m_PreviewPanel.Refresh()
    End Sub

    ''' <summary>
    ''' Restores the grid layout from the XML that SaveListLayout writes to GridSettings under the
    ''' folder key (SingleFolder) or the type key (FolderType). Column entries set visibility, width
    ''' and position; sortkey and group entries rebuild sorting and grouping; the common elements
    ''' set the group box, alternating colours, filter mode and preview row. Keys of columns the
    ''' grid does not have are skipped. If GridSettings is empty, a binary layout stored under
    ''' GridSettingsSimple is loaded instead, if one exists.
    ''' </summary>
    Protected Overridable Sub LoadListLayout(ByVal location As ListLayoutLocations)
        Dim ls As String
        Dim doc As XmlDocument
        Dim node As XmlNode
        Dim i As Integer, x As Integer

        ' Verhindern, dass Spaltenravigation oder Resize die Spaltenweite überschreibt
        m_List.ColumnAutoResize = False

        ' Layout laden
        ls = ""
        If location = ListLayoutLocations.SingleFolder Then
            ls = CERPRegistry.GetValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, "GridSettings", "", CERPRegistry.Hives.CurrentUser)
        Else
            ls = CERPRegistry.GetValue("Folders\" & Me.GetType().ToString().Substring(10), "GridSettings", "", CERPRegistry.Hives.CurrentUser)
        End If

        If ls.Length > 0 Then
            doc = New XmlDocument
            doc.LoadXml(ls)

            ' The column pass runs twice. Assigning one column's position can move columns placed
            ' earlier in the same pass, and the second pass applies every stored position again on
            ' top of the order the first pass left.
            For i = 1 To 2
                For Each node In doc.SelectNodes("/settings/column")
                    If m_List.RootTable.Columns(node.Attributes("key").InnerText) IsNot Nothing Then
                        m_List.RootTable.Columns(node.Attributes("key").InnerText).Visible = If((node.SelectSingleNode("visible").InnerText = "1"), 1, 0)
                        m_List.RootTable.Columns(node.Attributes("key").InnerText).Width = CInt(node.SelectSingleNode("width").InnerText)
                        x = CInt(node.SelectSingleNode("position").InnerText)
                        ' Clamp positions to the last index. Example: with 12 columns a stored
                        ' position of 15 becomes 11, so a layout saved when the grid had more
                        ' columns still loads.
                        If x > m_List.RootTable.Columns.Count - 1 Then x = m_List.RootTable.Columns.Count - 1
                        m_List.RootTable.Columns(node.Attributes("key").InnerText).Position = x
                    End If
                Next
            Next

            ' Sorting and grouping are cleared first, so only what the XML holds remains. The
            ' sortorder element of column entries is not read; sorting comes only from sortkey
            ' entries.
            m_List.RootTable.SortKeys.Clear()
            For Each node In doc.SelectNodes("/settings/sortkey")
                If m_List.RootTable.Columns(node.Attributes("key").InnerText) IsNot Nothing Then
                    m_List.RootTable.SortKeys.Add(m_List.RootTable.Columns(node.Attributes("key").InnerText), CInt(node.SelectSingleNode("sortorder").InnerText))
                End If
            Next

            m_List.RootTable.Groups.Clear()
            For Each node In doc.SelectNodes("/settings/group")
                If m_List.RootTable.Columns(node.Attributes("key").InnerText) IsNot Nothing Then
                    Dim grp As New GridEXGroup(m_List.RootTable.Columns(node.Attributes("key").InnerText))
                    ' A group without a sortorder element keeps the GridEXGroup default.
                    If node.SelectSingleNode("sortorder") IsNot Nothing Then grp.SortOrder = CInt(node.SelectSingleNode("sortorder").InnerText)
                    m_List.RootTable.Groups.Add(grp)
                End If
            Next

            If doc.SelectSingleNode("/settings/common/groupbyboxvisible") IsNot Nothing Then m_List.GroupByBoxVisible = CInt(doc.SelectSingleNode("/settings/common/groupbyboxvisible").InnerText)
            If doc.SelectSingleNode("/settings/common/alternatingcolors") IsNot Nothing Then m_List.AlternatingColors = CInt(doc.SelectSingleNode("/settings/common/alternatingcolors").InnerText)
            If doc.SelectSingleNode("/settings/common/filtermode") IsNot Nothing Then m_List.FilterMode = CInt(doc.SelectSingleNode("/settings/common/filtermode").InnerText)
            If doc.SelectSingleNode("/settings/common/previewrow") IsNot Nothing Then m_List.RootTable.PreviewRow = CInt(doc.SelectSingleNode("/settings/common/previewrow").InnerText)

        Else
            ' vorherige Version lesen und löschen

            Dim ms As MemoryStream
            If location = ListLayoutLocations.SingleFolder Then
                ms = CERPRegistry.GetMemoryStream("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, "GridSettingsSimple", CERPRegistry.Hives.CurrentUser)
            Else
                ms = CERPRegistry.GetMemoryStream("Folders\" & Me.GetType().ToString().Substring(10), "GridSettingsSimple", CERPRegistry.Hives.CurrentUser)
            End If

            If ms IsNot Nothing Then
                m_List.LoadLayoutFile(ms)
            End If
        End If

        ' Automatische Spaltenbreitenanpassung
        m_List.ColumnAutoResize = Me.ColumnAutoResize
    End Sub

    ''' <summary>
    ''' Writes the grid layout as an XML string to GridSettings under the folder or type key. Each
    ''' column gets key, width, visibility as 1 or 0, position and sort order; groups and sort keys
    ''' follow, then a common block with group box, filter mode, alternating colours and preview
    ''' row, as integers. This is the format LoadListLayout reads.
    ''' </summary>
    Protected Overridable Sub SaveListLayout(ByVal location As ListLayoutLocations)
        Dim bb As String
        Dim w As Integer = 0
        Dim v As Integer = 0
        Dim pos As Integer = 0
        Dim sortcnt As Integer
        Dim col As GridEXColumn
        Dim grp As GridEXGroup
        Dim sk As GridEXSortKey

        bb = "<settings>"
        For Each col In m_List.RootTable.Columns
            If col.Visible Then
                v = 1
            Else
                v = 0
            End If

            w = col.Width
            pos = col.Position
            bb &= "<column key=" & ControlChars.Quote & col.Key & ControlChars.Quote & "><width>" & w & "</width><visible>" & v & "</visible><position>" & pos & "</position><sortorder>" & CInt(col.SortOrder) & "</sortorder></column>"
        Next

        For Each grp In m_List.RootTable.Groups
            bb &= "<group key=" & ControlChars.Quote & grp.Column.Key & ControlChars.Quote & "><sortorder>" & CInt(grp.SortOrder) & "</sortorder></group>"
        Next

        ' The count is checked after each key is written, so at most 11 sort keys are stored:
        ' after the 11th, sortcnt is 11, which is greater than 10.
        sortcnt = 0
        For Each sk In m_List.RootTable.SortKeys
            bb &= "<sortkey key=" & ControlChars.Quote & sk.Column.Key & ControlChars.Quote & "><sortorder>" & CInt(sk.SortOrder) & "</sortorder></sortkey>"
            sortcnt += 1
            If sortcnt > 10 Then Exit For
        Next

        bb &= "<common>"
        bb &= "<groupbyboxvisible>" & CInt(m_List.GroupByBoxVisible) & "</groupbyboxvisible>"
        ' The filter mode value is followed by a space inside the element; LoadListLayout's CInt
        ' still reads it as the number.
        bb &= "<filtermode>" & CInt(m_List.FilterMode) & " </filtermode>"
        bb &= "<alternatingcolors>" & CInt(m_List.AlternatingColors) & "</alternatingcolors>"
        bb &= "<previewrow>" & CInt(m_List.RootTable.PreviewRow) & "</previewrow>"
        bb &= "</common>"

        bb &= "</settings>"
        If location = ListLayoutLocations.SingleFolder Then
            CERPRegistry.SetValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, "GridSettings", bb, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        Else
            CERPRegistry.SetValue("Folders\" & Me.GetType().ToString().Substring(10), "GridSettings", bb, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        End If
    End Sub

    ''' <summary>
    ''' Same reading as the folder overload, but for any grid and any registry value name under the
    ''' folder key, so a subclass can store extra grids beside the main list. It runs the column
    ''' pass only once, does not change auto-resize, and has no fallback to a binary layout.
    ''' </summary>
    Protected Overridable Sub LoadListLayout(ByVal lst As Janus.Windows.GridEX.GridEX, ByVal settingskey As String)
        Dim ls As String
        Dim doc As XmlDocument
        Dim node As XmlNode
        Dim x As Integer

        ' Layout laden
        ls = ""
        ls = CERPRegistry.GetValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, settingskey, "", CERPRegistry.Hives.CurrentUser)

        If ls.Length > 0 Then
            doc = New XmlDocument
            doc.LoadXml(ls)

            For Each node In doc.SelectNodes("/settings/column")
                If lst.RootTable.Columns(node.Attributes("key").InnerText) IsNot Nothing Then
                    lst.RootTable.Columns(node.Attributes("key").InnerText).Visible = If((node.SelectSingleNode("visible").InnerText = "1"), 1, 0)
                    lst.RootTable.Columns(node.Attributes("key").InnerText).Width = CInt(node.SelectSingleNode("width").InnerText)
                    x = CInt(node.SelectSingleNode("position").InnerText)
                    If x > lst.RootTable.Columns.Count - 1 Then x = lst.RootTable.Columns.Count - 1
                    lst.RootTable.Columns(node.Attributes("key").InnerText).Position = x
                End If
            Next

            lst.RootTable.SortKeys.Clear()
            For Each node In doc.SelectNodes("/settings/sortkey")
                If lst.RootTable.Columns(node.Attributes("key").InnerText) IsNot Nothing Then
                    lst.RootTable.SortKeys.Add(lst.RootTable.Columns(node.Attributes("key").InnerText), CInt(node.SelectSingleNode("sortorder").InnerText))
                End If
            Next

            lst.RootTable.Groups.Clear()
            For Each node In doc.SelectNodes("/settings/group")
                If lst.RootTable.Columns(node.Attributes("key").InnerText) IsNot Nothing Then
                    Dim grp As New GridEXGroup(lst.RootTable.Columns(node.Attributes("key").InnerText))
                    If node.SelectSingleNode("sortorder") IsNot Nothing Then grp.SortOrder = CInt(node.SelectSingleNode("sortorder").InnerText)
                    lst.RootTable.Groups.Add(grp)
                End If
            Next

            If doc.SelectSingleNode("/settings/common/groupbyboxvisible") IsNot Nothing Then lst.GroupByBoxVisible = CInt(doc.SelectSingleNode("/settings/common/groupbyboxvisible").InnerText)
            If doc.SelectSingleNode("/settings/common/alternatingcolors") IsNot Nothing Then lst.AlternatingColors = CInt(doc.SelectSingleNode("/settings/common/alternatingcolors").InnerText)
            If doc.SelectSingleNode("/settings/common/filtermode") IsNot Nothing Then lst.FilterMode = CInt(doc.SelectSingleNode("/settings/common/filtermode").InnerText)
            If doc.SelectSingleNode("/settings/common/previewrow") IsNot Nothing Then lst.RootTable.PreviewRow = CInt(doc.SelectSingleNode("/settings/common/previewrow").InnerText)
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the overload above: writes the layout of the given grid to settingskey under
    ''' the folder key, in the same XML format and with the same limit of 11 sort keys.
    ''' </summary>
    Protected Overridable Sub SaveListLayout(ByVal lst As Janus.Windows.GridEX.GridEX, ByVal settingskey As String)
        Dim bb As String
        Dim w As Integer = 0
        Dim v As Integer = 0
        Dim pos As Integer = 0
        Dim sortcnt As Integer
        Dim col As GridEXColumn
        Dim grp As GridEXGroup
        Dim sk As GridEXSortKey

        bb = "<settings>"
        For Each col In lst.RootTable.Columns
            If col.Visible Then
                v = 1
            Else
                v = 0
            End If

            w = col.Width
            pos = col.Position
            bb &= "<column key=" & ControlChars.Quote & col.Key & ControlChars.Quote & "><width>" & w & "</width><visible>" & v & "</visible><position>" & pos & "</position><sortorder>" & CInt(col.SortOrder) & "</sortorder></column>"
        Next

        For Each grp In lst.RootTable.Groups
            bb &= "<group key=" & ControlChars.Quote & grp.Column.Key & ControlChars.Quote & "><sortorder>" & CInt(grp.SortOrder) & "</sortorder></group>"
        Next

        sortcnt = 0
        For Each sk In lst.RootTable.SortKeys
            bb &= "<sortkey key=" & ControlChars.Quote & sk.Column.Key & ControlChars.Quote & "><sortorder>" & CInt(sk.SortOrder) & "</sortorder></sortkey>"
            sortcnt += 1
            If sortcnt > 10 Then Exit For
        Next

        bb &= "<common>"
        bb &= "<groupbyboxvisible>" & CInt(lst.GroupByBoxVisible) & "</groupbyboxvisible>"
        bb &= "<filtermode>" & CInt(lst.FilterMode) & " </filtermode>"
        bb &= "<alternatingcolors>" & CInt(lst.AlternatingColors) & "</alternatingcolors>"
        bb &= "<previewrow>" & CInt(lst.RootTable.PreviewRow) & "</previewrow>"
        bb &= "</common>"

        bb &= "</settings>"
        CERPRegistry.SetValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & FolderID, settingskey, bb, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
    End Sub

#End Region
    Public Overrides Sub ChangeAlternatingRows()
        MyBase.ChangeAlternatingRows()
        ' Toggles alternating row colours directly on the grid; the viewlistalternatecolors
        ' command calls UpdateMenu afterwards.
        m_List.AlternatingColors = Not m_List.AlternatingColors
    End Sub

    ''' <summary>
    ''' Copies six states into the check marks of both the command manager and the ribbon: group
    ''' box, filter row (any mode other than None), alternating colours, automatic preview row,
    ''' preview pane and field chooser. Each ribbon command is cast to its real type, checkbox,
    ''' dropdown or button, to reach Checked.
    ''' </summary>
    Protected Overridable Sub UpdateMenu()
        m_menulockupdate = True
        If m_List.GroupByBoxVisible Then
            m_menulist.CommandManager.Commands("viewlistgroupbox").Checked = Janus.Windows.UI.InheritableBoolean.True
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistgroupbox"), Janus.Windows.Ribbon.CheckBoxCommand).Checked = True
        Else
            m_menulist.CommandManager.Commands("viewlistgroupbox").Checked = Janus.Windows.UI.InheritableBoolean.False
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistgroupbox"), Janus.Windows.Ribbon.CheckBoxCommand).Checked = False
        End If
        If m_List.FilterMode <> FilterMode.None Then
            m_menulist.CommandManager.Commands("viewlistfilterrow").Checked = Janus.Windows.UI.InheritableBoolean.True
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistfilterrow"), Janus.Windows.Ribbon.CheckBoxCommand).Checked = True
        Else
            m_menulist.CommandManager.Commands("viewlistfilterrow").Checked = Janus.Windows.UI.InheritableBoolean.False
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistfilterrow"), Janus.Windows.Ribbon.CheckBoxCommand).Checked = False
        End If
        If m_List.AlternatingColors Then
            m_menulist.CommandManager.Commands("viewlistalternatecolors").Checked = Janus.Windows.UI.InheritableBoolean.True
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistalternatecolors"), Janus.Windows.Ribbon.CheckBoxCommand).Checked = True
        Else
            m_menulist.CommandManager.Commands("viewlistalternatecolors").Checked = Janus.Windows.UI.InheritableBoolean.False
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistalternatecolors"), Janus.Windows.Ribbon.CheckBoxCommand).Checked = False
        End If
        If m_List.RootTable.PreviewRow Then
            m_menulist.CommandManager.Commands("viewpreviewautopreview").Checked = Janus.Windows.UI.InheritableBoolean.True
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewpreviewautopreview"), Janus.Windows.Ribbon.DropDownCommand).Checked = True
        Else
            m_menulist.CommandManager.Commands("viewpreviewautopreview").Checked = Janus.Windows.UI.InheritableBoolean.False
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewpreviewautopreview"), Janus.Windows.Ribbon.DropDownCommand).Checked = False
        End If
        If m_IsPreview Then
            m_menulist.CommandManager.Commands("viewpreviewpane").Checked = Janus.Windows.UI.InheritableBoolean.True
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewpreviewpane"), Janus.Windows.Ribbon.ButtonCommand).Checked = True
        Else
            m_menulist.CommandManager.Commands("viewpreviewpane").Checked = Janus.Windows.UI.InheritableBoolean.False
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewpreviewpane"), Janus.Windows.Ribbon.ButtonCommand).Checked = False
        End If
        If m_List.IsFieldChooserVisible Then
            m_menulist.CommandManager.Commands("viewlistfieldchooser").Checked = Janus.Windows.UI.InheritableBoolean.True
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistfieldchooser"), Janus.Windows.Ribbon.ButtonCommand).Checked = True
        Else
            m_menulist.CommandManager.Commands("viewlistfieldchooser").Checked = Janus.Windows.UI.InheritableBoolean.False
            DirectCast(m_menulist.Ribbon.GetAllCommands()("viewlistfieldchooser"), Janus.Windows.Ribbon.ButtonCommand).Checked = False
        End If
        m_menulockupdate = False
    End Sub

    ''' <summary>
    ''' Clicks that arrive while UpdateMenu runs come from its own check changes and are dropped.
    ''' </summary>
    Private Sub m_menulist_OnCommandClicked(ByVal cmd As String) Handles m_menulist.OnCommandClicked
        If Not m_menulockupdate Then
            ExecuteCommand(cmd)
        End If
    End Sub

    ''' <summary>
    ''' Handles the view commands and passes every other key to the base class. Each toggle changes
    ''' the grid or m_IsPreview first and then calls UpdateMenu, so the check marks follow the new
    ''' state.
    ''' </summary>
    Protected Overrides Sub OnExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case "viewlistreset"
                If MessageBox.Show("Möchten Sie die Listenansicht wirklich auf Standardeinstellungen zurücksetzen?" & ControlChars.CrLf & _
                                    "Es werden alle Spaltenanpassungen und Ansichtseinstellungen zurückgesetzt.", _
                                    MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, "Listenansicht zurücksetzen", Nothing) = DialogResult.Yes Then

                    ' The value is cleared after Hide, because OnHide writes the current layout to
                    ' the same GridSettings value. Show then finds it empty and falls back to
                    ' GridSettingsSimple or the grid's defaults, and ShowData reloads the data.
                    Me.Hide()
                    CERPRegistry.SetValue("Folders\" & Me.GetType().ToString().Substring(10) & "\" & Me.FolderID, "GridSettings", "", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                    Me.Show()
                    Me.ShowData()
                End If

            ' Refreshes the data, turning connection and database errors into a CERPException with
            ' a user-facing message. The Finally block puts the cursor back even when one of these
            ' is thrown.
            Case "viewdatarefresh"
                Try
                    Cursor.Current = Cursors.AppStarting
                    ShowData()
                Catch ef As CERPSqlDatabaseConnectionException
                    Throw New CERPException(0, "Der Ordner kann nicht aktualisiert werden, da keine Verbindung zur Datenbank besteht.", ef, False)
                Catch e As CERPDatabaseException
                    Throw New CERPException(0, "Der Ordner konnte nicht aktualisiert werden, da keine Daten aus der Datenbank abgerufen werden konnten.", e, False)
                Finally
                    Cursor.Current = Cursors.Default
                End Try

            Case "viewlistgroupbox"
                m_List.GroupByBoxVisible = Not m_List.GroupByBoxVisible
                UpdateMenu()

            Case "viewlistfilterrow"
                ' The filter row toggles between None and Automatic; any other mode counts as on
                ' and is switched to None.
                If m_List.FilterMode = FilterMode.None Then
                    m_List.FilterMode = FilterMode.Automatic
                Else
                    m_List.FilterMode = FilterMode.None
                End If
                UpdateMenu()

            Case "viewlistalternatecolors"
                ChangeAlternatingRows()
                UpdateMenu()

            Case "viewpreviewautopreview"
                m_List.RootTable.PreviewRow = Not m_List.RootTable.PreviewRow
                UpdateMenu()

            Case "viewlistfieldchooser"
                If m_List.IsFieldChooserVisible Then
                    m_List.HideFieldChooser()
                Else
                    m_List.ShowFieldChooser(My.Forms.WinMain, "Feldauswahlfenster")
                End If
                UpdateMenu()

            Case "viewpreviewpane"
                If m_IsPreview Then
                    m_IsPreview = False
                Else
                    m_IsPreview = True
                End If

                ' Apply the new visibility to the preview area and rebuild the interface so the
                ' change shows at once. OnHide stores the flag.
                m_MainUserInterface.InterfaceStatus(Workplace.UserInterfaceAreas.AdditionalClient1, m_IsPreview)
                m_MainUserInterface.InterfaceSet()
                UpdateMenu()

            Case "starteditselectall"
                HighlightAllItems()

            Case Else
                MyBase.OnExecuteCommand(cmd)
        End Select
    End Sub



    Private Sub m_List_ApplyingFilter(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles m_List.ApplyingFilter
        OnApplyingFilter()
    End Sub

    ''' <summary>
    ''' Hook for subclasses, called from the grid's ApplyingFilter event. The cancel arguments are
    ''' not passed on.
    ''' </summary>
    Protected Overridable Sub OnApplyingFilter()
    End Sub

    Protected Overridable Sub Handler_DoubleClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_List.DoubleClick
        ' A double-click anywhere on the list runs the open command.
        ExecuteCommand("starteditopen")
    End Sub

    Protected Overridable Sub Handler_FilterApplied(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_List.FilterApplied
    End Sub

    ''' <summary>
    ''' On selection change: shows the preview text of the first selected row, remembers that row's
    ''' ID and the first visible row unless a reload is running, updates the status text and calls
    ''' UpdatePreviewPanelPicture. Errors are only traced, so a failure in one part does not end
    ''' selection handling.
    ''' </summary>
    Protected Overridable Sub Handler_ItemSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_List.SelectionChanged
        Dim s As String
        Dim ls As String

        Try
            If m_List.SelectedItems.Count > 0 Then
                If m_List.SelectedItems(0).GetRow.PreviewRowText IsNot Nothing Then
                    Dim cnt As String
                    ' Cut preview text longer than 350 characters. Example: 500 characters give
                    ' the first 350 plus "...", 9 more after the cut.
                    If m_List.SelectedItems(0).GetRow.PreviewRowText.Length > 350 Then
                        cnt = m_List.SelectedItems(0).GetRow.PreviewRowText.Substring(0, 350) & "..."
                    Else
                        cnt = m_List.SelectedItems(0).GetRow.PreviewRowText
                    End If

                    m_PreviewPanel.LabelPreviewRow.Text = cnt
                Else
                    m_PreviewPanel.LabelPreviewRow.Text = ""
                End If
            End If

            ' Die erste Zeile unter folgenden Umständen "merken": Die erste Zeile soll nach einem Fenster-Wechsel wieder verwendet werden. So wird ineffizientes Scrolling vermieden.
            If Not m_SuppressCellChangeEvents And m_List.GetRow IsNot Nothing Then
                m_CurrentItem = m_List.GetRow.Cells("ID").Value
                m_CurrentFirstRow = m_List.FirstRow
            End If

            ' Breadcrumb-Zuordnung variabel
            s = "Objekt"
            ls = "Objekt"
            ' Each noun becomes plural unless its count is 1. Example: 25 records with 3 selected
            ' give "25 Objekte (3 Objekte ausgewählt)". The plural check for the total uses
            ' RowCount while the number shown is RecordCount.
            If m_List.RowCount <> 1 Then s = "Objekte"
            If m_List.SelectedItems.Count <> 1 Then ls = "Objekte"
            My.Application.WinMain.SetLeftStatusText("statuscommon", m_List.RecordCount.ToString() & " " & s & " (" & m_List.SelectedItems.Count.ToString() & " " & ls & " ausgewählt)")

            UpdatePreviewPanelPicture()

        Catch ex As Exception
            CERPTracing.GetInstance.Trace("Bei der Verarbeitung einer Listenauswahl ist ein Fehler aufgetreten. " & ex.Message & _
                                          "Die geänderte Auswahl konnte eventuell nicht für alle Anzeigeelemente übernommen werden.", CERPTracing.TraceLevels.Error, 1, False)
        End Try
    End Sub

    ''' <summary>
    ''' Hook for subclasses to update the preview panel image after each selection change.
    ''' </summary>
    Protected Overridable Sub UpdatePreviewPanelPicture()
    End Sub

    ''' <summary>
    ''' Turns a byte-array column of a DataRow into a Bitmap, or Nothing when the value is DBNull. A
    ''' Bitmap made from a stream needs that stream for its whole life, so the image is copied into
    ''' a new Bitmap and the stream is closed; the caller owns the returned bitmap.
    ''' </summary>
    Protected Function GetDatabaseBitmap(ByVal row As DataRow, ByVal colkey As String) As Bitmap
        Dim str As Stream
        Dim b() As Byte
        Dim bmp As Bitmap

        If Not IsDBNull(row(colkey)) Then
            b = CType(row(colkey), Byte())
            str = New MemoryStream(b, 0, b.Length)
            Using tmp As New Bitmap(str)
                bmp = New Bitmap(tmp)
            End Using
            str.Close()
            str.Dispose()
            Return bmp
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' On right mouse release, the area under the pointer picks the menu: column headers, filter
    ''' row, totals and group box open cmGridHeader; records open cmGridItems; table background,
    ''' group rows, totals and empty space open cmGridBackground. An ObjectDisposedException from a
    ''' menu that is already gone is ignored.
    ''' </summary>
    Protected Overridable Sub Handler_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_List.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                Select Case m_List.HitTest(e.X, e.Y)
                    Case GridArea.ColumnHeaders, GridArea.ColumnHeadersFilter, GridArea.ColumnHeadersTotal, GridArea.GroupByBox
                        CERPAppearance.Set(m_menulist.CommandManager.ContextMenus("cmGridHeader"), False)
                        m_menulist.CommandManager.ContextMenus("cmGridHeader").Show()

                    Case GridArea.Records
                        ' The item menu opens only for rows of the root table; records of child
                        ' tables get no menu. OnListContextMenuShow runs before styling and
                        ' showing, so a subclass can change the commands first.
                        If m_List.ColumnFromPoint(e.X, e.Y).Table.ParentTable Is Nothing Then
                            OnListContextMenuShow(m_menulist.CommandManager.ContextMenus("cmGridItems"))
                            CERPAppearance.Set(m_menulist.CommandManager.ContextMenus("cmGridItems"), False)
                            m_menulist.CommandManager.ContextMenus("cmGridItems").Show()
                        End If

                    Case GridArea.Table, GridArea.GroupHeaders, GridArea.GroupTotals, GridArea.TotalRow, GridArea.Empty
                        CERPAppearance.Set(m_menulist.CommandManager.ContextMenus("cmGridBackground"), False)
                        m_menulist.CommandManager.ContextMenus("cmGridBackground").Show()
                End Select
            Catch ex As ObjectDisposedException
            End Try
        End If
    End Sub

    Protected Overridable Sub OnListContextMenuShow(ByVal ctx As UIContextMenu)

    End Sub

    Private Sub m_List_FieldChooserClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_List.FieldChooserClosed
        ' The field chooser can be closed by the user directly, so the check mark is refreshed
        ' here.
        UpdateMenu()
    End Sub

    ''' <summary>
    ''' Selects the row remembered in m_CurrentItem again after a reload of table 0. It makes column
    ''' key the primary key so Rows.Find can look up the ID, maps the DataRow to a grid row and
    ''' restores the scroll position before moving there. If no row is found, only the scroll
    ''' position is restored.
    ''' </summary>
    Protected Overridable Sub SelectPrevious(ByVal ds As DataSet, ByVal key As String)
        Try
            If m_CurrentItem IsNot Nothing Then
                ds.Tables(0).PrimaryKey = New DataColumn() {ds.Tables(0).Columns(key)}

                ' First get the corresponding datarow
                Dim row As System.Data.DataRow = ds.Tables(0).Rows.Find(m_CurrentItem)

                ' Now get the gridrow corresponding to the datarow
                Dim rw As GridEXRow = m_List.GetRow(row)
                m_List.FirstRow = m_CurrentFirstRow
                If rw IsNot Nothing Then m_List.MoveTo(rw)
            End If
            ' Ends the suppression started in ShowData, on both the success and the error path, so
            ' selection tracking resumes either way.
            m_SuppressCellChangeEvents = False
        Catch ex As Exception
            m_SuppressCellChangeEvents = False
            ' Setting a primary key fails when the column holds duplicate values, which this trace
            ' names as the likely cause.
            CERPTracing.GetInstance.Trace("Ein vorher selektierter Datensatz konnte nicht wieder selektiert werden. Vermutlich sind doppelte Primärschlüssel vorhanden. Tabelle='" & ds.Tables(0).TableName & "', Schlüsselspalte='" & key & "'.", CERPTracing.TraceLevels.Warning, 1, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the overload above for a named table of the dataset.
    ''' </summary>
    Protected Overridable Sub SelectPrevious(ByVal ds As DataSet, ByVal table As String, ByVal key As String)
        Try
            If m_CurrentItem IsNot Nothing Then
                ds.Tables(table).PrimaryKey = New DataColumn() {ds.Tables(table).Columns(key)}

                ' First get the corresponding datarow
                Dim row As System.Data.DataRow = ds.Tables(table).Rows.Find(m_CurrentItem)

                ' Now get the gridrow corresponding to the datarow
                Dim rw As GridEXRow = m_List.GetRow(row)
                m_List.FirstRow = m_CurrentFirstRow
                If rw IsNot Nothing Then m_List.MoveTo(rw)
            End If
            m_SuppressCellChangeEvents = False
        Catch ex As Exception
            m_SuppressCellChangeEvents = False
            CERPTracing.GetInstance.Trace("Ein vorher selektierter Datensatz konnte nicht wieder selektiert werden. Vermutlich sind doppelte Primärschlüssel vorhanden. Tabelle='" & table & "', Schlüsselspalte='" & key & "'.", CERPTracing.TraceLevels.Warning, 1, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds every row index from 0 to RowCount − 1 to the selection; with 0 rows nothing is added.
    ''' </summary>
    Protected Overridable Sub HighlightAllItems()
        Dim i As Integer
        For i = 0 To m_List.RowCount - 1
            m_List.SelectedItems.Add(i)
        Next
    End Sub

    Private Sub m_List_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles m_List.RowDoubleClick
        ' Passes on the grid's current row and column, not the row given in the event arguments.
        OnRowDoubleClick(e.Row.GridEX.CurrentRow, e.Row.GridEX.CurrentColumn)
    End Sub

    Protected Overridable Sub OnRowDoubleClick(ByVal row As GridEXRow, ByVal col As GridEXColumn)
    End Sub

    Protected Overridable Sub OnColumnButtonClick(ByVal e As GridEXColumn)
    End Sub

    Private Sub m_List_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles m_List.ColumnButtonClick
        OnColumnButtonClick(e.Column)
    End Sub

    ''' <summary>
    ''' Refresh runs through the command, so it shares the cursor handling and error mapping of
    ''' viewdatarefresh.
    ''' </summary>
    Public Overrides Sub Update()
        ExecuteCommand("viewdatarefresh")
    End Sub

    Public Overridable Sub UpdateHidden()
        ' Reads data through ReadData only, without the ShowData steps of the refresh command, so
        ' the wait timer and the suppression flag are not set.
        ReadData()
    End Sub

#Region "Exporte"

    ''' <summary>
    ''' Asks for a file name, exports all grid rows into it and offers to open the file. The stream
    ''' is closed in Finally even when Export fails; errors while opening the file and errors while
    ''' exporting each get their own message box. The start directory comes from the application
    ''' settings, with "C:\" as default.
    ''' </summary>
    Public Overridable Sub ExportExcel() Implements IFolderExportExcel.ExportExcel
        Dim o_fs As New SaveFileDialog
        With o_fs
            .Title = "Zu Excel exportieren"
            .Filter = "Excel-Dateien (*.xlsx)|*.xls"
            .InitialDirectory = CStr(CERPApplicationSettings.GetInstance.GetSettingValue("Paths", "ExportExcel", "C:\"))
            .OverwritePrompt = True
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "xls"
            .DereferenceLinks = True
            .ValidateNames = True
        End With

        If o_fs.ShowDialog(My.Forms.WinMain) = DialogResult.OK Then
            Try
                ' Panel "Grid" exportieren
                m_Exporter.ExportMode = ExportMode.AllRows
                m_Exporter.GridEX = m_List
                Dim fs As New FileStream(o_fs.FileName, FileMode.Create)
                Try
                    m_Exporter.Export(fs)
                Finally
                    fs.Close()
                End Try
                Try
                    If MessageBox.Show(LocalizationHelper.LocalizeParameters("Export vollständig. Soll die exportierte Datei geöffnet werden?", o_fs.FileName.ToString, "", "", ""), _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "Exportieren", Nothing) = DialogResult.Yes Then
                        ' Opens the file with whatever program the shell associates with its
                        ' extension.
                        Process.Start(o_fs.FileName())
                    End If
                Catch ex As Exception
                    MessageBox.Show("Die Datei kann nicht geöffnet werden." & ex.Message, _
                        MsgBoxStyle.Critical, "Datei öffnen", Nothing)
                End Try
            Catch ea As Exception
                ' Aufräumen
                MessageBox.Show(LocalizationHelper.LocalizeParameters("Fehler bei Export", o_fs.FileName.ToString, ea.Message.ToString, "", ""), _
                     MsgBoxStyle.Exclamation, "Exportieren", Nothing)
            End Try
        End If
    End Sub

    Public Overridable Function CanExport() As Boolean Implements IFolderExportExcel.CanExport
        Return True
    End Function

#End Region

#Region "Drucke"

    Public Overridable Function CanPrint() As Boolean Implements IFolderPrint.CanPrint
        Return True
    End Function

    ''' <summary>
    ''' Callback given to Print_GetDocument and invoked in Print_EndPrint when it is not Nothing.
    ''' </summary>
    Dim m_pec As IFolderPrint.PrintEndCallback

    ''' <summary>
    ''' Builds a landscape GridEXPrintDocument for the list, or uses the given printer settings and
    ''' their orientation. Margins come from database settings with defaults of 20 mm (left, right,
    ''' bottom) and 30 mm (top).
    ''' </summary>
    Public Overridable Function Print_GetDocument(Optional ByVal settings As Printing.PrinterSettings = Nothing, Optional ByVal pec As IFolderPrint.PrintEndCallback = Nothing) As Drawing.Printing.PrintDocument Implements IFolderPrint.Print_GetDocument
        Dim left As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("objectsettings.printing.marginleft", Nothing, CERPSqlDatabase.ConnectionModes.ReadOnly), 20)
        Dim right As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("objectsettings.printing.marginright", Nothing, CERPSqlDatabase.ConnectionModes.ReadOnly), 20)
        Dim top As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("objectsettings.printing.margintop", Nothing, CERPSqlDatabase.ConnectionModes.ReadOnly), 30)
        Dim bottom As Integer = Conv.ToInteger(CERPApplication.Instance.ContentDatabase.GetSettingValue("objectsettings.printing.marginbottom", Nothing, CERPSqlDatabase.ConnectionModes.ReadOnly), 20)

        m_printdoc = New GridEXPrintDocument
        DirectCast(m_printdoc, Janus.Windows.GridEX.GridEXPrintDocument).GridEX = m_List
        m_printdoc.DocumentName = Me.FolderTitle
        CType(m_printdoc, GridEXPrintDocument).FitColumns = FitColumnsMode.SizingColumns
        If settings IsNot Nothing Then m_printdoc.PrinterSettings = settings
        If settings Is Nothing Then
            m_printdoc.DefaultPageSettings.Landscape = True
        Else
            m_printdoc.DefaultPageSettings.Landscape = settings.DefaultPageSettings.Landscape
        End If

        m_pec = pec

        ' Margins are set in hundredths of an inch, so the millimetre values are divided by 0.254.
        ' Example: 20 mm gives CInt(78.74) = 79 and 30 mm gives CInt(118.11) = 118.
        Print_SetMargins(m_printdoc, CInt(left / 0.254), CInt(bottom / 0.254), CInt(right / 0.254), CInt(top / 0.254))

        ' Reset the page counter here and again in Print_BeginPrint, so every print run starts at
        ' page 1.
        m_pagecount = 0
        Return m_printdoc
    End Function

    ''' <summary>
    ''' Writes the four values unchanged to the default margins. Note the order of parameters: left,
    ''' bottom, right, top.
    ''' </summary>
    Protected Sub Print_SetMargins(pd As Printing.PrintDocument, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer, ByVal top As Integer)
        pd.DefaultPageSettings.Margins.Left = left
        pd.DefaultPageSettings.Margins.Bottom = bottom
        pd.DefaultPageSettings.Margins.Right = right
        pd.DefaultPageSettings.Margins.Top = top
    End Sub

    ''' <summary>
    ''' No stored printer settings; callers get Nothing and Print_GetDocument then uses landscape.
    ''' </summary>
    Public Overridable Function Print_GetPrinterSettings() As Drawing.Printing.PrinterSettings Implements IFolderPrint.Print_GetPrinterSettings
        Return Nothing
    End Function

    Protected Overridable Sub Print_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_printdoc.BeginPrint
        m_pagecount = 0
    End Sub

    Protected Overridable Sub Print_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_printdoc.EndPrint
        If m_pec IsNot Nothing Then m_pec.Invoke()
    End Sub

    ''' <summary>
    ''' Page count from the grid print document; 0 for any other type and for Nothing, because
    ''' TypeOf returns False for Nothing.
    ''' </summary>
    Public Overridable Function Print_GetTotalPages() As Integer Implements IFolderPrint.Print_GetTotalPages
        If TypeOf (m_printdoc) Is GridEXPrintDocument Then
            Return CType(m_printdoc, GridEXPrintDocument).TotalPages
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Page number shown in the footer. Print_PrintPage increments it before drawing, so the first
    ''' page shows 1.
    ''' </summary>
    Protected m_pagecount As Integer = 0

    ''' <summary>
    ''' For each page, counts the page, picks display units for grid and timeline documents and
    ''' millimetres for others, gets the layout data in that unit, and draws the header 2 mm above
    ''' and the footer 1 mm below the print area.
    ''' </summary>
    Protected Overridable Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_printdoc.PrintPage
        Dim pld As PrintingHelper.PageLayoutData

        m_pagecount += 1

        e.Graphics.PageScale = 1

        If TypeOf (m_printdoc) Is GridEXPrintDocument Or TypeOf (m_printdoc) Is TimeLinePrintDocument Then
            pld = PrintingHelper.GetPageLayoutData(m_printdoc, PrintingHelper.SupportedGraphicsUnits.Display)
            e.Graphics.PageUnit = GraphicsUnit.Display
        Else
            pld = PrintingHelper.GetPageLayoutData(m_printdoc, PrintingHelper.SupportedGraphicsUnits.Millimeter)
            e.Graphics.PageUnit = GraphicsUnit.Millimeter
        End If

        Print_Header(m_printdoc, e.Graphics, pld, -2 * pld.OneMillimeter)
        Print_Footer(m_printdoc, e.Graphics, pld, (1 * pld.OneMillimeter))
    End Sub

    ''' <summary>
    ''' Draws a line across the page width starting 1 mm left of the margin, at offset dy, and the
    ''' folder title 9 mm above the top margin. In millimetres the pen is 0.2 wide; in display units
    ''' the default width is used.
    ''' </summary>
    Protected Overridable Sub Print_Header(pd As Printing.PrintDocument, g As System.Drawing.Graphics, pld As PrintingHelper.PageLayoutData, Optional ByVal dy As Integer = 0)
        ' Render horizontal line
        Dim pn As Pen
        If g.PageUnit = GraphicsUnit.Millimeter Then
            pn = New Pen(Color.Black, 0.2)
        Else
            pn = New Pen(Color.Black)
        End If
        PrintLine(pn, g, -pld.OneMillimeter, dy, pld.PageWidth, dy, g.PageUnit)


        ' Render title
        PrintText(g, -pld.OneMillimeter, -9 * pld.OneMillimeter, Me.FolderTitle, 10, FontStyle.Regular, My.Application.FontDefault14Bold, g.PageUnit)

        pn.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a line at page height plus dy, then the current date and time in a 200×20 box on the
    ''' left and "Seite n" right-aligned in a 200×20 box that ends at the right edge of the print
    ''' area.
    ''' </summary>
    Protected Overridable Sub Print_Footer(pd As Printing.PrintDocument, g As System.Drawing.Graphics, pld As PrintingHelper.PageLayoutData, Optional ByVal dy As Integer = 0)
        ' Render horizontal line
        Dim pn As Pen
        If g.PageUnit = GraphicsUnit.Millimeter Then
            pn = New Pen(Color.Black, 0.2)
        Else
            pn = New Pen(Color.Black)
        End If

        PrintLine(pn, g, -pld.OneMillimeter, pld.PageHeight + dy, pld.PageWidth, pld.PageHeight + dy, g.PageUnit)

        ' Render current date/time
        Dim rf As New RectangleF(pld.MarginLeft, pld.MarginTop + pld.PageHeight + dy, 200, 20)
        g.DrawString(Format(Date.Now, "g"), My.Application.FontDefault9, Brushes.Black, rf)

        ' Render footer text
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Far
        rf = New RectangleF(pld.MarginLeft + pld.PageWidth - 200, pld.MarginTop + pld.PageHeight + dy, 200, 20)
        g.DrawString("Seite " & m_pagecount.ToString(), My.Application.FontDefault9, Brushes.Black, rf, sf)

        pn.Dispose()
    End Sub





    ''' <summary>
    ''' Detaches the grid from the print document before dropping it, so the document no longer
    ''' references m_List.
    ''' </summary>
    Public Overridable Sub Print_DisposeDocument() Implements IFolderPrint.Print_DisposeDocument
        If m_printdoc IsNot Nothing Then
            If TypeOf (m_printdoc) Is GridEXPrintDocument Then CType(m_printdoc, GridEXPrintDocument).GridEX = Nothing
            m_printdoc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Draws text at x, y relative to the margins of m_printdoc, setting the page unit of the
    ''' Graphics first. A font passed in belongs to the caller; otherwise a Tahoma font is made with
    ''' the given size and style and released afterwards.
    ''' </summary>
    Protected Sub PrintText(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal text As String, Optional ByVal fsize As Single = 10, Optional ByVal fstyle As FontStyle = FontStyle.Regular, Optional ByVal f As Font = Nothing, Optional ByVal gu As GraphicsUnit = GraphicsUnit.Millimeter)
        Dim fa As Font

        If f IsNot Nothing Then
            fa = f
        Else
            fa = New Font("Tahoma", fsize, fstyle)
        End If

        g.PageUnit = gu
        x += m_printdoc.DefaultPageSettings.Margins.Left
        y += m_printdoc.DefaultPageSettings.Margins.Top
        g.DrawString(text, fa, Brushes.Black, x, y)

        If f Is Nothing Then Memory.DisposeObject(fa)
    End Sub

    ''' <summary>
    ''' Draws a line whose two ends are shifted by the left and top margins of m_printdoc, after
    ''' setting the page unit of the Graphics.
    ''' </summary>
    Protected Sub PrintLine(ByVal p As Pen, ByVal g As Graphics, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, Optional ByVal gu As GraphicsUnit = GraphicsUnit.Millimeter)
        g.PageUnit = gu
        x1 += m_printdoc.DefaultPageSettings.Margins.Left
        y1 += m_printdoc.DefaultPageSettings.Margins.Top
        x2 += m_printdoc.DefaultPageSettings.Margins.Left
        y2 += m_printdoc.DefaultPageSettings.Margins.Top
        g.DrawLine(p, x1, y1, x2, y2)
    End Sub

#End Region

#Region "List"

    ''' <summary>
    ''' Tracks the first visible row while the user scrolls, but not during a reload, where
    ''' scrolling comes from the rebinding.
    ''' </summary>
    Private Sub m_List_ScrollList() Handles m_List.ScrollList
        If Not m_SuppressCellChangeEvents Then
            m_CurrentFirstRow = m_List.FirstRow
        End If
    End Sub

    Private Sub m_List_GetChildList(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.GetChildListEventArgs) Handles m_List.GetChildList
        List_GetChildList(sender, e)
    End Sub

    Private Sub m_List_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles m_List.KeyDown
        List_KeyDown(e)
    End Sub

    Protected Overridable Sub List_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles m_List.LoadingRow
        If e.Row.Table Is e.Row.GridEX.RootTable Then
            If e.Row.RowType = RowType.Record Then
            End If
        End If
    End Sub

    Protected Overridable Sub List_ColumnButtonClick(sender As Object, e As ColumnActionEventArgs) Handles m_List.ColumnButtonClick
    End Sub

    ''' <summary>
    ''' Formats root-table data rows: audit user IDs are shown as full names when user data is
    ''' found, and empty owner name cells show "keine Angabe" in the "textgray" format style. The
    ''' sysuserchanged cell is read only when sysusercreated exists; OnCreateControlsFinished adds
    ''' both. Errors are ignored, so formatting never stops the row from loading.
    ''' </summary>
    Protected Overridable Sub List_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles m_List.FormattingRow
        Try
            If e.Row.Table Is e.Row.GridEX.RootTable Then ' Root
                If e.Row.RowType = RowType.Record Then ' data

                    If m_List.RootTable.Columns.Contains("sysusercreated") Then
                        Dim drus As DataRow
                        If e.Row.Cells("sysusercreated").Value IsNot Nothing Then
                            Dim uid As String = e.Row.Cells("sysusercreated").Value.ToString
                            drus = My.Application.GetUserData(uid)
                            If drus IsNot Nothing Then e.Row.Cells("sysusercreated").Text = drus("username_full").ToString()
                        End If

                        If e.Row.Cells("sysuserchanged").Value IsNot Nothing Then
                            Dim uid As String = e.Row.Cells("sysuserchanged").Value.ToString()
                            drus = My.Application.GetUserData(uid)
                            If drus IsNot Nothing Then e.Row.Cells("sysuserchanged").Text = drus("username_full").ToString()
                        End If
                    End If

                    If m_List.RootTable.Columns.Contains("ownuser1name") Then
                        If Conv.ToString(e.Row.Cells("ownuser1name").Value, "") = "" Then
                            e.Row.Cells("ownuser1name").Text = "keine Angabe"
                            e.Row.Cells("ownuser1name").FormatStyle = m_List.FormatStyles("textgray")
                        End If
                    End If


                    If m_List.RootTable.Columns.Contains("ownuser2name") Then
                        If Conv.ToString(e.Row.Cells("ownuser2name").Value, "") = "" Then
                            e.Row.Cells("ownuser2name").Text = "keine Angabe"
                            e.Row.Cells("ownuser2name").FormatStyle = m_List.FormatStyles("textgray")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hook for subclasses to supply child lists for hierarchical grids.
    ''' </summary>
    Protected Overridable Sub List_GetChildList(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.GetChildListEventArgs)
    End Sub

    Protected Overridable Sub List_KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Ctrl+A selects every row, Delete runs the delete command, and F4 on a record whose
        ' current column has an ellipsis button acts like clicking that button.
        If e.Control And e.KeyCode = Keys.A Then HighlightAllItems()
        If e.KeyCode = Keys.Delete Then ExecuteCommand("starteditdelete")
        If e.KeyCode = Keys.F4 Then
            If m_List.IsRecord() Then ' Spalte mit [...]-Schaltfläche(Buttonstyle)
                If m_List.CurrentColumn IsNot Nothing Then
                    If m_List.CurrentColumn.ButtonStyle = ButtonStyle.Ellipsis Then
                        OnColumnButtonClick(m_List.CurrentColumn)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the edit type of the current column from tags in its Tag text. In the filter row, a
    ''' column tagged both ";edittext" and ";noedit" gets a text box, so it can be filtered even
    ''' though it is read-only. In data rows ";noedit" means no editing unless CanEditAdministrative
    ''' is True; otherwise ";edittext" gives a text box.
    ''' </summary>
    Private Sub m_List_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_List.CurrentCellChanged
        If m_List.GetRow IsNot Nothing AndAlso m_List.GetRow.RowType = RowType.FilterRow Then
            If Not (m_List.CurrentColumn Is Nothing) Then
                If Conv.ToString(m_List.CurrentColumn.Tag, "").Contains(";edittext") Then
                    If Conv.ToString(m_List.CurrentColumn.Tag, "").Contains(";noedit") Then
                        m_List.CurrentColumn.EditType = EditType.TextBox
                    End If

                End If
            End If
        Else
            If Not (m_List.CurrentColumn Is Nothing) Then
                If Conv.ToString(m_List.CurrentColumn.Tag, "").Contains(";noedit") Then
                    If CanEditAdministrative = False Then
                        m_List.CurrentColumn.EditType = EditType.NoEdit
                    Else
                        m_List.CurrentColumn.EditType = EditType.TextBox
                    End If
                ElseIf Conv.ToString(m_List.CurrentColumn.Tag, "").Contains(";edittext") Then

                    m_List.CurrentColumn.EditType = EditType.TextBox
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets columns tagged ";noedit" be edited in data rows. OnCreateControls sets it to False.
    ''' </summary>
    Public Property CanEditAdministrative() As Boolean = False


    Private Sub m_List_DrawGridArea(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.DrawGridAreaEventArgs) Handles m_List.DrawGridArea
        Handler_DrawGridArea(sender, e)
    End Sub

    ''' <summary>
    ''' Hook for subclasses to draw custom content in areas of the grid.
    ''' </summary>
    Protected Overridable Sub Handler_DrawGridArea(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.DrawGridAreaEventArgs)
    End Sub

#End Region


End Class

Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports System.Text

Public Class MailClientMessagesView
    Implements IAppearanceCustom

    ''' <summary>
    ''' True only while Initialize builds the columns; FormattingRow skips every row while it is
    ''' set, so rows are never styled against a half-built layout.
    ''' </summary>
    Protected m_isinitializing As Boolean = False ' Update ist erst aktiv, wenn Initialize() aufgerufen wurde
    ''' <summary>
    ''' Set at the end of Initialize and never reset. UpdateView, AdjustColumnsWidth and
    ''' SelectionChanged do nothing until it is True, because they look up columns by keys that
    ''' Initialize creates.
    ''' </summary>
    Protected m_isinitialized As Boolean = False ' Update ist erst aktiv, wenn Initialize() aufgerufen wurde
    ''' <summary>
    ''' Pending selections, filled by SelectionChanged and drained by TimerSelectMail_Tick. Only the
    ''' last entry is acted on, so several quick clicks collapse into a single preview load.
    ''' </summary>
    Protected m_selectmailqueue As New Queue(Of MailCLientMessagesViewSelectedMailChangedEventArgs)
    ''' <summary>
    ''' Set by Update while the grid is rebound. FormattingRow and SelectionChanged ignore events
    ''' while it is True, so row moves during rebinding neither restyle rows nor queue preview
    ''' loads.
    ''' </summary>
    Protected m_disableupdate As Boolean = False ' Disable update during filling of grid
    ''' <summary>
    ''' Temp directory handed to GetReadableBodyHtml for the mail now in the preview.
    ''' OnMailSelectionChanged creates one per loaded mail and deletes it when the selection moves
    ''' to no mail; an empty string means none exists.
    ''' </summary>
    Protected m_tempdirpreview As String = ""
    ''' <summary>
    ''' Views has no member with value 0, so this initializer gives a valid starting layout; the
    ''' View setter reapplies the layout through UpdateView.
    ''' </summary>
    Protected m_view As Views = Views.Compact
    Protected m_dv As DataView
    ''' <summary>
    ''' Modus der Anzeige im Lesebereich
    ''' </summary>
    Protected m_readingpanemode As ReadingPaneModes = ReadingPaneModes.None
    ''' <summary>
    ''' UID der Nachricht, die sich im Voransichtsbereich befindet
    ''' </summary>
    Protected m_previewmessage_uid As Integer = -1

    'Customized Fonts
    Protected m_tfnt_8 As New Font("Segoe UI", 8)
    ''' <summary>
    ''' The bold 8-point font is used for the sender column and the regular 8-point font for the
    ''' subject and preview columns in Initialize.
    ''' </summary>
    Protected m_tfnt_8_bold As New Font("Segoe UI", 8, FontStyle.Bold)
    Protected m_tfnt_9 As New Font("Segoe UI", 9)
    Protected m_tfnt_9_bold As New Font("Segoe UI", 9, FontStyle.Bold)

    ''' <summary>
    ''' The message now shown in the reading pane; SetMailClientMessagePreview sets it and clears it
    ''' to Nothing when the pane is emptied.
    ''' </summary>
    Protected m_mmb As MailBee.Mime.MailMessage

    ''' <summary>
    ''' Shared images assigned in FormattingRow: the paperclip for rows whose hasattachments flag is
    ''' set, the check mark for rows whose workflow_state_key holds a processed token.
    ''' </summary>
    Protected m_png_16_attachment As Image = My.Resources.png_16_attachment
    Protected m_png_16_checked As Image = My.Resources.png_16_ok_v3

    ''' <summary>
    ''' Wird ausgelöst, wenn eine neue Mail ausgewählt wird
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Event SelectedMailChanged(sender As Object, e As MailCLientMessagesViewSelectedMailChangedEventArgs)


    ''' <summary>
    ''' Wird ausgelöst, wenn ein Kontextmenupunkt angeklickt wurde
    ''' </summary>
    ''' <param name="cmd"></param>
    Public Event OnExecuteCommand(cmd As String)

    ''' <summary>
    ''' MailClient
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Angebundener MailClienten</remarks>
    Public Property MailClient As MailClient

    ''' <summary>
    ''' Modus der Anzeige im Lesebereich
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReadingPaneMode As ReadingPaneModes
        Get
            Return m_readingpanemode
        End Get
        Set(value As ReadingPaneModes)
            m_readingpanemode = value
            Me.UpdateView()
        End Set
    End Property

    ''' <summary>
    ''' Aktuelle Ansichtsform
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property View As Views
        Get
            Return m_view
        End Get
        Set(value As Views)
            m_view = value
            Me.UpdateView()
        End Set
    End Property

    ''' <summary>
    ''' Tokens that mark a mail as processed. FormattingRow upper-cases the row's tokens and
    ''' compares them with a case-sensitive Contains, so an entry matches only if it is stored in
    ''' upper case. When the list is Nothing, no row gets a check mark.
    ''' </summary>
    Public Property TokenForProcessedState As List(Of String)

    ''' <summary>
    ''' Layout setzen
    ''' </summary>
    ''' <param name="bDontStyle">if a control isn't to style set lodDontStyle to false</param>
    ''' <remarks></remarks>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        ' Applies the shared application appearance to the context-menu command manager.
        CERPAppearance.Set(CommandManager, False)
    End Sub


    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    ''' <summary>
    ''' Initialisierung der Anzeige
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize()
        ' Blocks FormattingRow while the grid is reconfigured below.
        m_isinitializing = True

        Dim col As Janus.Windows.GridEX.GridEXColumn

        With Me.gridMessagesView
            ' German captions for the date groups the grid produces, because the rows are grouped
            ' by date_received with a date interval further down.
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextToday) = "Heute"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextYesterday) = "Gestern"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextTomorrow) = "Morgen"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextLastWeek) = "Letzte Woche"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextLastTwoWeeks) = "Vor zwei Wochen"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextOlder) = "Älter"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextThisMonth) = "In diesem Monat"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextLastMonth) = "Letzter Monat"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextLastThreeWeeks) = "Vor drei Wochen"
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupTextNoDate) = "Ohne Datumsangabe"
        End With

        ' Spalten et al. dynamisch erzeugen
        With Me.gridMessagesView
            .SaveColumnSettings = False  ' vorübergehend; die Initialisierung bei einigen Sprachen mit ungeradem locale verursacht eine Exception
            .ColumnAutoResize = False
            ' All columns are built in code rather than taken from saved settings, which is why
            ' SaveColumnSettings is switched off above.
            .RootTable.Columns.Clear()
            .GridLines = Janus.Windows.GridEX.GridLines.Both
            ' Owner drawing of the group space hands group caption painting to DrawGridArea.
            .OwnerDrawnAreas = Janus.Windows.GridEX.GridEXOwnerDrawnArea.GroupSpace
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
            .UseCompatibleTextRendering = False

            ' Standard-Spalten erzeugen
            .AddHiddenColumn("id")
            ' Hidden columns carry data that the code reads: uid for reselection and preview
            ' loading, flag_seen for unread styling, hasattachments for the paperclip icon.
            .AddHiddenColumn("accountguid")
            .AddHiddenColumn("guid")
            .AddHiddenColumn("uid")
            .AddHiddenColumn("foldername")
            .AddHiddenColumn("flag_seen")
            .AddHiddenColumn("hasattachments")

            ' Spaltenset erzeugen
            .RootTable.ColumnSetRowCount = 4
            ' The column set defines the compact layout, a 4x4 cell block. Rows 0 to 2 hold
            ' sender, subject and preview in column 1. The unread strip (column 0) and the date
            ' (column 2) each span those three rows. Column 3 holds the attachment and state
            ' icons, and row 3 is the filler separator spanning all four columns.
            Dim colset As New Janus.Windows.GridEX.GridEXColumnSet
            .RootTable.ColumnSets.Add(colset)
            colset.ColumnCount = 4
            colset.AllowSize = True

            col = .AddIconColumn(My.Resources.png_16_mail)

            ' A narrow owner-drawn strip that DrawGridArea fills with the highlight colour for
            ' unseen mails. It starts hidden; UpdateView shows it only in Compact view.
            col = .AddColumn("unread", "")
            col.Width = 5
            col.AllowSize = False
            col.Visible = False
            col.OwnerDrawnMode = Janus.Windows.GridEX.ColumnOwnerDrawnMode.All
            colset.Add(col, 0, 0, 3, 1)

            colset.Caption = "E-Mails"

            col = .AddColumn("sender", "Absender", 300)
            col.CellStyle.Font = m_tfnt_8_bold
            colset.Add(col, 0, 1, 1, 1)

            col = .AddColumn("subject", "Betreff", 300)
            col.CellStyle.Font = m_tfnt_8
            colset.Add(col, 1, 1, 1, 1)

            col = .AddColumn("preview", "Textvorschau", 300)
            col.CellStyle.Font = m_tfnt_8
            col.WordWrap = False
            col.CellToolTip = Janus.Windows.GridEX.CellToolTip.NoToolTip
            colset.Add(col, 2, 1, 1, 1)

            ' The date spans the three text rows and is right-aligned. HideWhenGrouped False keeps
            ' it visible even though the grid is grouped by this same column.
            col = .AddColumn("date_received", "Datum", 100)
            col.HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Far
            col.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            col.AllowSize = False
            col.HideWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.False
            colset.Add(col, 0, 2, 3, 1)

            col = .AddColumn("icon_attachments", "", 20)
            col.AllowSize = False
            col.Width = 20
            colset.Add(col, 0, 3, 1, 1)

            ' The state column shows a check-box column type, but the visible check mark is the
            ' image FormattingRow assigns when a processed token is found.
            col = .AddColumn("workflow_state_key", "", 20)
            col.ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
            col.AllowSize = False
            col.Width = 20
            colset.Add(col, 1, 3, 1, 1)

            ' A full-width row under each mail that DrawGridArea paints as a thin horizontal line,
            ' separating mails in Compact view.
            col = .AddColumn("filler", "")
            colset.Add(col, 3, 0, 1, 4)
            col.OwnerDrawnMode = Janus.Windows.GridEX.ColumnOwnerDrawnMode.All

            .GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseGroupRowFormatStyle
            .GroupRowFormatStyle.FontSize = 10.0


            .SelectedFormatStyle.ForeColor = Color.Empty
            .SelectedInactiveFormatStyle.ForeColor = .SelectedFormatStyle.ForeColor
            ' The selected and inactive-selected styles get the same colours, so a selected row
            ' looks the same whether or not the grid has focus. The back colour is the panel
            ' default colour brightened by the factor 1.03.
            .SelectedFormatStyle.BackColor = RGBHSL.ModifyBrightness(CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.Default), 1.03)
            .SelectedInactiveFormatStyle.BackColor = .SelectedFormatStyle.BackColor

            ' Gruppieren nach Datum
            Dim group As Janus.Windows.GridEX.GridEXGroup = .RootTable.Groups.Add("date_received", Janus.Windows.GridEX.SortOrder.Descending)
            group.GroupPrefix = ""
            ' With an empty prefix, group rows show only the date range text (for example the
            ' "Heute" caption set above). Groups and sort keys are both descending, so the newest
            ' mails appear at the top.
            group.GroupInterval = Janus.Windows.GridEX.GroupInterval.Date

            ' Standardsortierung nach Datum
            .RootTable.SortKeys.Add("date_received", Janus.Windows.GridEX.SortOrder.Descending)

            ' Höhe der Zeile
            .RootTable.RowHeight = 18

            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoItemsToDisplay) = "Keine Nachrichten"

            ' Internal column lock is disabled and must be reestablished after each layout change which (automatically unlocks all columns).
            Me.gridMessagesView.LockColumns(CERPGridEXBase.LockColumnsMode.All)

            .GridLines = Janus.Windows.GridEX.GridLines.Both
            .FocusStyle = Janus.Windows.GridEX.FocusStyle.ItemReadOnly
        End With

        ' The flags must be set before UpdateView and AdjustColumnsWidth, since both return
        ' without effect while m_isinitialized is False.
        Me.m_isinitialized = True
        m_isinitializing = False

        Me.UpdateView()
        Me.AdjustColumnsWidth()

        ' Timer reapplies the fixed column widths on each tick. TimerSelectMail is the only
        ' consumer of m_selectmailqueue, so without it no preview would ever load.
        Me.Timer.Start()
        Me.TimerSelectMail.Start()
    End Sub


    ''' <summary>
    ''' DataView aktualisieren
    ''' </summary>
    ''' <param name="forceReset">wenn true, wird die Anzeige komplett neu aufgebaut, andernfalls nur Aktualisierungen angezeigt</param>
    ''' <remarks></remarks>
    Public Sub Update(Optional ByVal forceReset As Boolean = False)
        ' A bound MailClient is required. Without a current account or message set, the call
        ' returns silently and leaves the grid unchanged.
        If Me.MailClient Is Nothing Then
            Throw New InvalidOperationException("Kein MailClient angebunden")
        End If

        If Not Me.MailClient.CurrentAccount Is Nothing AndAlso Not Me.MailClient.CurrentAccount.Messages Is Nothing Then

            ' m_disableupdate is raised first so that rebinding does not trigger formatting or
            ' selection handling. It must be lowered again on every path, including the Catch
            ' below.
            Try
                ' Disable update
                m_disableupdate = True

                ' Stop redrawing
                ControlHelper.SuspendDrawing(Me.Handle)


                ' Store information about currently selected row
                Dim uid As Integer = -1, firstrow As Integer = -1
                ' Only a record row remembers its uid and scroll position. A group row, no row, or
                ' forceReset leaves uid at -1, so the grid moves to the first row. Example: uid
                ' 812 selected with FirstRow 30 is found again after rebinding and scrolled back
                ' to 30.
                If Not forceReset AndAlso Not Me.gridMessagesView.GetRow Is Nothing AndAlso Me.gridMessagesView.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                    uid = Conv.ToInteger(Me.gridMessagesView.GetRow.Cells("uid").Value)
                    firstrow = Me.gridMessagesView.FirstRow
                End If

                ' Bind DataView to gridMessagesView
                Me.gridMessagesView.SetDataBinding(Me.MailClient.CurrentAccount.Messages.Dataset, "messages")
                Me.gridMessagesView.BindingContext = New BindingContext

                ' Try to reselect former row based on uid
                If uid > -1 Then
                    ' If the remembered uid still exists, it is selected and the former scroll
                    ' position restored. If it has disappeared, for example after a deletion, the
                    ' selection falls back to the first row.
                    If Me.gridMessagesView.Find(Me.gridMessagesView.RootTable.Columns("uid"), Janus.Windows.GridEX.ConditionOperator.Equal, uid, -1, 1) Then
                        Me.gridMessagesView.FirstRow = firstrow
                    Else
                        Me.gridMessagesView.MoveFirst()
                    End If
                Else
                    Me.gridMessagesView.MoveFirst()
                End If

                ' Enable update
                m_disableupdate = False

                ' Resume redrawing
                ControlHelper.ResumeDrawing(Me.Handle, True)

                ' Refresh and width adjustment run only after drawing resumes and updates are
                ' re-enabled, so formatting applies to the rebound rows.
                Me.gridMessagesView.Refresh()
                Me.AdjustColumnsWidth()

                ' Clearing the remembered preview uid makes the next SelectionChanged load the
                ' preview again, even when the same uid is selected after a full reset.
                If forceReset Then
                    m_previewmessage_uid = -1
                End If

            Catch ex As Exception
                ' Enable update and resume redrawing, else the grid stays frozen
                m_disableupdate = False
                ControlHelper.ResumeDrawing(Me.Handle, True)
                ' ex is always set here, so in debug builds this assertion always fails and shows
                ' the message; in release builds the error is swallowed after the grid is
                ' unfrozen.
                Debug.Assert(ex Is Nothing, "Fehler bei MailClientMessagesView.Update() - " & ex.Message)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Anzeigemodus aufbereiten
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub UpdateView()

        ' The back colour is applied even before initialization. The grid layout and reading pane
        ' changes that follow need the columns Initialize creates.
        Me.BackColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.Default)
        If Me.m_isinitialized = True Then
            Select Case Me.m_view
                ' Details view uses one plain column per field with headers. Preview, unread strip
                ' and filler are hidden because each mail takes a single line.
                Case Views.Details
                    Me.gridMessagesView.RootTable.CellLayoutMode = Janus.Windows.GridEX.CellLayoutMode.UseColumns
                    Me.gridMessagesView.RootTable.ColumnSetHeaders = Janus.Windows.GridEX.InheritableBoolean.False
                    Me.gridMessagesView.RootTable.ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True

                    Me.gridMessagesView.RootTable.Columns("sender").TopMargin = 0
                    Me.gridMessagesView.RootTable.Columns("subject").BottomMargin = 0
                    Me.gridMessagesView.RootTable.Columns("preview").Visible = False
                    Me.gridMessagesView.RootTable.Columns("unread").Visible = False
                    Me.gridMessagesView.RootTable.Columns("filler").Visible = False

                    Me.gridMessagesView.Refresh()
                ' Compact view lays cells out through the column set without headers. A left
                ' margin of 10 indents the text away from the unread strip, and ColumnAutoResize
                ' stretches the columns to the grid width.
                Case Views.Compact
                    Me.gridMessagesView.RootTable.CellLayoutMode = Janus.Windows.GridEX.CellLayoutMode.UseColumnSets
                    Me.gridMessagesView.RootTable.ColumnSetHeaders = Janus.Windows.GridEX.InheritableBoolean.False
                    Me.gridMessagesView.RootTable.ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.False

                    Me.gridMessagesView.RootTable.Columns("sender").LeftMargin = 10
                    Me.gridMessagesView.RootTable.Columns("sender").TopMargin = 3
                    Me.gridMessagesView.RootTable.Columns("sender").BottomMargin = 0

                    Me.gridMessagesView.RootTable.Columns("subject").LeftMargin = 10
                    Me.gridMessagesView.RootTable.Columns("subject").TopMargin = 0
                    Me.gridMessagesView.RootTable.Columns("subject").BottomMargin = 0

                    Me.gridMessagesView.RootTable.Columns("preview").LeftMargin = 10
                    Me.gridMessagesView.RootTable.Columns("preview").TopMargin = 0
                    Me.gridMessagesView.RootTable.Columns("preview").BottomMargin = 2
                    Me.gridMessagesView.RootTable.Columns("preview").Visible = True

                    Me.gridMessagesView.RootTable.Columns("unread").Visible = True
                    Me.gridMessagesView.RootTable.Columns("unread").Width = 10
                    Me.gridMessagesView.RootTable.Columns("unread").AllowSize = False

                    Me.gridMessagesView.RootTable.Columns("filler").Visible = True

                    Me.gridMessagesView.Refresh()
                    Me.gridMessagesView.ColumnAutoResize = True
            End Select

            ' Panel2 of the SplitContainer holds the preview. Collapsing it for None also stops
            ' OnMailSelectionChanged from fetching mails, since it checks Panel2Collapsed.
            ' Vertical orientation places the pane beside the list, horizontal places it below.
            Select Case m_readingpanemode
                Case ReadingPaneModes.None
                    Me.SplitContainer.Panel2Collapsed = True
                Case ReadingPaneModes.Right
                    Me.SplitContainer.Orientation = Orientation.Vertical
                    Me.SplitContainer.Panel2Collapsed = False

                Case ReadingPaneModes.Bottom
                    Me.SplitContainer.Orientation = Orientation.Horizontal
                    Me.SplitContainer.Panel2Collapsed = False
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Zeile formatieren
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridMessagesView_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridMessagesView.FormattingRow
        ' No formatting while Initialize builds the columns or Update rebinds the grid.
        If Me.m_isinitializing = False AndAlso Me.m_disableupdate = False Then
            If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then

                Select Case Me.View
                    Case Views.Details

                    Case Views.Compact
                        ' In Compact view the sender is always bold and the preview dark grey.
                        ' Unseen mails also get a fresh style that makes subject and date bold in
                        ' the highlight colour.
                        e.Row.Cells("sender").FormatStyle = Me.gridMessagesView.FormatStyles("textbold")

                        e.Row.Cells("preview").FormatStyle = Me.gridMessagesView.FormatStyles("textgraydark")

                        If Not Conv.ToBool(e.Row.Cells("flag_seen").Value, False) Then
                            ' Ungelesen
                            e.Row.Cells("subject").FormatStyle = New Janus.Windows.GridEX.GridEXFormatStyle
                            e.Row.Cells("subject").FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                            e.Row.Cells("subject").FormatStyle.ForeColor = SystemColors.Highlight

                            e.Row.Cells("date_received").FormatStyle = New Janus.Windows.GridEX.GridEXFormatStyle
                            e.Row.Cells("date_received").FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                            e.Row.Cells("date_received").FormatStyle.ForeColor = SystemColors.Highlight
                        End If

                        ' Only the displayed text changes; the cell value stays a date for sorting
                        ' and grouping. Today shows only "HH:mm". Dates from the last seven days,
                        ' and any future dates, show the abbreviated weekday plus time. Older
                        ' dates use day.month.two-digit-year plus time.
                        Dim dat As Date = Conv.ToDateTime(e.Row.Cells("date_received").Value)
                        Select Case dat.Date ' Sonderbehandlung für Heute, das dadurch eine leichte Vorsortierung bekommt
                            Case Date.Today
                                e.Row.Cells("date_received").Text = Format(dat, "HH:mm")
                            Case Is >= Date.Today.AddDays(-7)
                                e.Row.Cells("date_received").Text = Format(dat, "ddd, HH:mm")
                            Case Else
                                e.Row.Cells("date_received").Text = Format(dat, "dd.MM.yy HH:mm")
                        End Select

                End Select

                ' Details view marks unseen rows by making the whole row bold, clears the
                ' subject's style and gives the sender a fresh 8-point style.
                If Me.View <> Views.Compact Then
                    If Not Conv.ToBool(e.Row.Cells("flag_seen").Value, False) Then
                        ' Ungelesen
                        e.Row.RowStyle = Me.gridMessagesView.FormatStyles("textbold")
                    End If

                    e.Row.Cells("subject").FormatStyle = Nothing

                    e.Row.Cells("sender").FormatStyle = New Janus.Windows.GridEX.GridEXFormatStyle
                    e.Row.Cells("sender").FormatStyle.FontSize = 8.0!
                End If


                ' The paperclip image is placed in the icon column only for rows whose
                ' hasattachments value converts to True.
                If Conv.ToBool(e.Row.Cells("hasattachments").Value, False) = True Then
                    e.Row.Cells("icon_attachments").Image = Me.m_png_16_attachment
                End If

                Dim sendername As String = (Conv.ToStringT(e.Row.Cells("sender").Value)).Replace("""", "")
                If sendername.Contains("<") Then
                    sendername = sendername.Substring(0, sendername.IndexOf("<"))
                End If
                e.Row.Cells("sender").Text = sendername




                ' Wenn diese Mail als Anstoss dient, dann Haken davor
                Dim workflow_state_key As String = Conv.ToStringT(e.Row.Cells("workflow_state_key").Value).ToUpper()
                ' workflow_state_key may hold several ";"-separated tokens. Empty pieces, such as
                ' those from ";;", are skipped, and the first token found in
                ' TokenForProcessedState sets the check mark. When the list is Nothing, the ?.
                ' yields Nothing, which the If treats as False.
                Dim tokens() As String = workflow_state_key.Split(";"c)

                Dim processed As Boolean = False
                For Each token As String In tokens
                    If token.Length > 0 AndAlso Me.TokenForProcessedState?.Contains(token) Then
                        processed = True
                        Exit For
                    End If
                Next
                If processed Then
                    e.Row.Cells("workflow_state_key").Image = Me.m_png_16_checked
                End If


            End If

        End If
    End Sub

    ''' <summary>
    ''' Größe der Spalten so anpassen, dass jegliche Scrollbalken vermieden werden
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridMessagesView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMessagesView.Resize
        ' The column widths are fixed again on every resize so the auto-resized text columns take
        ' the remaining space.
        Me.AdjustColumnsWidth()
    End Sub

    ''' <summary>
    ''' Pins the narrow columns both as plain columns (Details) and as column-set widths (Compact):
    ''' set index 0 (unread) to 10, 2 (date) to 100 and 3 (icons) to 20. Set column 1 is left free,
    ''' so it absorbs the remaining width. It runs on resize, after Update, and on every Timer tick.
    ''' </summary>
    Public Sub AdjustColumnsWidth()
        If Me.m_isinitialized = True Then
            Me.gridMessagesView.RootTable.Columns("unread").Width = 10
            Me.gridMessagesView.RootTable.Columns("icon_attachments").Width = 20
            Me.gridMessagesView.RootTable.Columns("date_received").Width = 100
            Me.gridMessagesView.RootTable.ColumnSets(0).SetColumnWidth(0, 10)
            Me.gridMessagesView.RootTable.ColumnSets(0).SetColumnWidth(2, 100)
            Me.gridMessagesView.RootTable.ColumnSets(0).SetColumnWidth(3, 20)
            Me.gridMessagesView.RootTable.Columns("unread").Width = 10
        End If
    End Sub

    Private Sub gridMessagesView_DrawGridArea(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.DrawGridAreaEventArgs) Handles gridMessagesView.DrawGridArea
        ' Seen mails leave Handled False, so the grid paints the strip normally. For unseen mails
        ' the cell is shrunk by 2 pixels on each side and filled with the highlight colour; a
        ' 10-pixel-wide cell yields a 6-pixel bar.
        If e.GridArea = Janus.Windows.GridEX.OwnerDrawnArea.Cell AndAlso e.Column.Key = "unread" Then
            If Conv.ToBool(e.Row.Cells("flag_seen").Value, False) = False Then
                Dim rectNew As Rectangle = e.Bounds
                rectNew.Inflate(-2, -2) ' Verkleinern
                Using br As New SolidBrush(SystemColors.Highlight)
                    e.PaintBackground()
                    e.Graphics.FillRectangle(br, rectNew)
                    e.Handled = True
                End Using
            End If

        ElseIf e.GridArea = Janus.Windows.GridEX.OwnerDrawnArea.Cell AndAlso e.Column.Key = "filler" Then
            Using pen As New Pen(Color.FromArgb(210, 210, 210))
                e.Graphics.DrawLine(Pens.LightGray, New Point(e.Bounds.Left, e.Bounds.Top + 9), New Point(e.Bounds.Left + e.Bounds.Width, e.Bounds.Top + 9))
            End Using
            e.Handled = True

        ElseIf e.GridArea = Janus.Windows.GridEX.OwnerDrawnArea.GroupSpace Then
            ' Group captions are painted in bold 9-point text, 2 pixels from the left edge and 20
            ' pixels above the bottom of the group area.
            e.PaintBackground()
            e.Graphics.DrawString(e.Row.GroupCaption, New Font("Segoe UI", 9.0!, FontStyle.Bold), Brushes.Black, New Point(e.Bounds.Left + 2, e.Bounds.Top + e.Bounds.Height - 20))
            e.Handled = True

        End If
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        ' Each tick reapplies the fixed widths, because layout changes in the grid can alter them
        ' between resizes.
        AdjustColumnsWidth()

    End Sub

    Public Sub UpdateCurrentMail()
        If Not Me.MailClient.CurrentAccount Is Nothing Then
            ' Replays the selection handler for the current row. Because that handler compares
            ' against m_previewmessage_uid, a load is queued only if the selected uid differs from
            ' the one last previewed.
            gridMessagesView_SelectionChanged(Me, New EventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Neue Mail ausgewählt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridMessagesView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMessagesView.SelectionChanged
        ' Ignored before initialization and during Update's rebinding, so neither produces a
        ' preview load.
        If Me.m_isinitialized AndAlso Not Me.m_disableupdate Then
            With Me.gridMessagesView

                If Not .GetRow Is Nothing Then
                    ' Reselecting the uid already in the preview does nothing. A non-record row,
                    ' such as a group header, sends uid -1, which clears the preview when the
                    ' queue is processed.
                    If Not Conv.ToInteger(.GetRow.Cells("uid").Value, 0) = m_previewmessage_uid Then
                        Dim na As New MailCLientMessagesViewSelectedMailChangedEventArgs
                        If Not .GetRow Is Nothing AndAlso .GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                            na.AccountGUID = Me.MailClient.CurrentAccount.AccountGUID
                            na.CurrentFolderName = Me.MailClient.CurrentAccount.CurrentFolderName
                            na.Uid = Conv.ToInteger(.GetRow.Cells("uid").Value, 0)
                        Else
                            na.AccountGUID = Me.MailClient.CurrentAccount.AccountGUID
                            na.CurrentFolderName = Me.MailClient.CurrentAccount.CurrentFolderName
                            na.Uid = -1
                        End If

                        ' The uid is remembered before the mail is loaded, so repeated selection
                        ' events for the same row are filtered even while the load is still
                        ' waiting in the queue.
                        m_previewmessage_uid = na.Uid

                        ' The pane is emptied at once; the mail itself is loaded later by
                        ' TimerSelectMail_Tick.
                        SetMailClientMessagePreview(Nothing, "")

                        ' Only selections with a non-blank folder name are queued; otherwise the
                        ' preview stays empty.
                        If na.CurrentFolderName.Trim.Length > 0 Then
                            Me.m_selectmailqueue.Enqueue(na)
                        End If
                    End If
                Else
                    ' With no row at all, the preview is simply cleared.
                    SetMailClientMessagePreview(Nothing, "")
                End If


            End With
        End If
    End Sub

    ''' <summary>
    ''' With Nothing, the method clears the body, hides every panel and returns. Otherwise it fills
    ''' the header, recipients and attachment tokens while drawing is suspended, resumes drawing,
    ''' and then renders the HTML body using tempdir.
    ''' </summary>
    Public Sub SetMailClientMessagePreview(mmb As MailBee.Mime.MailMessage, tempdir As String)

        Me.BackColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.Default)
        Me.SplitContainer.BackColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.Default)
        Me.MailClientMessagePreview.BackColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.Default)

        If mmb Is Nothing Then
            m_mmb = Nothing

            Me.MailClientMessagePreview.MessagePreview.BodyHTML = ""
            Me.MailClientMessagePreview.PanelHeader.Hide()
            Me.MailClientMessagePreview.PanelTo.Hide()
            Me.MailClientMessagePreview.PanelCc.Hide()
            Me.MailClientMessagePreview.MessagePreview.Hide()
            Me.MailClientMessagePreview.PanelAttachments.Hide()
            Me.MailClientMessagePreview.Mail = Nothing

            Exit Sub
        End If

        m_mmb = mmb

        ControlHelper.SuspendDrawing(MailClientMessagePreview.Handle)
        Dim strJoiner As StringJoiner

        Me.MailClientMessagePreview.lblSubject.Text = mmb.Subject
        ' Quotes are removed from the sender's text form, just as in the grid's sender column.
        Me.MailClientMessagePreview.lblSender.Text = mmb.From.ToString.Replace("""", "")
        Me.MailClientMessagePreview.lblDate.Text = Format(mmb.DateReceived, "ddd") & " " & Format(mmb.DateReceived, "g")
        Me.MailClientMessagePreview.PanelHeader.Show()
        Me.MailClientMessagePreview.Mail = mmb


        ' To
        strJoiner = New StringJoiner
        For Each emailaddress As MailBee.Mime.EmailAddress In mmb.To
            strJoiner.Add(If(emailaddress.DisplayName <> "", emailaddress.DisplayName, emailaddress.Email))
        Next
        Me.MailClientMessagePreview.lblTo.Text = strJoiner.GetString("; ").Replace("""", "")
        Me.MailClientMessagePreview.PanelTo.Show()

        ' Cc
        If mmb.Cc.Count = 0 Then
            Me.MailClientMessagePreview.PanelCc.Hide()
        Else
            strJoiner = New StringJoiner
            For Each emailaddress As MailBee.Mime.EmailAddress In mmb.Cc
                strJoiner.Add(If(emailaddress.DisplayName <> "", emailaddress.DisplayName, emailaddress.Email))
            Next
            Me.MailClientMessagePreview.lblCc.Text = strJoiner.GetString("; ").Replace("""", "")
            Me.MailClientMessagePreview.PanelCc.Show()
        End If

        ' Inline parts, such as embedded images, are not counted; the count only decides whether
        ' the attachment panel is shown.
        Dim attachmentscount As Integer = 0
        ' Anzahl der Attachments ermitteln, die nicht inline sind
        For Each att As MailBee.Mime.Attachment In mmb.Attachments
            If att.IsInline = False Then
                attachmentscount += 1
            End If
        Next

        If attachmentscount > 0 Then
            With Me.MailClientMessagePreview
                ' Tokens are rebuilt from scratch for each mail, using the attachment name and
                ' content ID, so no tokens from the previous mail remain.
                .CurrentAttachments.RemoveAllTokens()
                For Each att As MailBee.Mime.Attachment In mmb.Attachments
                    If att.IsInline = False Then
                        .CurrentAttachments.AddToken(att.Name, att.ContentID)
                    End If
                Next

                ' Tokens blend into the pane background and darken to 0.9 brightness on hover.
                For Each token As TokenProject.Token In .CurrentAttachments.Tokens
                    token.TokenColor = .BackColor
                    token.TokenColorHovered = LibSystem.RGBHSL.ModifyBrightness(.BackColor, 0.9)
                    token.BorderColor = .BackColor
                    token.BorderColorHovered = LibSystem.RGBHSL.ModifyBrightness(.BackColor, 0.9)

                Next

                .CurrentAttachments.BackColor = .BackColor
                .CurrentAttachments.BorderColor = .BackColor
                .CurrentAttachments.Show()
                .PanelAttachments.Show()
            End With
        Else
            Me.MailClientMessagePreview.PanelAttachments.Hide()
        End If

        ControlHelper.ResumeDrawing(MailClientMessagePreview.Handle, True)
        Me.MailClientMessagePreview.Invalidate()

        ' The readable body HTML is built from the message with tempdir as its working directory,
        ' after the header panels have been redrawn.
        Me.MailClientMessagePreview.MessagePreview.BodyHTML = MailHelper.GetReadableBodyHtml(mmb, tempdir)

        Me.MailClientMessagePreview.MessagePreview.Update()
        Me.MailClientMessagePreview.MessagePreview.Show()

        Me.MailClientMessagePreview.picUser.Refresh()
        Me.MailClientMessagePreview.CurrentAttachments.Refresh()

        Me.MailClientMessagePreview.Refresh()

    End Sub


    ''' <summary>
    ''' Zusätzliches Kontextmenü hinzufügen
    ''' </summary>
    ''' <param name="key"></param>
    ''' <param name="text"></param>
    ''' <remarks>Der Key wird vor jedem Aufruf der Funktion entfernt. Daher kann die Menge der hinzugefügten Keys immer ganz entfernt werden.</remarks>
    Public Sub AddContextMenuCommand(key As String, text As String)
        ' The "customcommand:" prefix lets ResetContextMenu find these commands later.
        ' CommandClick reports keys in lower case, so listeners receive "customcommand:" plus the
        ' lower-cased key.
        Dim command As New Janus.Windows.UI.CommandBars.UICommand("customcommand:" & key, text)
        Me.ctxMessages.Commands.Add(command)
    End Sub

    ''' <summary>
    ''' Alle hinzugefügten Kontextmenüeinträge entfernen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ResetContextMenu()
        ' Matching commands are collected first and removed in a second loop, because removing
        ' items from the collection while iterating it would break the enumeration. The prefix
        ' test ignores case.
        Dim Liste As New List(Of Janus.Windows.UI.CommandBars.UICommand)
        For Each command As Janus.Windows.UI.CommandBars.UICommand In Me.ctxMessages.Commands
            If command.Key.ToLower.StartsWith("customcommand:") Then
                Liste.Add(command)
            End If
        Next
        For Each command As Janus.Windows.UI.CommandBars.UICommand In Liste
            Me.ctxMessages.Commands.Remove(command)
        Next
    End Sub

    ''' <summary>
    ''' Kontextmenü der Mails
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridMessagesView_MouseUp(sender As Object, e As MouseEventArgs) Handles gridMessagesView.MouseUp
        ' The "startactionsmailpick" command is visible only when exactly one row is selected; the
        ' menu is then shown for every right click.
        If e.Button = MouseButtons.Right Then
            ' E-Mail als Anstoss im Kontextmenü; daher immer sichtbar außer, wenn mehrere Mails ausgewählt sind
            If Me.gridMessagesView.SelectedItems.Count <> 1 Then
                Me.ctxMessages.Commands("startactionsmailpick").Visible = Janus.Windows.UI.InheritableBoolean.False
            Else
                Me.ctxMessages.Commands("startactionsmailpick").Visible = Janus.Windows.UI.InheritableBoolean.True
            End If
            Me.ctxMessages.Show()
        End If
    End Sub

    ''' <summary>
    ''' Ein Kontextmenüpunkt wurde angeklickt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ' Every command click, built-in or added through AddContextMenuCommand, is forwarded with
        ' its key in lower case.
        RaiseEvent OnExecuteCommand(e.Command.Key.ToLower)
    End Sub


    ''' <summary>
    ''' Ansicht aktualisieren und Abstandsformular anpassen
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Async Function OnMailSelectionChanged(e As MailCLientMessagesViewSelectedMailChangedEventArgs) As Task

        ' Ereignis weitergeben
        RaiseEvent SelectedMailChanged(Me, e)

        ' Aktuelle Auswahl anzeigen
        If Not Me.SplitContainer.Panel2Collapsed Then
            ' Wenn UID > -1, dann Mail laden (d.h. die Auswahl hat sich nicht auf einen nicht existierende Mail, z.B. im Löschordner, verändert
            If e.Uid > -1 Then
                ' SelectedMailChanged is raised even when the reading pane is collapsed, but the
                ' mail is fetched only when the pane is visible. Each load creates a new temp
                ' directory for the body's resources, and the else branch deletes the last one
                ' when the selection has no mail.
                Dim currentmail As MailBee.Mime.MailMessage = Await Me.MailClient.SelectMailAsync(e.Uid)

                ' Create temp dir in TempDirs class
                m_tempdirpreview = TempDirs.CreateLocalTempDir()
                SetMailClientMessagePreview(currentmail, Me.m_tempdirpreview)
            Else ' auf leer setzen
                SetMailClientMessagePreview(Nothing, "")

                ' Delete temp dir in TempDirs class
                If Me.m_tempdirpreview.Length > 0 Then
                    TempDirs.DeleteLocalTempDir(Me.m_tempdirpreview)
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Selektioan könnte sich geändert haben
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Async Sub TimerSelectMail_Tick(sender As Object, e As EventArgs) Handles TimerSelectMail.Tick

        ' With no account, or while IMAP messages are busy, the queue is left as it is and retried
        ' on the next tick.
        If Me.MailClient.CurrentAccount Is Nothing Then
            Return
        End If

        If Me.MailClient.CurrentAccount.IsIMAPMessagesBusy Then
            Return
        End If
        Dim na As MailCLientMessagesViewSelectedMailChangedEventArgs = Nothing
        ' Only the newest selection counts: if A, B and C are queued, A and B are discarded and
        ' only C is loaded.
        While Me.m_selectmailqueue.Count > 0
            na = Me.m_selectmailqueue.Dequeue
        End While
        If Not na Is Nothing Then
            Try
                ' Errors are caught and logged as a warning here. An Async Sub has no caller to
                ' observe the exception, so it would otherwise escape the timer handler.
                Await Me.OnMailSelectionChanged(na)
            Catch ex As Exception
                ' weil es manchmal vorkommt, dass die Anzeige der Mail aufgrund vorherigen löschens zu einem Fehler führt
                CERPTracing.GetInstance.Trace("Eine E-Mail Vorschau konnte nicht angezeigt werden. " & ex.Message, CERPTracing.TraceLevels.Warning, 1)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ansichtsoptionen
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Views
        ''' <summary>
        ''' Detailansicht
        ''' </summary>
        ''' <remarks></remarks>
        Details = 1

        ''' <summary>
        ''' Mit Vorschau
        ''' </summary>
        ''' <remarks></remarks>
        Compact = 2

    End Enum

    ''' <summary>
    ''' Modi für das Lesefenster
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ReadingPaneModes
        ''' <summary>
        ''' Kein Lesefenster
        ''' </summary>
        ''' <remarks></remarks>
        None = 0

        ''' <summary>
        ''' Lesefenster rechts
        ''' </summary>
        ''' <remarks></remarks>
        Right = 1


        ''' <summary>
        ''' Lesefenster unten
        ''' </summary>
        ''' <remarks></remarks>
        Bottom = 2
    End Enum
End Class

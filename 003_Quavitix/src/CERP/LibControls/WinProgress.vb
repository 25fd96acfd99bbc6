' Shows a progress window for a running task whose grid lists messages, each with a state code and
' a text, and turns each state code into an icon. The grid's FilterMode also serves as the
' running/completed flag. It stays None while the task runs, so the cancel button raises Cancel
' and new rows scroll into view. SetCompleted switches it to Automatic, after which the button
' closes the window and clicks in the grid stop the auto-close countdown. StartClosingProcess
' finishes the run: it may write and open a text protocol, and it starts the countdown Timer when
' AutoClose is set.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class WinProgress

#Region "Vars"

    ''' <summary>
    ''' Countdown value, counted in Timer ticks and shown on the close button. The window closes on
    ''' the tick that shows 0, so starting from 5 takes six ticks. The value is never reset.
    ''' </summary>
    Private m_initialClosingTime As Integer = 5

    ''' <summary>
    ''' Icons assigned to the state cell in gridResult_FormattingRow.
    ''' </summary>
    Private m_png_ok As Image = My.Resources.png_16_ok
    Private m_png_warn As Image = My.Resources.png_16_warning
    Private m_png_error As Image = My.Resources.png_16_stop
    Private m_png_info2 As Image = My.Resources.png_16_info2
    Private m_png_info1 As Image = My.Resources.png_16_info1
    Private m_png_play As Image = My.Resources.png_16_play_green

#End Region

#Region "Properties"

    ''' <summary>
    ''' When True, StartClosingProcess writes the message list to a file and opens it.
    ''' </summary>
    Property WriteAutoProtocol As Boolean

    ''' <summary>
    ''' Shown as the window title and used in the protocol file name.
    ''' </summary>
    Property TaskName As String = ""

    Property WindowLocation As WindowLocations = WindowLocations.BottomRight

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add initialization code after InitializeComponent().
    End Sub
    ''' <summary>
    ''' Builds the two grid columns, shows the title panel and positions the window when the form
    ''' loads, so the properties must be set before that.
    ''' </summary>
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        With gridResult
            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound

            Dim ce As Janus.Windows.GridEX.GridEXColumn
            ' The state column holds a status code string. It is switched to an image column so
            ' FormattingRow can draw an icon instead of the text.
            ce = .AddColumn("state", "", 20, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.False, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.False, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
            ce.ColumnType = Janus.Windows.GridEX.ColumnType.Image
            ce.AllowSize = False
            ce.CellStyle.ImageHorizontalAlignment = Janus.Windows.GridEX.ImageHorizontalAlignment.Center
            ce.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            ce.SelectableCells = Janus.Windows.GridEX.SelectableCells.RowSelect

            .AddColumn("info", "Information", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.False, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.False, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)

            .ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True
            .GridLines = Janus.Windows.GridEX.GridLines.Horizontal

            .SelectedFormatStyle.BackColor = Color.Empty
            .SelectedInactiveFormatStyle.BackColor = Color.Empty
            .SelectedFormatStyle.ForeColor = Color.Empty
            .SelectedInactiveFormatStyle.ForeColor = Color.Empty
            .FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid

            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.FilterBarClickHereText) = "Hier Filterbegriff eingeben, um Liste zu filtern"
            ' FilterMode None marks the task as still running; see btnCancel_Click,
            ' gridResult_click and SetCompleted.
            .FilterMode = Janus.Windows.GridEX.FilterMode.None

            .TableHeaders = Janus.Windows.GridEX.InheritableBoolean.False

            .RootTable.Caption = "Meldungen"
        End With

        'Titel setzen - sofern != "" dann Panel anzeigen
        lblTaskName.Text = TaskName
        If Trim$(TaskName).Length > 0 Then PanelTaskName.Show()

        'Dialog positionieren
        Select Case WindowLocation
            Case WindowLocations.BottomRight
                ' Bottom right with a 7 pixel margin: a working area 1040 high and a form 300 high
                ' give Top 733. WindowsDefault leaves the position unchanged.
                Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 7
                Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width - 7
            Case WindowLocations.CenterScreen
                ' Centred: 1040/2 - 300/2 gives Top 370.
                Me.Top = CInt(My.Computer.Screen.WorkingArea.Height / 2) - CInt(Me.Height / 2)
                Me.Left = CInt(My.Computer.Screen.WorkingArea.Width / 2) - CInt(Me.Width / 2)
        End Select

    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' After SetCompleted the button closes the window. While the task runs, the click disables
        ' the button and raises Cancel once, and stopping the task is left to the subscriber.
        If Not gridResult.FilterMode = Janus.Windows.GridEX.FilterMode.None Then
            Me.Close()
        Else
            btnCancel.Enabled = False
            RaiseEvent Cancel()
        End If
    End Sub
    Public Sub SetCompleted()
        'Verstecken
        ProgressBar.Hide()
        lblCompleted.Show()

        ' Switching FilterMode marks the task as completed for the click handlers and ends the
        ' auto-scroll in RowCountChanged.
        gridResult.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        gridResult.MoveLast()
        gridResult.EnsureVisible()


        linkOpenFile.Show()

        ' Re-enables the button that a Cancel click disabled, which now acts as a close button.
        btnCancel.Enabled = True
    End Sub

    Private Sub gridResult_RowCountChanged() Handles gridResult.RowCountChanged
        If Not gridResult Is Nothing AndAlso gridResult.RowCount > 0 Then
            ' Keeps the newest message in view only while the task runs, so the user can scroll
            ' freely afterwards.
            If gridResult.FilterMode = Janus.Windows.GridEX.FilterMode.None Then
                gridResult.MoveLast()
            End If
        End If
    End Sub

#Region "Events"
    Public Event Cancel()
#End Region

#Region "Properties"
    Property AutoClose As Boolean = True

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

        ' Stops and disposes the Timer so that no further Tick calls Close on a form that is
        ' already closing.
        Timer.Stop()
        LibSystem.Memory.DisposeObject(Me.Timer)
    End Sub

    Private Sub gridResult_click() Handles gridResult.Click
        'wenn in Reihen geklickt wird, dann wird AutoClose deaktiviert
        If gridResult.FilterMode = Janus.Windows.GridEX.FilterMode.None Then
            'überhaupt nichts unternehmen
        Else
            'auf Filterung geschaltet, also wurde eine Fehlermeldung geklickt - Autoclose deaktiviert, Timer stoppen
            Me.StopClosingCountdown()
        End If
    End Sub

    ''' <summary>
    ''' Last step after the task: shows 100 percent, writes the protocol if WriteAutoProtocol is
    ''' set, then starts the countdown unless AutoClose is False.
    ''' </summary>
    Public Sub StartClosingProcess()
        btnCancel.Text = "&Schließen"
        ProgressBar.Value = 100

        'Material ausgeben, wenn Flag gesetzt
        If Me.WriteAutoProtocol Then WriteProtocol()

        If Not AutoClose Then
            'Nur Fertigstellen/Schließen-Knopf aktivieren, Fenster aber offen lassen
            Return
        End If

        Timer.Start()
    End Sub
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        btnCancel.Text = "&Schließen"
        ' Example: with 5 left the button reads "&Schließen (5)"; the ampersand marks the access
        ' key.
        btnCancel.Text &= " (" & m_initialClosingTime & ")"

        If m_initialClosingTime <= 0 Then
            Me.Close()
        End If

        ' Decremented after the check, so the value shown is the one that was just tested.
        m_initialClosingTime -= 1
    End Sub
    ''' <summary>
    ''' Writes the version, the date, a header and one tab-separated line per grid row to a new file
    ''' in a local temp dir. It then opens the file with its associated program, and any error is
    ''' shown rather than thrown.
    ''' </summary>
    Private Sub WriteProtocol()   'inkl. open
        Try
            Dim AppDir As String = TempDirs.CreateLocalTempDir
            ' The GUID gives each call its own file, so the link can write the protocol
            ' repeatedly.
            Dim filename As String = AppDir & "\Log_" & TaskName & "_" & System.Guid.NewGuid.ToString & ".txt"
            If Not System.IO.File.Exists(filename) Then
                ' Creates the empty file first; the writer then appends to it.
                System.IO.File.Create(filename).Close()
            End If
            Dim str As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(filename, True)
            Dim text As String = "Anwendungsversion: " & My.Application.Info.Version.ToString
            str.WriteLine(text)
            text = "Datum: " & Date.Now.ToString("g")
            str.WriteLine(text)
            text = "Typ" & vbTab & "Information"
            str.WriteLine(text)

            For Each row As Janus.Windows.GridEX.GridEXRow In gridResult.GetRows
                ' The state is taken from the cell text and the info from the cell value; both
                ' become empty when null.
                text = Conv.ToString(row.Cells("state").Text, "") & vbTab & Conv.ToString(row.Cells("info").Value, "")
                str.WriteLine(text)
            Next

            str.Close()
            Memory.DisposeObject(str)
            System.Diagnostics.Process.Start(filename)
        Catch ex As Exception
            CERPException.ShowException(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "Methods"

    Private Sub gridResult_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridResult.FormattingRow
        If e.Row.RowType <> Janus.Windows.GridEX.RowType.Record Then Return

        ' Unknown or empty codes match no case and leave the cell without an image.
        Dim state As String = Conv.ToStringUT(e.Row.Cells("state").Value, "")

        Select Case state
            Case "INFO", "STATE_INFO", "STATE_INFO1"
                e.Row.Cells("state").Image = m_png_info2
            Case "OK", "STATE_OK"
                e.Row.Cells("state").Image = m_png_ok
            Case "WARNING", "STATE_WARN"
                e.Row.Cells("state").Image = m_png_warn
            Case "ERROR_STATE", "STATE_ERROR", "STATE_CRITICAL"
                e.Row.Cells("state").Image = m_png_error
            Case "SUMMARY", "STATE_INFO2"
                e.Row.Cells("state").Image = m_png_info1
            Case "STATE_RUN"
                e.Row.Cells("state").Image = m_png_play
        End Select

    End Sub

#End Region

    Private Sub LinkOpenFile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkOpenFile.LinkClicked
        ' Stops the countdown first so the window stays open while the file is viewed.
        StopClosingCountdown()
        WriteProtocol()
    End Sub

    Private Sub StopClosingCountdown()
        Timer.Stop()   'wir verhindern den Close Vorgang
        ' Removes the countdown number from the button text.
        btnCancel.Text = "&Schließen"
    End Sub

    ''' <summary>
    ''' Used by OnLoadInternal; WindowsDefault keeps whatever position the form already has.
    ''' </summary>
    Public Enum WindowLocations
        WindowsDefault
        CenterScreen
        BottomRight
    End Enum
End Class
End Namespace

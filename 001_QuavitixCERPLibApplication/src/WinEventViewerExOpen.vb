' Lets the user pick a folder of log files, then an application id taken from the file names, then
' one session of that application, and returns the chosen app id and session id when closed with
' OK. On load the grid is set up and UpdateFolder runs, which calls UpdateAppId to scan file names
' and fill the combo. UpdateAppId then calls UpdateSession to fill the grid. The
' m_isupdating_appid flag stops UpdateSession from running while the combo is refilled. A timer
' keeps OK enabled only while a record row is current, and the closing handler copies the
' selections into AppId and SessionID.
Imports System.IO
Imports Quavitix.CERP.LibSystem

Public Class WinEventViewerExOpen
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    ''' <summary>
    ''' True only inside UpdateAppId, so selection changes raised while the combo is cleared and
    ''' refilled do not rebuild the grid each time.
    ''' </summary>
    Private m_isupdating_appid As Boolean = False
    ''' <summary>
    ''' Both values are set only in OnFormClosing after an OK result and otherwise stay Nothing.
    ''' </summary>
    Private m_sessionid As String
    Private m_appid As String

    ''' <summary>
    ''' Must hold a readable folder before load, because OnLoadInternal passes it to GetFiles
    ''' through UpdateFolder.
    ''' </summary>
    Public Property LogPath As String

    Public ReadOnly Property AppId As String
        Get
            Return m_appid
        End Get
    End Property

    Public ReadOnly Property SessionID As String
        Get
            Return m_sessionid
        End Get
    End Property

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        With Me.gridSessions
            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            .RootTable.RowHeight = 23
            .RootTable.ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True
            .AddHiddenColumn("sessionid")
            .AddHiddenColumn("datetime")
            .AddColumn("name", "Sitzung", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.False, Janus.Windows.GridEX.ColumnType.Text, Quavitix.CERP.LibControls.CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, CType(1, Janus.Windows.GridEX.FilterEditType), True, Janus.Windows.GridEX.InheritableBoolean.False, True, True, "", Nothing, "", Quavitix.CERP.LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            ' Sorts newest session first by the hidden datetime column.
            .RootTable.SortKeys.Add("datetime", Janus.Windows.GridEX.SortOrder.Descending)
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
        End With
        UpdateFolder()
    End Sub

    Private Sub UpdateFolder()
        Me.txtLogPath.Text = LogPath
        Me.UpdateAppId()

    End Sub

    Private Sub UpdateAppId()
        Me.m_isupdating_appid = True
        Dim applist As List(Of String) = New List(Of String)
        For Each filename As String In My.Computer.FileSystem.GetFiles(LogPath)
            Dim fi As FileInfo = New FileInfo(filename)
            ' The prefix check ignores case by lowering the name, but the extracted id keeps the
            ' file's own casing; e.g. "ACESCERPLOG_App1_S7_x.log" yields "App1". Names without a
            ' second underscore are skipped, and repeated ids are added once.
            If fi.Name.ToLower.StartsWith("acescerplog_") Then
                Dim remainder As String = fi.Name.Substring("acescerplog_".Length)
                If remainder.Contains("_") Then
                    Dim foundAppId As String = remainder.Substring(0, remainder.IndexOf("_"))
                    If Not applist.Contains(foundAppId) Then
                        applist.Add(foundAppId)
                    End If
                End If
            End If
        Next
        Me.cmbAPpId.Items.Clear()
        For Each listedAppId As String In applist
            Me.cmbAPpId.Items.Add(listedAppId, listedAppId)
        Next
        ' With no ids, the call below returns at once because the flag is still set; the call
        ' after the flag is cleared sees ReadOnly and clears and disables the grid.
        If Me.cmbAPpId.Items.Count = 0 Then
            Me.cmbAPpId.ReadOnly = True
            Me.cmbAPpId.Text = "In diesem Ordner sind keine Anwendungslogs vorhanden"
            UpdateSession()
        Else
            Me.cmbAPpId.ReadOnly = False
            ' The change event raised here is suppressed by the flag, so the grid is built only
            ' once, by the call below.
            Me.cmbAPpId.SelectedIndex = 0
        End If
        Me.m_isupdating_appid = False
        UpdateSession()
    End Sub

    Private Sub cmbAPpId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAPpId.SelectedIndexChanged
        UpdateSession()
    End Sub

    Private Sub UpdateSession()

        If Me.m_isupdating_appid Then
            Exit Sub
        End If

        If Me.cmbAPpId.ReadOnly Then
            Me.gridSessions.ClearItems()
            Me.gridSessions.Enabled = False
            Exit Sub
        End If

        ' Maps each session key to the earliest timestamp found among its files.
        Dim sessions As New SortedList(Of String, DateTime) 'kann auch leer sein

        For Each filename As String In My.Computer.FileSystem.GetFiles(LogPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "acescerplog_" & Me.cmbAPpId.SelectedValue.ToString() & "_*.log")
            Dim fi As New FileInfo(filename)
            Dim chunks As String() = fi.Name.Split("_"c)
            ' Only names that split into exactly six underscore parts are used: prefix, app id,
            ' session key, date, time and a final part. The id must also match the selection
            ' exactly, including case.
            If chunks.Length = 6 AndAlso chunks(1) = Me.cmbAPpId.SelectedValue.ToString() Then
                Dim sessionKey As String = chunks(2)
                Dim timestamp As String = chunks(3) & " " & chunks(4)
                ' A date or time part that does not fit this pattern throws FormatException.
                Dim dt As DateTime = DateTime.ParseExact(timestamp, "yyyy-MM-dd HH-mm-ss", System.Globalization.CultureInfo.InvariantCulture)
                ' A session can span several files; keeping the smallest timestamp makes the grid
                ' show when the session began.
                If Not sessions.ContainsKey(sessionKey) Then
                    sessions.Add(sessionKey, dt)
                Else
                    Dim ts2 As DateTime = sessions(sessionKey)
                    If dt < ts2 Then
                        sessions(sessionKey) = dt
                    End If
                End If
            End If
        Next

        Me.gridSessions.ClearItems()
        For Each session As String In sessions.Keys
            ' Fills the hidden sessionid and datetime columns and the visible label.
            Me.gridSessions.AddItem(session, sessions(session), "Sitzung ab " & Format(sessions(session), "dd.MM.yy  HH:mm:ss"))
        Next
        If Me.gridSessions.GetDataRows().Length = 0 Then
            Me.gridSessions.Enabled = False
        Else
            Me.gridSessions.Enabled = True
            Me.gridSessions.MoveFirst()
        End If
    End Sub

    Private Sub txtLogPath_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLogPath.ButtonClick
        Dim bw As New FolderBrowserDialog
        If bw.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Me.LogPath = bw.SelectedPath
            Me.UpdateFolder()
        End If
    End Sub

    ''' <summary>
    ''' Polls the grid instead of handling selection events, so OK follows the current row.
    ''' </summary>
    Private Sub m_updatetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        If Me.gridSessions.IsRecord() Then
            Me.cmdOk.Enabled = True
        Else
            Me.cmdOk.Enabled = False
        End If
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            ' Read only for an OK result, while the combo and grid still hold the user's choice.
            Me.m_appid = Conv.ToString(Me.cmbAPpId.SelectedValue, "")
            Me.m_sessionid = Conv.ToString(Me.gridSessions.GetRow.Cells("sessionid").Value, "")
        End If
    End Sub
End Class

' Shows a window that lists archived files in a grid and opens the selected ones. The grid columns
' are set up once on load, and then UpdateArchivedFiles fetches the rows from the content
' database, filtered by the four public properties. A reload keeps the previously selected archive
' selected when it is still present. The row formatter picks an icon from each row's archive type.
' Ribbon commands and double clicks both go through OnExecuteCommand, and closing the form
' disposes the data object and the three images.
Imports Quavitix.CERP.LibSystem

Public Class WinArchiveBrowser
    Inherits CERPWindowOffice2016ExRibbonPanel


    ''' <summary>
    ''' Holds the current query result. UpdateArchivedFiles disposes and replaces it on every
    ''' reload, and OnFormClosed disposes it at the end.
    ''' </summary>
    Protected m_do_archivedfiles As LibDatabase.Sql.CERPSqlDataObject

    Protected m_img_pdf As Drawing.Image = My.Resources.png_16_file_pdf
    Protected m_img_zip As Drawing.Image = My.Resources.png_16_file_zip
    Protected m_img_file As Drawing.Image = My.Resources.png_16_file_generic_small


#Region "properties"

    ''' <summary>
    ''' The four filters are passed to the query in this order. They are read when the form loads,
    ''' so a change made later only takes effect on the next UpdateArchivedFiles call.
    ''' </summary>
    Public Property ActivityID As Object = DBNull.Value
    Public Property FileGUID As Object = DBNull.Value
    Public Property ObjectType As Object = DBNull.Value
    Public Property ObjectID As Object = DBNull.Value
#End Region

#Region "methods"


    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' add columns
        With Me.gridArchives
            .RootTable.RowHeight = 23

            ' The hidden id column lets UpdateArchivedFiles restore the selection and lets the
            ' open command find each archive.
            .AddHiddenColumn("id")
            ' The images for this column are set per row in gridArchives_FormattingRow.
            .AddIconColumn(Nothing)
            .AddColumn("archived_date", "Archiviert am", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.DateTime, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.OnlyFullSearch)
            .AddColumn("archivename", "Name", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.OnlyFullSearch)
            .AddColumn("archivetype", "Typ", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.OnlyFullSearch)
            .AddColumn("archivesourcetype", "Quelltyp", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.OnlyFullSearch)
            .AddColumn("archived_user", "Archiviert durch", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.OnlyFullSearch)
            .AddColumn("archivefilenumber", "Eindeutige ID", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.OnlyFullSearch)
            ' Puts the newest archives first.
            .RootTable.SortKeys.Add("archived_date", Janus.Windows.GridEX.SortOrder.Descending)
        End With

        ' update form
        UpdateArchivedFiles()

        ' return
        Return
    End Sub
    Protected Sub UpdateArchivedFiles()
        ' get selected archive
        Dim id As Integer = 0
        ' Conv.ToInteger falls back to 0 when the cell is empty or can't be converted, and 0 means
        ' no selection is restored.
        If Me.IsSelected(Me.gridArchives, True) Then id = Conv.ToInteger(Me.gridArchives.GetRow.Cells("id").Value, 0)

        ' get archive data
        Memory.DisposeObject(m_do_archivedfiles)
        ' The earlier result is disposed just above before it is replaced, so a reload doesn't
        ' leave the old data object undisposed.
        m_do_archivedfiles = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_archivefiles", _
                                                                        {Me.ActivityID, Me.FileGUID, Me.ObjectType, Me.ObjectID}, _
                                                                        {"archivedfiles"}, "Datenobjekt", LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Normal, False, "", False)
        With Me.gridArchives
            .SetDataBinding(m_do_archivedfiles.Dataset, "archivedfiles")
            .BindingContext = New BindingContext()

            ' set selection
            If id Then
                ' Finds the row whose id equals the saved one. If that archive is gone after the
                ' reload, the first row is selected instead.
                If Not .Find(.RootTable.Columns("id"), Janus.Windows.GridEX.ConditionOperator.Equal, id, -1, 1) Then .MoveFirst()
            Else
                ' Nothing was selected before the reload, or the id was 0, so the first row is
                ' selected.
                .MoveFirst()
            End If
        End With

        ' return
        Return
    End Sub
    Protected Overrides Sub OnExecuteCommand(ByVal cmd As String)

        ' Any command not handled here goes to the base class.
        Select Case cmd
            Case "startactionsclose"
                Me.Close()

            Case "starteditselectall"
                Me.gridArchives.SelectAll()

            Case "starteditopen"
                ' open all selected archives
                For Each gridex_row As Janus.Windows.GridEX.GridEXRow In Me.gridArchives.GetSelectedRecords
                    ' A row whose id can't be read is passed on as 0.
                    Dim id As Integer = Conv.ToInteger(gridex_row.Cells("id").Value, 0)
                    Archiver.OpenArchive(id)
                Next

            Case Else
                MyBase.OnExecuteCommand(cmd)
        End Select

    End Sub
    ''' <summary>
    ''' Adds the type icon to rows as the grid draws them.
    ''' </summary>
    Private Sub gridArchives_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridArchives.FormattingRow
        ' Returns for any row whose RowType is nonzero, so only the row type with value zero gets
        ' an icon.
        If e.Row.RowType Then Return
        ' A null type becomes "" and gets the generic icon. ToUpper makes the match ignore case,
        ' so "zip" also shows the zip icon.
        Dim str_type As String = Conv.ToString(e.Row.Cells("archivetype").Value, "").ToUpper
        Select Case str_type
            Case "PDFA3B"
                e.Row.Cells("icon").Image = m_img_pdf
            Case "ZIP"
                e.Row.Cells("icon").Image = m_img_zip
            Case Else
                e.Row.Cells("icon").Image = m_img_file
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Disposes the images here because the row formatter keeps using them for as long as the grid
    ''' is shown.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(e As System.Windows.Forms.FormClosedEventArgs)
        MyBase.OnFormClosed(e)

        ' free resources
        Memory.DisposeObject(m_do_archivedfiles)
        Memory.DisposeObject(m_img_file)
        Memory.DisposeObject(m_img_pdf)
        Memory.DisposeObject(m_img_zip)

        Return
    End Sub

    Private Sub gridArchives_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridArchives.RowDoubleClick
        ' Goes through the open command, so a double click opens every selected record and not
        ' only the row that was clicked.
        OnExecuteCommand("starteditopen")
    End Sub
#End Region

End Class

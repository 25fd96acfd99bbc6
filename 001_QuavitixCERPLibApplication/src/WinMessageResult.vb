''' <summary>
''' Shows a list of messages in a read-only grid in which each row stacks a title above its text.
''' The constructor sets the grid up once: row heights grow with the text, there are no headers,
''' filters or focus marks, and one column set holds the two columns. Callers then add rows through
''' AddMessage, which also sets the HasMessages flag so they can check whether any row was added.
''' </summary>
Public Class WinMessageResult
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OK

    ''' <summary>
    ''' Starts False and only AddMessage sets it, and nothing resets it, so it stays True after the
    ''' first message.
    ''' </summary>
    Protected m_hasmessages As Boolean = False
    Public ReadOnly Property HasMessages() As Boolean
        Get
            Return m_hasmessages
        End Get
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        With gridResult
            ' Automatic height lets a row grow to fit wrapped cells of up to 10 lines.
            .RootTable.RowHeight = -1   ' automatisch
            .RootTable.ColumnSetRowCount = 2 ' zwei Zeilen, also untereinander
            .RootTable.GridLines = Janus.Windows.GridEX.GridLines.Both

            'wichtig, damit Formatstyle angewandt wird.
            .SelectedFormatStyle.BackColor = Color.Empty
            .SelectedInactiveFormatStyle.BackColor = Color.Empty

            .FocusStyle = Janus.Windows.GridEX.FocusStyle.None
            .FilterMode = Janus.Windows.GridEX.FilterMode.None   'disable all filters

            .RootTable.CellLayoutMode = Janus.Windows.GridEX.CellLayoutMode.UseColumnSets 'Modus umschalten auf ColumnSets

            ' One set with one column, filled at rows 0 and 1, puts the title cell directly above
            ' the message cell in each grid row.
            Dim cset As Janus.Windows.GridEX.GridEXColumnSet = New Janus.Windows.GridEX.GridEXColumnSet
            cset.ColumnCount = 1
            .RootTable.ColumnSets.Add(cset)

            'title --> Obere Spalte
            Dim col As Janus.Windows.GridEX.GridEXColumn = .AddColumn("title", "Meldungs-Titel", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.Standard, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            col.CellStyle = gridResult.FormatStyles.Item("text1")
            col.CellStyle.FontSize = 9
            col.WordWrap = True
            col.MaxLines = 10
            col.LeftMargin = 4
            col.TopMargin = 4
            col.RightMargin = 4
            cset.Add(col, 0, 0)

            'Message --> Untere Spalte
            col = .AddColumn("message", "Meldungs-Text", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.Standard, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            col.CellStyle = gridResult.FormatStyles.Item("text2")
            col.CellStyle.FontSize = 9
            col.WordWrap = True
            col.MaxLines = 10
            col.LeftMargin = 4
            ' The wider bottom margin, 8 against the title's top margin of 4, leaves extra space
            ' between one message and the next.
            col.BottomMargin = 8
            col.RightMargin = 4
            cset.Add(col, 1, 0)

            ' The grid must be unbound so that AddMessage can add rows with AddItem.
            .BoundMode = Janus.Windows.GridEX.BoundMode.Unbound 'ungebunden, Zeilen per AddItem
            .ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.False  'keine Spaltenbeschriftung
            .ColumnSetHeaders = Janus.Windows.GridEX.InheritableBoolean.False   'keine Spaltenset-Beschriftung
            .TableHeaders = Janus.Windows.GridEX.InheritableBoolean.False
        End With
    End Sub

    Public Sub AddMessage(ByVal title As String, ByVal text As String)
        ' Values go in column order, title first, which matches the "title" and "message" columns
        ' set up in the constructor, and empty or repeated messages are added as they are.
        gridResult.AddItem(New Object() {title, text})
        m_hasmessages = True
    End Sub

End Class

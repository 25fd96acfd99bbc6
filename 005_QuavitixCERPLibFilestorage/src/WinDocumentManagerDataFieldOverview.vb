' Shows a list of data fields in a read-only grid grouped by category, and can export them to a
' Word document. The constructor stores the field list and the value flag. OnLoad then defines
' four columns and calls PopulateGrid, which fills the rows and groups them. The print button
' walks the grid's group rows and their children to build a three-column table, saves it as a
' .docx named after the window caption, and opens it. The export reads the grid, not the list, so
' the grid must already be populated and grouped.
Imports Syncfusion.DocIO.DLS
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.DataClasses
Imports Quavitix.CERP.LibControls

Public Class WinDocumentManagerDataFieldOverview

    ''' <summary>
    ''' Kept as passed to the constructor and only read, once, in PopulateGrid during OnLoad.
    ''' </summary>
    Protected m_fieldList As List(Of DataField)
    Protected m_showValues As Boolean

    Public Sub New(fieldList As List(Of DataField), showValues As Boolean)
        InitializeComponent()

        m_fieldList = fieldList
        m_showValues = showValues
    End Sub

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        With gridDataFields
            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound

            .AddColumn("group", "Kategorie", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("value", "Beschreibung", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("key", "Datenfeld", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            ' Only this column passes m_showValues where the others pass True, so the constructor
            ' flag governs the value column alone.
            .AddColumn("fieldvalue", "Wert", 100, "", m_showValues, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
        End With

        ' Rows must be added after the columns exist, because AddItem fills cells positionally in
        ' column order.
        PopulateGrid()
    End Sub

    Private Sub PopulateGrid()

        Dim group As String = ""

        For Each field As DataField In m_fieldList
            group = field.GroupKey.ToString
            ' The array order matches the AddColumn order: category, description, field name,
            ' value.
            gridDataFields.AddItem({group, field.FieldnameDescription, field.Fieldname, field.Fieldvalue})
        Next

        ' Grouping is applied after all items are in, with an ascending text sort on the category.
        ' This turns the top-level rows into group headers whose children are the records, which
        ' is the shape CreateWordTableDocument walks with GetRows and GetChildRows.
        Dim grp As New Janus.Windows.GridEX.GridEXGroup(gridDataFields.RootTable.Columns("group"), Janus.Windows.GridEX.SortOrder.Ascending, Janus.Windows.GridEX.GroupInterval.Text)
        grp.HeaderCaption = "Kategorie"
        gridDataFields.RootTable.Groups.Add(grp)
    End Sub


    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles btnPrint.Click
        CreateWordTableDocument()

    End Sub

    Private Sub CreateWordTableDocument()
        Try
            'Create Document
            Dim doc As WordDocument = New WordDocument()

            'Add section
            Dim section As IWSection = doc.AddSection()

            'Set page margin
            section.PageSetup.Margins.All = 72.0F

            'Add paragraph
            Dim paragr As IWParagraph = section.AddParagraph()

            'Append Text
            Dim text As IWTextRange = paragr.AppendText(Me.Caption)

            'Text formatting
            text.CharacterFormat.Bold = True
            text.CharacterFormat.FontName = "Cambria"
            text.CharacterFormat.FontSize = 14.0F
            text.CharacterFormat.TextColor = Color.DarkBlue

            'Paragraph alignment
            paragr.ParagraphFormat.HorizontalAlignment = HorizontalAlignment.Center

            'Add empty paragraph
            paragr = section.AddParagraph()
            paragr.ParagraphFormat.BeforeSpacing = 18.0F

            'Define a text body
            Dim textBody As WTextBody = section.Body

            'Add a table to the document
            Dim table As IWTable = textBody.AddTable()

            'Set row format
            Dim rowFormat As New RowFormat()

            'Set border style
            rowFormat.Borders.BorderType = BorderStyle.Single
            rowFormat.Borders.LineWidth = 1.0F
            rowFormat.Borders.Color = Color.Black

            'Number of rows
            Dim rows As Integer = 0
            ' Reserves one table row per group header plus one per child row. For example, two
            ' groups with 3 and 2 fields give 2 + 5 = 7 rows, and ResetCells adds a header row for
            ' 8 in total.
            For Each parentRow As Janus.Windows.GridEX.GridEXRow In gridDataFields.GetRows()
                rows += 1
                For Each row As Janus.Windows.GridEX.GridEXRow In parentRow.GetChildRows()
                    rows += 1
                Next
            Next

            'Add rows 
            table.ResetCells(rows + 1, 3, rowFormat, 150.0F)

            'Apply cell format
            Dim col1 As IWTextRange = table.Rows(0).Cells(0).AddParagraph.AppendText("Datenfeldname")
            col1.CharacterFormat.Bold = True

            Dim col2 As IWTextRange = table.Rows(0).Cells(1).AddParagraph.AppendText("Datafield")
            col2.CharacterFormat.Bold = True

            Dim col3 As IWTextRange = table.Rows(0).Cells(2).AddParagraph.AppendText("Bezeichnung")
            col3.CharacterFormat.Bold = True

            'Row height
            table.Rows(0).Height = table.Rows(0).Height * 2


            ' Counts table rows already used below the header; every write adds 1 to skip header
            ' row 0.
            Dim row_num As Integer = 0
            For Each parentRow As Janus.Windows.GridEX.GridEXRow In gridDataFields.GetRows()

                Dim groupCaption As String = parentRow.GroupCaption
                Dim c As IWTextRange = table.Rows(row_num + 1).Cells(0).AddParagraph.AppendText(groupCaption)
                c.CharacterFormat.FontSize = 12.0F
                c.CharacterFormat.Bold = True
                ' The group caption takes a row of its own in the first column, so this advance
                ' matches the group count taken above.
                row_num += 1

                For Each row As Janus.Windows.GridEX.GridEXRow In parentRow.GetChildRows()

                    ' Non-record children are still counted and still advance row_num below. Their
                    ' table row stays empty, but the indices stay in step with the size passed to
                    ' ResetCells.
                    If row.RowType = Janus.Windows.GridEX.RowType.Record Then
                        Dim cell1 As String = row.Cells("key").Text
                        Dim cell2 As String = row.Cells("value").Text

                        table.Rows(row_num + 1).Cells(0).AddParagraph.AppendText(cell1)
                        ' Writes a Word merge field named after the field key, not the value. The
                        ' document thus lists the placeholders, and the grid's value column is not
                        ' exported.
                        table.Rows(row_num + 1).Cells(1).AddParagraph.AppendField(cell1, Syncfusion.DocIO.FieldType.FieldMergeField)
                        table.Rows(row_num + 1).Cells(2).AddParagraph.AppendText(cell2)
                    End If

                    row_num += 1

                Next

            Next

            'Save the Document into disk
            Dim filename As String = Me.Caption & ".docx"
            ' Save receives a bare file name, so the file is written relative to the process's
            ' current directory.
            doc.Save(filename)

            ' Opens the saved file with whatever application the system associates with .docx.
            Process.Start(filename)
        Catch ex As Exception
            ' Any failure while building, saving or opening the document is reported here and not
            ' rethrown, so the form stays open.
            CERPException.Show(ex, "Bei der Dokumentenerstellung ist ein Problem aufgetreten", False, Nothing)
        End Try
    End Sub


End Class

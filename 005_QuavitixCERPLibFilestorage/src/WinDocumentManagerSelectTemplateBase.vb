''' <summary>
''' Shows a selectable, grouped list of document templates read from global.documents_templates,
''' filtered by object type, base type and up to four attribute values. The DocumentManager property
''' must be set before the dialog loads, because its setter supplies both the database used by
''' PopulateGrid and the TemplateOperations object that carries out the toolbar commands. On load
''' the grid columns are built once and then filled. Each toolbar command is handed to
''' TemplateOperations and the list is reloaded afterwards. OK, Create Document and a double-click
''' on a record close the dialog with DialogResult.OK, and Cancel closes it with Cancel. The current
''' data object is swapped and disposed on each reload and disposed again when the dialog closes.
''' </summary>
Public Class WinDocumentManagerSelectTemplateBase
    Inherits Quavitix.CERP.LibSystem.CERPDialogWhite

    ''' <summary>
    ''' An empty base type turns the base type condition into ''='', which is always true, so
    ''' templates of every base type are listed.
    ''' </summary>
    Protected m_basetype As String = ""
    Protected m_database As LibDatabase.Sql.CERPSqlDatabase
    Protected m_documentManager As DocumentManagerBase
    Protected m_do_templates As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject
    Protected m_fileicon As New FileIcon
    ''' <summary>
    ''' Only keys 1 to 4 are read, and each maps to column template_attr1 to template_attr4; any
    ''' other key is ignored by PopulateGrid.
    ''' </summary>
    Protected m_filterattributes As New SortedList(Of Integer, String)
    ''' <summary>
    ''' Compared with the comma-separated list in template_objecttypes, either as the whole value or
    ''' as one element of the list.
    ''' </summary>
    Protected m_objecttypes As String = ""
    Protected m_templateOperations As TemplateOperations

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="DestroyIcon", SetLastError:=True)> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
    Public Property BaseType() As String
        Get
            Return m_basetype
        End Get
        Set(ByVal value As String)
            m_basetype = value
        End Set
    End Property
    Public Property DocumentManager() As DocumentManagerBase
        Get
            Return m_documentManager
        End Get
        Set(ByVal value As DocumentManagerBase)
            ' Reads value.Database straight away, so assigning Nothing throws; without this setter
            ' m_database stays Nothing, PopulateGrid queries nothing and the template commands
            ' fail on a Nothing m_templateOperations.
            m_documentManager = value
            m_database = m_documentManager.Database
            m_templateOperations = New TemplateOperations(gridTemplates, m_documentManager)
        End Set
    End Property
    Public Property FilterAttributes() As SortedList(Of Integer, String)
        Get
            Return m_filterattributes
        End Get
        Set(ByVal value As SortedList(Of Integer, String))
            m_filterattributes = value
        End Set
    End Property
    Public Property ObjectTypes() As String
        Get
            Return m_objecttypes
        End Get
        Set(ByVal value As String)
            m_objecttypes = value
        End Set
    End Property
    ''' <summary>
    ''' The base handler runs first, then the data object bound to the grid is released.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        If Not (m_do_templates Is Nothing) Then
            m_do_templates.Dispose()
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Dim l_sort_key As Janus.Windows.GridEX.GridEXColumn
        Try
            MyBase.OnLoad(e)

            ' Columns are added only while the grid has none, so a second load does not duplicate
            ' them.
            If gridTemplates.RootTable.Columns.Count = 0 Then
                With gridTemplates

                    'Spalten hinzufügen
                    .AddHiddenColumn("id")
                    .AddHiddenColumn("template_guid")
                    l_sort_key = .AddColumn("template_name", "Vorlage", 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.[True], Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.[True], True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                    ' Templates are sorted by name in ascending order within each group.
                    .RootTable.SortKeys.Add(l_sort_key, Janus.Windows.GridEX.SortOrder.Ascending)

                    .AddColumn("template_type", "Dokumententyp", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.[True], Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.[True], True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)

                    .AddColumn("template_basetype", "Vorlagentyp", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.[True], Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.[True], True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)

                    .AddColumn("template_description", "Beschreibung", 250, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.[True], Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.[True], True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)

                    ' The same local is reused for the category column, which becomes the grouping
                    ' column; its cells are hidden while grouped because the group header already
                    ' shows the category.
                    l_sort_key = .AddColumn("template_category", "Kategorie", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.[True], Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.none, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.[True], True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                    .RootTable.Groups.Add(l_sort_key)
                    l_sort_key.HideWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
                End With
            End If


            PopulateGrid()

            gridTemplates.MoveFirst()

        Catch ex As Exception
            ' A load failure is reported as a soft exception and the dialog stays open.
            CERPException.ShowSoftException("Vorlagenauswahlfenster", "Das Fenster konnte nicht geladen werden", ex)
        End Try
    End Sub
    Private Sub BtnEditHandle(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles ctxBtnEdit.CommandClick
        Dim l_key As String
        Try

            'Bedienelemente
            l_key = e.Command.Key.ToLower
            ' The key is lower-cased, so command keys match regardless of case, while the Case
            ' Else message shows the key as it was given.
            Select Case l_key
                Case "create_template"
                    m_templateOperations.CreateTemplate()
                Case "edit_template"
                    ' Grouping by category creates group header rows, so a current row alone is
                    ' not enough; only a Record row counts as a selected template.
                    If gridTemplates.CurrentRow IsNot Nothing AndAlso gridTemplates.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                        m_templateOperations.OpenTemplate()
                    Else
                        LibSystem.MessageBox.Show("Es wurde keine Dokumentenvorlage ausgewählt", MsgBoxStyle.Information, "Keine Dokumentenvorlage ausgewählt", Nothing)
                    End If
                Case "template_config"
                    If gridTemplates.CurrentRow IsNot Nothing AndAlso gridTemplates.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                        m_templateOperations.EditTemplate()
                    Else
                        LibSystem.MessageBox.Show("Es wurde keine Dokumentenvorlage ausgewählt", MsgBoxStyle.Information, "Keine Dokumentenvorlage ausgewählt", Nothing)
                    End If
                ' Same result as the OK button.
                Case "create_document"
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Case "delete_template"
                    If gridTemplates.CurrentRow IsNot Nothing AndAlso gridTemplates.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                        m_templateOperations.DeleteTemplate()
                    Else
                        LibSystem.MessageBox.Show("Es wurde keine Dokumentenvorlage ausgewählt", MsgBoxStyle.Information, "Keine Dokumentenvorlage ausgewählt", Nothing)
                    End If
                Case "import_templates"
                    m_templateOperations.ImportTemplates()
                Case Else
                    ' The list is still reloaded after this message, as it is after every command,
                    ' including create_document.
                    LibSystem.MessageBox.Show("Der Befehl " & e.Command.Key & " ist nicht implementiert", MsgBoxStyle.Information, "", Nothing)
            End Select

            'Liste neu aufbauen
            PopulateGrid()

        Catch ex As Exception
            CERPException.ShowSoftException("Befehl", "Befehl konnte nicht ausgeführt werden", ex)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub gridTemplatesFormattingRow(ByVal sender As Object, _
                                           ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridTemplates.FormattingRow
        Dim l_filetype As String

        ' Formatting is skipped in the designer, where no data is bound.
        If Not Me.DesignMode Then
            Try

                If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
                    ' The column stores the file extension without a dot, for example "docx",
                    ' which is looked up as ".docx" to get the readable type description.
                    l_filetype = e.Row.Cells("template_type").Value.ToString

                    e.Row.Cells("template_type").Text = CERPFileTypeIcons.GetDefaultTypeDescription("." & l_filetype)


                    ' Only the displayed Text changes; the cell Value keeps "letter". Other base
                    ' types are shown unchanged.
                    Select Case e.Row.Cells("template_basetype").Text
                        Case "letter"
                            e.Row.Cells("template_basetype").Text = "Brief"
                    End Select
                End If

            Catch ex As Exception
                CERPException.ShowSoftException("Formatierung", "Ein Anzeigefehler ist aufgetreten", ex)
            End Try
        End If
    End Sub
    Private Sub gridTemplates_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridTemplates.RowDoubleClick
        ' A double-click on a group header does nothing; on a record it behaves like OK.
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            cmdOK_Click(Nothing, Nothing)
        End If
    End Sub
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        ' Doubles each single quote so the value can sit inside an SQL string literal, for example
        ' O'Neil becomes O''Neil.
        Return Replace(value, "'", "''")
    End Function
    Private Sub PopulateGrid()
        Dim l_attribute_filter As String
        Dim l_select As String
        Dim l_objecttypes As String
        Dim l_basetype As String
        Dim l_old_templates As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject

        Try
            If Not m_database Is Nothing Then

                'Attributfilter generieren
                l_attribute_filter = ""
                If Not m_filterattributes Is Nothing Then
                    ' Example: with FilterAttributes {2:"abc"} the filter becomes " and
                    ' (template_attr2 is null or template_attr2 like '%abc%')", so a template with
                    ' no value in that attribute matches any filter.
                    For i = 1 To 4
                        If m_filterattributes.ContainsKey(i) Then
                            l_attribute_filter = l_attribute_filter & " and (template_attr" & i.ToString & " is null or template_attr" & i.ToString & " like '%" & EscapeSqlText(m_filterattributes(i).ToString) & "%')"
                        End If
                    Next
                End If
                l_objecttypes = EscapeSqlText(m_objecttypes)
                l_basetype = EscapeSqlText(m_basetype)
                ' The four unioned selects match the object type as the whole list, as its last
                ' element, as its first element or as a middle element. For "invoice" they match
                ' "invoice", "order,invoice", "invoice,order" and "a,invoice,b". UNION removes
                ' rows found by more than one branch. The base type and attribute conditions are
                ' repeated in each branch.
                l_select = "select * from global.documents_templates where template_objecttypes = '" _
                           & l_objecttypes & "' and (template_basetype='" & l_basetype & "' or ''='" & l_basetype & "')" & l_attribute_filter & _
                           " union " &
                           "select * from global.documents_templates where template_objecttypes like '%," _
                           & l_objecttypes & "' and (template_basetype='" & l_basetype & "' or ''='" & l_basetype & "')" & l_attribute_filter & _
                           " union " &
                           "select * from global.documents_templates where template_objecttypes like '" _
                           & l_objecttypes & ",%' and (template_basetype='" & l_basetype & "' or ''='" & l_basetype & "')" & l_attribute_filter & _
                           " union " &
                           "select * from global.documents_templates where template_objecttypes like '%," _
                           & l_objecttypes & ",%' and (template_basetype='" & l_basetype & "' or ''='" & l_basetype & "')" & l_attribute_filter

                ' The previous data object is kept until the grid is bound to the new one, so the
                ' grid is never left bound to a disposed dataset.
                l_old_templates = m_do_templates
                m_do_templates = m_database.GetData(l_select, Nothing, "Datenobjekt", LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Normal, False, "", False, False)

                If Not m_do_templates Is Nothing Then
                    If m_do_templates.Dataset.Tables.Count > 0 Then
                        If Not Me.gridTemplates Is Nothing Then
                            ' Binds to the first table returned by the query; a result with no
                            ' tables leaves the grid showing the previous list.
                            gridTemplates.SetDataBinding(m_do_templates.Dataset, m_do_templates.Dataset.Tables(0).TableName)
                            ' A fresh BindingContext keeps the form from reusing a currency
                            ' manager that belongs to the previous dataset.
                            Me.BindingContext = New BindingContext
                            ' The identity check keeps the code from disposing the object that was
                            ' just bound, in case GetData returns the same instance.
                            If Not l_old_templates Is Nothing AndAlso Not l_old_templates Is m_do_templates Then
                                l_old_templates.Dispose()
                            End If
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            ' Query or binding errors are reported without closing the dialog.
            CERPException.ShowSoftException("Vorlagen", "Die Vorlagenliste konnte nicht geladen werden.", ex)
        Finally

        End Try

    End Sub
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Dim l_result As Boolean

    End Sub
End Class

Imports System.IO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO

Public Class TemplateOperations
    Private m_database As LibDatabase.Sql.CERPSqlDatabase
    Private m_documentManager As DocumentManagerBase
    Private m_grid As LibControls.CERPGridEX
    ''' <summary>
    ''' The four attribute fields are cleared in StoreData before every save, so they are always
    ''' sent to the database as empty strings.
    ''' </summary>
    Private m_template_attr1 As String = ""
    Private m_template_attr2 As String = ""
    Private m_template_attr3 As String = ""
    Private m_template_attr4 As String = ""
    Private m_template_basetype As String
    Private m_template_category As String
    Private m_template_description As String
    Private m_template_guid As String
    Private m_template_isTemp As Boolean = False
    Private m_template_name As String
    ''' <summary>
    ''' Set only by EditTemplate; StoreData uses this and m_template_type_original to locate the
    ''' existing file when it renames it.
    ''' </summary>
    Private m_template_name_original As String
    Private m_template_objecttypes As String
    Private m_template_options As String = ""
    Private m_template_type As String
    Private m_template_type_original As String
    Private m_template_target_path As String

    ''' <summary>
    ''' Ctor for the TemplateOperations
    ''' </summary>
    Public Sub New(grid As LibControls.CERPGridEX, d As DocumentManagerBase)
        m_grid = grid
        m_documentManager = d

        ' The database comes from the document manager; without one, m_database stays Nothing and
        ' EditTemplate exits early.
        If d IsNot Nothing Then
            m_database = d.Database
        End If
    End Sub

    ''' <summary>
    ''' Quotes a text value for use inside a SQL string literal
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        ' Nothing becomes an empty string, and every single quote is doubled so the value stays
        ' inside a '...' literal, e.g. O'Neil becomes O''Neil.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Creates a new template. Opens a WinDocumentManagerCreateTemplate dialog
    ''' </summary>
    Public Sub CreateTemplate()
        Dim dlg As WinDocumentManagerCreateTemplateBase = m_documentManager.OpenCreateTemplate
        ' The base type is cleared and OPEN_NEW is set so the dialog starts blank; StoreData then
        ' runs with isNew True, reads the type from cmbTemplateType and writes a new file,
        ' counting only the ticked object-type boxes.
        dlg.TemplateBaseType = Nothing
        dlg.OpenMode = WinDocumentManagerCreateTemplateBase.OpenModes.OPEN_NEW

        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                StoreData(dlg, True, False)
            Catch ex As Exception
                Quavitix.CERP.LibSystem.CERPException.ShowSoftException("Vorlagenauswahlfenster", "Beim Erstellen dieser Dokumentenvorlage ist ein Fehler aufgetreten.", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes a selected template 
    ''' </summary>
    Public Sub DeleteTemplate()
        If LibSystem.MessageBox.Show("Wollen Sie diese Vorlage wirklich entfernen?", MsgBoxStyle.YesNo, "Vorlage entfernen", Nothing) = DialogResult.Yes Then

            Try
                Dim row As Janus.Windows.GridEX.GridEXRow = m_grid.CurrentRow
                ' Name and guid are read from the cell text, the type from the cell value; with
                ' TemplatePath & "abc" & "_" & "Offer" & "." & "docx" the file is TemplatePath
                ' plus abc_Offer.docx, and no separator is added, so TemplatePath must already end
                ' with one.
                m_template_guid = Conv.ToString(row.Cells("template_guid").Text, "")
                m_template_name = Conv.ToString(row.Cells("template_name").Text, "")
                m_template_type = Conv.ToString(row.Cells("template_type").Value, "")

                Dim templatepath As String = m_documentManager.TemplatePath & m_template_guid & "_" & m_template_name & "." & m_template_type

                ' The file is deleted before the row; if File.Delete throws, the DELETE command is
                ' skipped and the database row remains.
                File.Delete(templatepath)

                Dim sql As String = "DELETE FROM global.documents_templates WHERE template_guid='" & SqlText(m_template_guid) & "'"
                m_database.ExecuteCommand(sql, LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)
            Catch ex As Exception
                Quavitix.CERP.LibSystem.CERPException.ShowSoftException("Vorlagenauswahlfenster", "Beim Löschen dieser Dokumentenvorlage ist ein Fehler aufgetreten.", ex)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Edits a selected template. Opens a WinDocumentManagerCreateTemplate dialog
    ''' </summary>
    Public Sub EditTemplate()
        Dim dlg As WinDocumentManagerCreateTemplateBase

        Try
            Dim row = m_grid.CurrentRow
            If m_documentManager Is Nothing Then
                Exit Sub
            Else
                dlg = m_documentManager.OpenCreateTemplate
            End If

            dlg.Caption = "Dokumentenvorlage bearbeiten"
            dlg.OpenMode = WinDocumentManagerCreateTemplateBase.OpenModes.OPEN_EDIT
            ' Edit mode never builds a file from a source document; StoreData reads
            ' txtOpenTemplate only when isNew is True.
            dlg.txtOpenTemplate.Enabled = False

            If m_database Is Nothing Then
                Exit Sub
            Else
                ' The stored row is read again by guid rather than trusting the grid; if the
                ' procedure returns no row, Rows(0) throws and the outer Catch shows the error.
                Using dia = m_database.GetData("exec global.sel_document_template '" & SqlText(row.Cells("template_guid").Text) & "'", Nothing, "Datenobjekt", LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
                    Dim n As DataRow = dia.Dataset.Tables(0).Rows(0)
                    m_template_guid = Conv.ToString(n("template_guid"), "")
                    m_template_name = Conv.ToString(n("template_name"), "")
                    ' The original name and type are kept so StoreData can find the file under its
                    ' old name after the user changes the name.
                    m_template_name_original = m_template_name
                    m_template_type = Conv.ToString(n("template_type"), "")
                    m_template_type_original = m_template_type
                    m_template_description = Conv.ToString(n("template_description"), "")
                    m_template_category = Conv.ToString(n("template_category"), "")
                    m_template_objecttypes = Conv.ToString(n("template_objecttypes"), "")
                    m_template_basetype = Conv.ToString(n("template_basetype"), "")
                    m_template_isTemp = Conv.ToBool(n("template_isTemp"), False)
                    m_template_attr1 = Conv.ToString(n("template_attr1"), "")
                    m_template_target_path = Conv.ToString(n("template_target_path"), "")

                    dlg.TemplateBaseType = m_template_basetype
                    dlg.GUID = m_template_guid
                    dlg.txt_templateName.Text = m_template_name
                    dlg.txtTargetPath.Text = m_template_target_path
                    dlg.txtTemplateDescription.Text = m_template_description
                    dlg.cmbTemplateBaseTypes.SelectedValue = m_template_basetype
                    dlg.cmbTemplateCategory.cmbComboBox.Text = m_template_category
                    dlg.chkIsTempTemplate.Checked = m_template_isTemp

                    For Each ctrl As Control In dlg.PanelCheckBoxes.Controls
                        If TypeOf (ctrl) Is Janus.Windows.EditControls.UICheckBox Then
                            ' Object types are stored as one comma-separated string, such as
                            ' "a,b". A box is ticked when its Tag equals one of the
                            ' comma-separated entries.
                            If Array.IndexOf(m_template_objecttypes.Split(","c), Conv.ToString(ctrl.Tag, "")) >= 0 Then
                                CType(ctrl, Janus.Windows.EditControls.UICheckBox).Checked = True
                            Else
                                CType(ctrl, Janus.Windows.EditControls.UICheckBox).Checked = False
                            End If
                        End If
                    Next

                    ' With isNew False, StoreData does not re-read the type from the dialog, so
                    ' the file keeps its extension and is only renamed.
                    If dlg.ShowDialog() = DialogResult.OK Then
                        StoreData(dlg, False, False)
                    End If

                End Using 'dia
            End If

        Catch ex As Exception
            Quavitix.CERP.LibSystem.CERPException.ShowSoftException("Vorlagenauswahlfenster", "Beim Bearbeiten dieser Dokumentenvorlage ist ein Fehler aufgetreten.", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the selected template via the windows default app for the template file extension 
    ''' </summary>
    Public Sub OpenTemplate()
        Try
            Dim row As Janus.Windows.GridEX.GridEXRow = m_grid.CurrentRow
            m_template_guid = Conv.ToString(row.Cells("template_guid").Text, "")
            m_template_name = Conv.ToString(row.Cells("template_name").Text, "")
            m_template_type = Conv.ToString(row.Cells("template_type").Value, "")

            Dim templatepath As String = m_documentManager.TemplatePath & m_template_guid & "_" & m_template_name & "." & m_template_type
            ' Starting a document path opens it with the application associated with its
            ' extension.
            Process.Start(templatepath)
        Catch ex As Exception
            Quavitix.CERP.LibSystem.CERPException.ShowSoftException("Vorlagenauswahlfenster", "Beim Öffnen dieser Dokumentenvorlage ist ein Fehler aufgetreten.", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns default options based on template basetype
    ''' </summary>
    ''' <param name="template_base">base type of the selected template</param>
    ''' <returns>options for sending and saving templates</returns>
    Private Function SetTemplateOptions(ByVal template_base As String) As String
        ' The base type is returned unchanged unless it is one of the three listed values, which
        ' add ";letter"; e.g. "awaytime" gives "awaytime;letter", while "invoice" stays "invoice".
        Dim options = template_base

        Select Case template_base
            Case "staffcontract"
                options = "staffcontract;letter"
            Case "awaytime"
                options = "awaytime;letter"
            Case "workplace"
                options = "workplace;letter"
        End Select

        Return options
    End Function

    ''' <summary>
    ''' Used for edit, create and import to store the updated field values to the database 
    ''' </summary>
    Private Sub StoreData(ByVal dlg As WinDocumentManagerCreateTemplateBase, ByVal isNew As Boolean, ByVal forAllObjecttypes As Boolean)
        ' Edit mode supplies the stored GUID, so the same row and file are updated; import and
        ' create leave it empty, so each save gets a fresh id.
        If dlg.GUID <> "" Then
            m_template_guid = dlg.GUID
        Else
            m_template_guid = Guid.NewGuid.ToString 'this will return a new id
        End If

        m_template_name = dlg.txt_templateName.Text
        If isNew Then
            ' The type is read from the combo box only for new templates; on edit it keeps the
            ' value loaded from the database.
            m_template_type = dlg.cmbTemplateType.SelectedValue.ToString
        End If
        m_template_description = dlg.txtTemplateDescription.Text
        m_template_category = dlg.cmbTemplateCategory.cmbComboBox.Text
        m_template_target_path = dlg.txtTargetPath.Text

        ' The object types are rebuilt as a comma-separated list of checkbox tags: the tags "a"
        ' and "b" give "a,b," and the trailing comma is then cut to "a,b"; with nothing ticked the
        ' value stays "". With forAllObjecttypes, every checkbox counts whether ticked or not.
        m_template_objecttypes = ""
        For Each ctrl As Control In dlg.PanelCheckBoxes.Controls
            If TypeOf (ctrl) Is Janus.Windows.EditControls.UICheckBox Then
                If CType(ctrl, Janus.Windows.EditControls.UICheckBox).Checked Or forAllObjecttypes Then
                    m_template_objecttypes &= Conv.ToString(ctrl.Tag, "") & ","
                End If
            End If
        Next
        If m_template_objecttypes.Length > 0 Then
            m_template_objecttypes = m_template_objecttypes.Remove(m_template_objecttypes.Length - 1, 1)
        End If

        ' When nothing is selected, the first base type is chosen; if the list is empty,
        ' m_template_basetype keeps whatever an earlier call left in it.
        If dlg.cmbTemplateBaseTypes.SelectedValue Is Nothing Then
            If dlg.cmbTemplateBaseTypes.Items.Count > 0 Then
                dlg.cmbTemplateBaseTypes.SelectedIndex = 0
                m_template_basetype = dlg.cmbTemplateBaseTypes.SelectedValue.ToString
            Else
                'no basetypes availible
            End If
        Else
            m_template_basetype = dlg.cmbTemplateBaseTypes.SelectedValue.ToString
        End If

        m_template_attr1 = ""
        m_template_attr2 = ""
        m_template_attr3 = ""
        m_template_attr4 = ""
        ' Options are derived only after the base type is final, since SetTemplateOptions depends
        ' on it.
        m_template_options = SetTemplateOptions(m_template_basetype)
        m_template_isTemp = dlg.chkIsTempTemplate.Checked

        'create or rename file based on template settings
        If isNew Then
            ' A new template is either loaded from the chosen source file and saved again under
            ' guid_name.type, or created empty with one section so the saved document has a body.
            Dim doc As WordDocument
            If dlg.txtOpenTemplate.Text.Length > 0 Then
                doc = New WordDocument(dlg.txtOpenTemplate.Text)
            Else
                'Open a new empty document
                doc = New WordDocument()
                'Add a section
                doc.AddSection()
            End If
            Try
                doc.Save(m_documentManager.TemplatePath & m_template_guid & "_" & m_template_name & "." & m_template_type)
            Finally
                ' Close runs in Finally so the document is released even when Save throws.
                doc.Close()
            End Try
        Else
            ' The old path is built from the original name and type, and the new name is passed as
            ' guid_name only.
            Quavitix.CERP.LibSystem.Util.RenameFile(m_documentManager.TemplatePath & m_template_guid & "_" & m_template_name_original & "." & m_template_type_original, m_template_guid & "_" & m_template_name)
        End If

        'call sql statement
        Dim sql As String = "exec global.upd_document_template " & _
            "'" & "" & "'," & _
            "'" & SqlText(m_template_guid) & "'," & _
            "'" & SqlText(m_template_name) & "'," & _
            "'" & SqlText(m_template_type) & "'," & _
            "'" & SqlText(m_template_description) & "'," & _
            "'" & SqlText(m_template_category) & "'," & _
            "'" & SqlText(m_template_objecttypes) & "'," & _
            "'" & SqlText(m_template_basetype) & "'," & _
            "'" & SqlText(m_template_attr1) & "'," & _
            "'" & SqlText(m_template_attr2) & "'," & _
            "'" & SqlText(m_template_attr3) & "'," & _
            "'" & SqlText(m_template_attr4) & "'," & _
            "'" & SqlText(m_template_options) & "'," & _
            "'" & Math.Abs(CType(m_template_isTemp, Integer)) & "'," & _
            "'" & SqlText(m_template_target_path) & "'"

        m_database.ExecuteCommand(sql, LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)

    End Sub

    ''' <summary>
    ''' Imports one or multiple new templates
    ''' Opens a WinDocumentManagerCreateTemplate dialog for every opened new template
    ''' </summary>
    Public Sub ImportTemplates()
        Dim oDialog As New OpenFileDialog
        ' Only .doc, .docx and .dot files are offered, and several can be chosen in one pass.
        oDialog.Filter = "Word-files |*.doc;*.docx;*.dot"

        oDialog.Multiselect = True
        Dim d As DialogResult = oDialog.ShowDialog()
        If d = DialogResult.OK Then
            For Each sPath As String In oDialog.FileNames
                'templates for every imported document
                Dim dlg As WinDocumentManagerCreateTemplateBase = m_documentManager.OpenCreateTemplate()
                dlg.OpenMode = WinDocumentManagerCreateTemplateBase.OpenModes.OPEN_NEW
                dlg.GUID = ""

                ' The file name is split at the last backslash and the last dot:
                ' "C:\x\Offer.v2.docx" gives the name "Offer.v2" and the type "docx".
                Dim importedName As String = sPath.Substring(sPath.LastIndexOf("\"c) + 1)
                Dim importedType As String = importedName.Substring(importedName.LastIndexOf(".") + 1)
                importedName = importedName.Substring(0, importedName.LastIndexOf("."))

                dlg.txt_templateName.Text = importedName
                ' StoreData later reads the type back from this combo box, because the import runs
                ' with isNew True.
                dlg.cmbTemplateType.SelectedValue = importedType
                dlg.txtTemplateDescription.Text = "Importiert"
                dlg.txtOpenTemplate.Text = sPath
                dlg.cmbTemplateCategory.cmbComboBox.Text = "importiert"
                ' The target path is set to the source file's own path.
                dlg.txtTargetPath.Text = sPath

                ' forAllObjecttypes True makes every object type apply to an imported template;
                ' StoreData exceptions are not caught here, so one failing file ends the loop.
                StoreData(dlg, True, True)
            Next
        End If

    End Sub

End Class

' Turns Word templates, held in a repository folder or a file storage, into filled documents.
' CreateDoc lets the user pick a template. CreateDocFromTemplate reads the template's record,
' resolves or creates its routing folder, and then either shows the wizard or uses default
' choices. CreateDocIntern fills the template's merge fields and saves a temporary Docx. Field
' lists come from the add-fields delegate, and each special merge field is handed to the
' special-fields delegate through a bookmark placed where the field stood. DocumentCreated is
' raised last, after an optional check-in, and Dispose disposes the database and the three dialogs
' given to the constructor.
Imports System.Data.SqlClient
Imports System.IO
Imports Syncfusion.DocIO
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Public Class DocumentManagerBase
    Implements IDisposable

#Region "Dims"
    Public Enum FieldTypes As Integer
        DefaultField = 1
        SpecialField = 2
    End Enum

    ''' <summary>
    ''' Invoked just before the wizard is shown, after the document, the routing state and the
    ''' working provider have been set on it, so the caller can prepare the dialog.
    ''' </summary>
    Public Delegate Sub DocumentManager_InitWizardDelegate(d As DocumentManagerDocument, dlg As WinDocumentManagerWizardBase)
    Public Delegate Sub DocumentManager_SelectTemplate(dlg As WinDocumentManagerSelectTemplateBase)
    Public Delegate Sub DocumentManager_CreateTemplate(dlg As WinDocumentManagerCreateTemplateBase)
    ''' <summary>
    ''' Receives the document, the Word document, the section and paragraph holding the field, the
    ''' trimmed lowercased field name, and a navigator already moved to a bookmark that stands in
    ''' place of the field.
    ''' </summary>
    Public Delegate Sub DocumentManager_SpecialFieldsReplaceDelegate(d As DocumentManagerDocument, w As DLS.WordDocument, s As DLS.WSection, p As DLS.WParagraph, wfc As String, bmnav As DLS.BookmarksNavigator)
    ''' <summary>
    ''' Fills a document's field lists; it runs in CreateEmptyDocument and again on every
    ''' CreateDocIntern call.
    ''' </summary>
    Public Delegate Sub DocumentManager_AddFieldsDelegate(d As DocumentManagerDocument)

    Protected m_repositoryPath As String = ""
    ''' <summary>
    ''' Always the repository path plus \DocumentManager\Templates\ with a trailing backslash, so a
    ''' template file name can be appended directly, e.g. "D:\Repo" gives
    ''' "D:\Repo\DocumentManager\Templates\".
    ''' </summary>
    Protected m_templatePath As String = ""
    Protected m_documentmanager_initwizarddelegate As DocumentManager_InitWizardDelegate
    Protected m_documentmanager_addfieldsdelegate As DocumentManager_AddFieldsDelegate
    Protected m_documentmanager_specialfieldsdelegate As DocumentManager_SpecialFieldsReplaceDelegate
    Protected m_documentmanager_createtemplate As DocumentManager_CreateTemplate
    ''' <summary>
    ''' Passed to the template selection dialog as its ObjectTypes, to choose which templates are
    ''' offered.
    ''' </summary>
    Protected m_createobjecttype As String = ""
    ''' <summary>
    ''' Reads the template record when no file storage provider is given; Dispose disposes it along
    ''' with the manager.
    ''' </summary>
    Protected m_database As CERPSqlDatabase

    ''' <summary>
    ''' Raised at the end of CreateDocIntern, after saving and any check-in; at that point
    ''' TargetFile holds the temporary file and FileStorageTargetPath holds the target path.
    ''' </summary>
    Public Event DocumentCreated(d As DocumentManagerDocument)

    ''' <summary>
    ''' Dialogs supplied by the caller and reused on every call; Dispose disposes all three, so they
    ''' must not outlive or be shared beyond this manager.
    ''' </summary>
    Protected m_documentmanagerWizardBase As WinDocumentManagerWizardBase
    Protected m_documentmanagerCreateTemplate As WinDocumentManagerCreateTemplateBase
    Protected m_documentmanagerSelectTemplate As WinDocumentManagerSelectTemplateBase

#End Region

    ''' <summary>
    ''' Stores the delegates and dialogs and makes sure the template folder exists. The
    ''' special-fields delegate is optional, but WordDocument_ReplaceFields invokes it whenever a
    ''' template contains a field listed as special.
    ''' </summary>
    Public Sub New(repositoryPath As String, createobjecttype As String, _
                   docman_initwizard As DocumentManager_InitWizardDelegate, _
                   docman_addfields As DocumentManager_AddFieldsDelegate, _
                   database As CERPSqlDatabase, wizard As WinDocumentManagerWizardBase, _
                   createTemplate As WinDocumentManagerCreateTemplateBase, _
                   selectTemplate As WinDocumentManagerSelectTemplateBase, _
                   Optional docman_specialfieldsreplace As DocumentManager_SpecialFieldsReplaceDelegate = Nothing)

        m_repositoryPath = repositoryPath

        m_templatePath = repositoryPath & "\DocumentManager\Templates\"
        ' CreateDirectory also creates any missing parent folders, so a new repository gets the
        ' whole DocumentManager\Templates chain.
        If Not Directory.Exists(m_templatePath) Then
            Directory.CreateDirectory(m_templatePath)
        End If


        m_documentmanager_initwizarddelegate = docman_initwizard
        m_documentmanager_addfieldsdelegate = docman_addfields
        m_documentmanager_specialfieldsdelegate = docman_specialfieldsreplace
        m_createobjecttype = createobjecttype

        m_database = database

        m_documentmanagerWizardBase = wizard
        m_documentmanagerCreateTemplate = createTemplate
        m_documentmanagerSelectTemplate = selectTemplate
    End Sub

    Public ReadOnly Property Database() As CERPSqlDatabase
        Get
            Return m_database
        End Get
    End Property

    Public ReadOnly Property RepositoryPath() As String
        Get
            Return m_repositoryPath
        End Get
    End Property

    Public ReadOnly Property TemplatePath() As String
        Get
            Return m_templatePath
        End Get
    End Property

    ''' <summary>
    ''' Returns a document whose field lists were filled by the add-fields delegate, with no
    ''' template, data or target file.
    ''' </summary>
    Public Function CreateEmptyDocument() As DocumentManagerDocument
        Dim d As New DocumentManagerDocument
        m_documentmanager_addfieldsdelegate.Invoke(d)
        Return d
    End Function

    Public Function OpenCreateTemplate() As WinDocumentManagerCreateTemplateBase
        Return m_documentmanagerCreateTemplate
    End Function
    ''' <summary>
    ''' Hands this manager to the dialog before returning it; the same dialog instance is returned
    ''' on every call.
    ''' </summary>
    Public Function OpenSelectTemplate() As WinDocumentManagerSelectTemplateBase
        m_documentmanagerSelectTemplate.DocumentManager = Me
        Return m_documentmanagerSelectTemplate
    End Function

    ''' <summary>
    ''' Fills the template and saves the result. tplfile is a file name relative to the template
    ''' folder, and filename is the name used for check-in. The add-fields delegate runs again here,
    ''' so it must cope with a document that already has fields; AddField keeps the first value of a
    ''' standard key.
    ''' </summary>
    Public Sub CreateDocIntern(d As DocumentManagerDocument, tplfile As String, filename As String, document_action_open As Boolean, document_action_checkin As Boolean, targetPath As String, fsdp As FilestorageDataProvider)
        Dim doc As DLS.WordDocument
        m_documentmanager_addfieldsdelegate.Invoke(d)
        ' The item assignment replaces the default name set by CreateDocFromTemplate. The two Add
        ' calls below throw if their keys already exist, so a document can pass through this
        ' method only once.
        d.Data.Item("document_filename") = filename
        d.Data.Add("document_action_open", document_action_open)
        d.Data.Add("document_action_checkin", document_action_checkin)

        ' Without a provider the template file comes from this manager's own template folder.
        Dim tplPath As String = If(fsdp Is Nothing, m_templatePath, fsdp.TemplatePath) & tplfile
        ' A missing template shows a soft error and returns without raising DocumentCreated,
        ' leaving TargetFile unset.
        If Not My.Computer.FileSystem.FileExists(tplPath) Then
            Dim fex As New FileNotFoundException("Eine notwendige Vorlagendatei konnte nicht gefunden werden.", tplPath)
            CERPException.ShowSoftException("DokumentenManger", "Das Dokument konnte nicht erstellt werden, da eine notwendige Vorlagendatei nicht gefunden werden konnte.", fex)
            Exit Sub
        End If
        doc = New DLS.WordDocument(tplPath)

        ' In each section, header, body and footer paragraphs are scanned in that order, so every
        ' special field is handed to the delegate before the mail merge runs.
        For Each section As DLS.WSection In doc.Sections

            For Each para1 As DLS.WParagraph In section.HeadersFooters.Header.Paragraphs
                WordDocument_ReplaceFields(d, doc, section, para1)
            Next
            For Each para1 As DLS.WParagraph In section.Paragraphs
                WordDocument_ReplaceFields(d, doc, section, para1)
            Next
            For Each para1 As DLS.WParagraph In section.HeadersFooters.Footer.Paragraphs
                WordDocument_ReplaceFields(d, doc, section, para1)
            Next
        Next

        ' Both arrays come from the same SortedList, so position i in each refers to the same
        ' field.
        Dim fnArr As String() = System.Linq.Enumerable.ToArray(d.FieldsStandard.Keys)
        Dim fcArr As String() = System.Linq.Enumerable.ToArray(d.FieldsStandard.Values)

        ' Each table of the document's dataset fills its merge group first; the plain field values
        ' are merged afterwards.
        For Each dt As DataTable In d.DocumentDataset.Tables
            doc.MailMerge.ExecuteGroup(dt)
        Next
        doc.MailMerge.Execute(fnArr, fcArr)

        ' The template's type is appended to a new GUID in the temp folder, e.g.
        ' "<guid>.docx". The content is always saved as Docx, whatever that type is.
        Dim localTempFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & "." & d.Data("document_filetype").ToString)
        doc.Save(localTempFile, Syncfusion.DocIO.FormatType.Docx)
        d.TargetFile = localTempFile
        d.FileStorageTargetPath = targetPath

        ' Checked in before the handlers run, under the file name into the folder of targetPath.
        If document_action_checkin Then fsdp.CheckinFile(localTempFile, filename, targetPath)

        RaiseEvent DocumentCreated(d)
    End Sub


    ''' <summary>
    ''' Shows the template selection dialog, filtered by the manager's object types, the attribute
    ''' filter and the base type, and builds a document from the template picked in its grid.
    ''' Returns Nothing when the dialog is cancelled.
    ''' </summary>
    Public Function CreateDoc(Optional fsdp As FilestorageDataProvider = Nothing,
                              Optional data As SortedList(Of String, Object) = Nothing,
                              Optional basetype As String = "",
                              Optional filterattributes As SortedList(Of Integer, String) = Nothing,
                              Optional targetfolder As FilestorageDataProvider.FilestorageElement = Nothing, Optional fieldList As SortedList(Of String, String) = Nothing) As DocumentManagerDocument
        Dim dlgST As WinDocumentManagerSelectTemplateBase = OpenSelectTemplate()
        Dim guidTemplate As String
        dlgST.ObjectTypes = m_createobjecttype
        dlgST.FilterAttributes = filterattributes
        dlgST.BaseType = basetype
        If dlgST.ShowDialog() = DialogResult.OK Then
            ' The chosen template is identified by the template_guid cell read from the dialog's
            ' grid.
            guidTemplate = dlgST.gridTemplates.GetCell("template_guid", "").ToString
            Return CreateDocFromTemplate(guidTemplate, fsdp, data, targetfolder, fieldList)
        Else
            Return Nothing
        End If

    End Function


    ''' <summary>
    ''' Builds the document's data from the caller's values and the template record, then shows the
    ''' wizard or creates the file directly. The caller's fsdp1 is disposed in Finally, so it must
    ''' not be used after this call. Errors are shown and Nothing is returned. If the wizard is
    ''' cancelled or absent, the document is still returned, but without a target file.
    ''' </summary>
    Public Function CreateDocFromTemplate(templateGuid As String, Optional fsdp1 As FilestorageDataProvider = Nothing, Optional data As SortedList(Of String, Object) = Nothing, Optional targetfolder As FilestorageDataProvider.FilestorageElement = Nothing, Optional fieldList As SortedList(Of String, String) = Nothing, Optional hasDialog As Boolean = True) As DocumentManagerDocument
        Dim filepath As String
        Dim tplstr As String
        Dim documentIsRouted As Boolean = False
        Dim agbdocument As Boolean = False
        Dim targetElement As FilestorageDataProvider.FilestorageElement = Nothing
        Dim d As New DocumentManagerDocument
        Dim fsdp As FilestorageDataProvider = Nothing

        ' Caller data goes in first, so template values with the same key set below overwrite it.
        If data IsNot Nothing Then
            For Each key As String In data.Keys
                d.AddData(key, data(key))
            Next
        End If

        ' These fields go into both the standard and the description list before the add-fields
        ' delegate runs. Because AddField keeps the first value for a key, these values win over
        ' later AddField calls with the same name.
        If fieldList IsNot Nothing Then
            For Each kvp As KeyValuePair(Of String, String) In fieldList
                d.AddField(kvp.Key, kvp.Value, , , False)
            Next
        End If

        Try
            If fsdp1 IsNot Nothing Then
                ' fsdp is a working copy; its current folder is moved below without touching
                ' fsdp1. Without fsdp1 there is no file storage: the template is read through this
                ' manager's database, and the document is neither routed nor checked in.
                fsdp = New FilestorageDataProvider(fsdp1.ObjectID, fsdp1.ObjectType, fsdp1.Database, fsdp1.FileStoragePath, fsdp1.RepositoryPath, fsdp1.FilestorageStructureType)
                fsdp.OwnerObjectId = fsdp1.OwnerObjectId
                fsdp.OwnerObjectType = fsdp1.OwnerObjectType
                fsdp.ObjectID = fsdp1.ObjectID
                fsdp.ObjectType = fsdp1.ObjectType


                fsdp.UpdateRootSymbolicName(fsdp1.RootSymbolicName, fsdp1.Suffix)
                fsdp.ReloadData()

                fsdp.FolderGuidCurrent = fsdp.FolderGuidRoot

                If targetfolder Is Nothing Then
                    fsdp.FolderGuidCurrent = fsdp1.FolderGuidCurrent
                Else
                    fsdp.FolderGuidCurrent = targetfolder.GUID
                End If

            End If

            ' The template record comes from a stored procedure call; single quotes in the GUID
            ' are doubled so that the GUID stays one string literal.
            Using dTpl As CERPSqlDataObject = If(fsdp Is Nothing, m_database, fsdp.Database).GetData("exec global.sel_document_template '" & Replace(templateGuid, "'", "''") & "'")

                ' Each template column is copied into the document data under a document_ key,
                ' with the given default when the value is missing, e.g. a template without a name
                ' becomes "(kein Name)".
                d.AddData("document_name", dTpl.GetFirstTableValue("template_name", "(kein Name)").ToString)
                d.AddData("document_filetype", dTpl.GetFirstTableValue("template_type", "").ToString)
                d.AddData("document_basetype", dTpl.GetFirstTableValue("template_basetype", "").ToString)
                d.AddData("document_attr1", dTpl.GetFirstTableValue("template_attr1", "").ToString)
                d.AddData("document_attr2", dTpl.GetFirstTableValue("template_attr2", "").ToString)
                d.AddData("document_attr3", dTpl.GetFirstTableValue("template_attr3", "").ToString)
                d.AddData("document_attr4", dTpl.GetFirstTableValue("template_attr4", "").ToString)
                d.AddData("document_isTemp", dTpl.GetFirstTableValue("template_isTemp", 0))


                tplstr = dTpl.GetFirstTableValue("template_options", "").ToString
                ' The template file is named GUID, underscore, name, dot, type, e.g. a template
                ' named Offer of type docx is read from "<guid>_Offer.docx" in the template
                ' folder.
                filepath = dTpl.GetFirstTableValue("template_guid").ToString & "_" & dTpl.GetFirstTableValue("template_name").ToString & "." & dTpl.GetFirstTableValue("template_type").ToString

                ' Options are split on semicolons and trimmed; an empty option string still adds
                ' one empty option.
                For Each opt As String In tplstr.Split(";"c)
                    d.AddOption(opt.Trim)
                Next

                ' The default file name is the template name plus its type, e.g. "Offer.docx"; the
                ' wizard can replace it.
                d.AddData("document_filename", Conv.ToString(d.Data("document_name")) & "." & Conv.ToString(d.Data("document_filetype")))

                Dim sTargetpath As String = dTpl.GetFirstTableValue("template_target_path").ToString
                ' The forced-routing flag is only passed on to the wizard; False is given as the
                ' fallback.
                agbdocument = Conv.ToBool(dTpl.GetFirstTableValue("template_is_routed_forced"), False)

                ' Backslashes become slashes and one leading slash is dropped, so "\Sales\Offers"
                ' turns into "Sales/Offers". If the path is not found, each segment is created in
                ' turn, starting at the root, each under the GUID returned for the one before. The
                ' data is then reloaded so the new path can be looked up. The document counts as
                ' routed only if that lookup succeeds. Without a provider there is no folder to route to.
                If sTargetpath <> "" AndAlso fsdp IsNot Nothing Then
                    sTargetpath = sTargetpath.Replace("\", "/")
                    ' The empty path was excluded above, so index 0 exists.
                    If sTargetpath(0) = "/" Then
                        sTargetpath = sTargetpath.Remove(0, 1)
                    End If
                    ' This starts as an empty element and is then overwritten by the lookup
                    ' result, which may be Nothing and then leaves the document unrouted.
                    targetElement = New FilestorageDataProvider.FilestorageElement
                    If fsdp.GetElementByPath(sTargetpath) Is Nothing Then
                        Dim pathp As String() = sTargetpath.Split("/"c)
                        Dim pathGuid As String = fsdp.FolderRoot.GUID
                        For Each pth As String In pathp
                            ' Empty segments left by doubled slashes are skipped, so
                            ' "Sales//Offers" still yields two folders.
                            If pth <> "" Then
                                pathGuid = fsdp.CreateFolder(pathGuid, pth)
                            End If
                        Next
                        fsdp.ReloadData()
                        targetElement = fsdp.GetElementByPath(sTargetpath)
                    Else
                        targetElement = fsdp.GetElementByPath(sTargetpath)
                    End If
                    If targetElement IsNot Nothing Then
                        documentIsRouted = True
                    End If
                End If

            End Using

            ' The wizard's file name and its open and check-in choices feed CreateDocIntern.
            ' Check-in is passed only when a provider exists, and without a provider the target
            ' path is empty.
            If hasDialog Then

                ' With no wizard set, nothing is created and the prepared document is returned as
                ' it is.
                If m_documentmanagerWizardBase IsNot Nothing Then
                    m_documentmanagerWizardBase.Document = d
                    m_documentmanagerWizardBase.IsRouted = documentIsRouted
                    m_documentmanagerWizardBase.RoutingTarget = targetElement
                    m_documentmanagerWizardBase.IsRoutedForced = agbdocument
                    m_documentmanagerWizardBase.FilestorageDataProvider = fsdp
                    m_documentmanager_initwizarddelegate.Invoke(d, m_documentmanagerWizardBase)
                    If m_documentmanagerWizardBase.ShowDialog() = DialogResult.OK Then
                        CreateDocIntern(d, filepath, m_documentmanagerWizardBase.txtCommonFilename.Text.Trim, m_documentmanagerWizardBase.chkActionOpen.Checked, m_documentmanagerWizardBase.chkActionCheckin.Checked AndAlso fsdp IsNot Nothing, If(fsdp Is Nothing, "", m_documentmanagerWizardBase.FilestorageDataProvider(True)), fsdp)
                    End If
                End If
                Return d
            Else
                ' Without a dialog the document goes to the root folder, or to the routed target
                ' when one was found. It keeps its default file name, is not opened, and is checked in
                ' when there is a provider.
                Dim targets As String = If(fsdp Is Nothing, "", fsdp.GetPathStringForFolder(fsdp.FolderGuidRoot.ToString, True))
                If targetElement IsNot Nothing Then
                    targets = fsdp.GetPathStringForFolder(targetElement.GUID, True)
                End If
                Dim filename As String = Conv.ToString(d.Data("document_filename"))
                CreateDocIntern(d, filepath, filename, False, fsdp IsNot Nothing, targets, fsdp)
                Return d

            End If
        Catch ex As Exception
            ' Failures from the database, folder creation or the merge are shown here, and the
            ' function then falls through to return Nothing.
            CERPException.Show(ex, "DocumentManager Error")

        Finally
            ' Runs on every path after CreateDocIntern has returned, so DocumentCreated handlers
            ' can still use both providers.
            If fsdp1 IsNot Nothing Then
                fsdp1.Dispose()
            End If

            If fsdp IsNot Nothing Then
                fsdp.Dispose()
            End If
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces each MERGEFIELD in one paragraph whose name is in the document's special list. The
    ''' field is swapped for a bookmark start, a text range holding a new GUID and a bookmark end,
    ''' all at the field's index. The delegate then writes through a navigator placed on that
    ''' bookmark, and the section body paragraph whose whole text equals the GUID is removed.
    ''' </summary>
    Protected Sub WordDocument_ReplaceFields(d As DocumentManagerDocument, wd As DLS.WordDocument, s As DLS.WSection, p As DLS.WParagraph)

        Dim count As Integer = 0
        Dim entityObj As DLS.ParagraphItem
        Dim field As DLS.WField
        Dim fieldCode As String
        Dim dId As String

        Dim dStarter As DLS.BookmarkStart
        Dim dEnder As DLS.BookmarkEnd
        Dim ents As DLS.WTextRange
        Dim bmnav As DLS.BookmarksNavigator


        If p.Items.Count > 0 Then
            ' The end test reads Items.Count on every pass, so items inserted during the scan,
            ' including any the delegate adds to this paragraph, are visited too.
            Do
                entityObj = p.Items(count)
                If entityObj.EntityType = DLS.EntityType.Field AndAlso CType(entityObj, DLS.WField).FieldCode.Trim.StartsWith("MERGEFIELD ", StringComparison.OrdinalIgnoreCase) Then
                    field = CType(entityObj, DLS.WField)
                    fieldCode = field.FieldCode.Trim
                    ' The name is taken after the "MERGEFIELD " prefix and, when a switch follows,
                    ' cut at the first backslash, then trimmed and lowercased. Other fields are
                    ' skipped. Example: "MERGEFIELD Kunde \* MERGEFORMAT" becomes
                    ' "Kunde \* MERGEFORMAT"; the backslash is at index 6, so Substring(0, 6)
                    ' gives "kunde". FieldsSpecial.Contains compares case-sensitively.
                    fieldCode = fieldCode.Substring("MERGEFIELD ".Length)
                    If fieldCode.Contains("\") Then
                        fieldCode = fieldCode.Substring(0, fieldCode.IndexOf("\"))
                    End If
                    fieldCode = fieldCode.Trim.ToLower

                    'If spezial
                    If d.FieldsSpecial.Contains(fieldCode) Then

                        ' The field is removed and three items are inserted at its index, so the
                        ' items after it keep their order: a field at index 2 becomes start 2,
                        ' text 3 and end 4, and the scan resumes at 3.
                        p.Items.Remove(field)
                        dId = Guid.NewGuid.ToString
                        dStarter = New DLS.BookmarkStart(wd, dId)
                        dEnder = New DLS.BookmarkEnd(wd, dId)
                        ents = New DLS.WTextRange(wd)
                        ents.Text = dId

                        p.Items.Insert(count, dStarter)
                        p.Items.Insert(count + 1, ents)
                        p.Items.Insert(count + 2, dEnder)

                        bmnav = New DLS.BookmarksNavigator(wd)
                        bmnav.MoveToBookmark(dId)
                        Me.m_documentmanager_specialfieldsdelegate.Invoke(d, wd, s, p, fieldCode, bmnav)
                        Dim i As Integer = 0

                        ' Only the section's body paragraphs are compared, each as a whole text
                        ' with the GUID. Exit For stops the enumeration right after RemoveAt, so
                        ' the collection is not enumerated again after the change.
                        For Each para1 As DLS.WParagraph In s.Paragraphs
                            If para1.Text = dId Then
                                s.Paragraphs.RemoveAt(i)
                                Exit For
                            End If
                            i += 1
                        Next
                    End If
                End If
                count += 1
            Loop Until count > p.Items.Count - 1
        End If
    End Sub


#Region " IDisposable Support "
    Private disposedValue As Boolean ' Dient zur Erkennung redundanter Aufrufe.

    ''' <summary>
    ''' On the first call it disposes the database and the three dialogs, whatever the value of
    ''' disposing; later calls do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If

            If Not Me.m_database Is Nothing Then
                Me.m_database.Dispose()
            End If

            If Not Me.m_documentmanagerWizardBase Is Nothing Then
                Me.m_documentmanagerWizardBase.Dispose()
            End If
            If Not Me.m_documentmanagerCreateTemplate Is Nothing Then
                Me.m_documentmanagerCreateTemplate.Dispose()
            End If
            If Not Me.m_documentmanagerSelectTemplate Is Nothing Then
                Me.m_documentmanagerSelectTemplate.Dispose()
            End If

        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in "Dispose(disposing As Boolean)" hier ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

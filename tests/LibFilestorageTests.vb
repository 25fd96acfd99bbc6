Imports System.Data.SqlClient
Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports Ox = DocumentFormat.OpenXml.Wordprocessing
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibFilestorage
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of part 005 (LibFilestorage): storing a file under the next file pointer, and a document made from a
''' Word template by DocumentManagerBase and checked into an object's file storage (cerp_userconf.filestorage)
''' through the SQL Server stand-in (connection string in CERP_TEST_SQLSERVER).
''' </summary>
Public Class LibFilestorageTests

    <Fact>
    Public Sub CreateNextFilepointer_CopiesTheFileIntoTheNextNumberedFolder()
        Dim root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "libfilestoragetests_" & Guid.NewGuid.ToString("N"))).FullName
        Dim src As String = Path.Combine(root, "brief.txt")
        File.WriteAllText(src, "Inhalt")
        Dim p1 As String = FilestorageUtil.CreateNextFilepointer(root, src, "brief.txt", "brief.txt", "order/_PredefinedFiles", FilestorageDataProvider.FileStorageStructureTypes.NumberedFolders, "", True)
        Dim p2 As String = FilestorageUtil.CreateNextFilepointer(root, src, "kopie.txt", "kopie.txt", "order/_PredefinedFiles", FilestorageDataProvider.FileStorageStructureTypes.NumberedFolders, "", True)
        Assert.Equal({"1", "2"}, {p1, p2})
        Assert.Equal("Inhalt", File.ReadAllText(Path.Combine(root, "order", "_PredefinedFiles", "2", "kopie.txt")))
    End Sub

    Friend Shared Function Sql(text As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cn As New SqlConnection(Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER")), cmd As New SqlCommand(text, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            dt.Load(cmd.ExecuteReader)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Without its wizard, the manager fills the template's merge field (a page number field beside it is no merge
    ''' field and stays) and checks the document into the template's target folder (made on the way), or without one
    ''' into the base folder; it is read back from the table.
    ''' </summary>
    <Theory>
    <InlineData("\Post\Briefe", "Briefe")>
    <InlineData("", "Basisordner")>
    Public Sub CreateDocFromTemplate_ChecksTheFilledDocumentIntoTheTargetFolder(targetPath As String, folder As String)
        Dim id As Integer = New Random().Next(100000, 999999)
        CreateDocWithoutWizard(targetPath, Function(db, repo) New FilestorageDataProvider(id, "order", db, repo, repo, FilestorageDataProvider.FileStorageStructureTypes.EncryptedFolders))
        Dim r As DataTable = Sql("select f.name, f.data from cerp_userconf.filestorage f join cerp_userconf.filestorage p on p.id = f.parentid " &
                                 "where f.objectid = @p0 and f.type = 'file' and p.name = @p1", id, folder)
        Assert.Equal("Brief.docx", r.Rows.Cast(Of DataRow).Single()("name"))
        Using w = WordprocessingDocument.Open(New MemoryStream(CType(r.Rows(0)("data"), Byte())), False)
            Assert.Equal("An Müller GmbH", w.MainDocumentPart.Document.Body.InnerText)
        End Using
    End Sub

    ''' <summary>
    ''' Without a provider (no file storage) the manager reads the template from its own database and template folder
    ''' and fills it into the document's file; a target path has no storage to route into, so nothing is checked in.
    ''' </summary>
    <Fact>
    Public Sub CreateDocFromTemplate_WithoutProviderFillsTheDocument()
        Dim doc As DocumentManagerDocument = CreateDocWithoutWizard("\Post\Briefe", Function(db, repo) Nothing)
        Using w = WordprocessingDocument.Open(doc.TargetFile, False)
            Assert.Equal("An Müller GmbH", w.MainDocumentPart.Document.Body.InnerText)
        End Using
    End Sub

    ' Stores a template with the given target path and lets a manager on its own repository make its document without
    ' the wizard, with the provider that makeProvider gives for the manager's database and repository; fails when the
    ' manager shows an error.
    Private Shared Function CreateDocWithoutWizard(targetPath As String, makeProvider As Func(Of CERPSqlDatabase, String, FilestorageDataProvider)) As DocumentManagerDocument
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("libfilestoragetests", TempDirs.CreateLocalTempDir())
        Dim csb As New SqlConnectionStringBuilder(Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER"))
        ' Connected as the program does. Its server check is a BackgroundWorker that xunit waits for (an open async
        ' operation) until Dispose ends it: the manager disposes the database.
        Dim db As New CERPSqlDatabase With {.IgnoreVersionConflict = True, .DatabaseIsIntegratedSecurity = False, .DatabaseUser = csb.UserID, .DatabasePassword = csb.Password, .ServerName = csb.DataSource, .DatabaseName = csb.InitialCatalog}
        Dim repo As String = TempDirs.CreateLocalTempDir(), tpl As String = Guid.NewGuid.ToString
        Dim shown As Exception = Nothing, doc As DocumentManagerDocument
        Using dm As New DocumentManagerBase(repo, "order", Nothing, Sub(d) d.AddField("kunde_name", "Müller GmbH"), db, Nothing, Nothing, Nothing),
              t As New Timer With {.Interval = 1000, .Enabled = True}
            ' An error would be shown in a modal dialog: the timer closes it, so the test fails instead of waiting.
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       shown = CObj(f).CurrentException
                                       f.Close()
                                   Next
                               End Sub
            Dim until As Date = Date.Now.AddSeconds(15)
            Do While db.ServerStatus <> CERPSqlDatabase.ServerState.Connected AndAlso Date.Now < until
                Threading.Thread.Sleep(100)
            Loop
            ' The template as TemplateOperations stores it: file TemplatePath & guid_name.type, and its row.
            Using w = WordprocessingDocument.Create(dm.TemplatePath & tpl & "_Brief.docx", DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                w.AddMainDocumentPart().Document = New Ox.Document(New Ox.Body(New Ox.Paragraph(New Ox.Run(New Ox.Text("An ") With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}),
                    New Ox.SimpleField(New Ox.Run(New Ox.Text("«kunde_name»"))) With {.Instruction = " MERGEFIELD kunde_name \* MERGEFORMAT "},
                    New Ox.SimpleField With {.Instruction = " PAGE "})))
            End Using
            Sql("insert into global.documents_templates (template_guid, template_name, template_type, template_target_path) values (@p0, 'Brief', 'docx', @p1)", tpl, targetPath)
            doc = dm.CreateDocFromTemplate(tpl, makeProvider(db, repo), hasDialog:=False)
        End Using
        Assert.Null(shown)
        Return doc
    End Function
End Class

Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibApplication.ACPL
Imports Quavitix.TORNEVEL.LibApplication
Imports Xunit
Imports O = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' The Word job of part 001: an ACPL script fills a Word document through ACPLWordDocument, which starts
''' Word by CreateObject("Word.Application") (under Mono: the stand-in of stubs/ComObjects).
''' </summary>
Public Class ComObjectTests

    <Fact>
    Public Sub AcplWordDocument_ScriptFillsBookmarkFieldAndTable_AndSaves()
        ' A GUID in "N" format (32 hex digits, no hyphens) gives each run its own temporary
        ' document, so runs never share a file.
        Dim f As String = Path.Combine(Path.GetTempPath, "comobjecttests_" & Guid.NewGuid.ToString("N") & ".docx")
        Using w = WordprocessingDocument.Create(f, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            ' One paragraph: the run "Kunde: ", then a bookmark named "Kunde" around the run
            ' "XXX", which the script's replacebookmarktext is to overwrite.
            w.AddMainDocumentPart().Document = New O.Document(New O.Body(New O.Paragraph(New O.Run(New O.Text("Kunde: ")),
                New O.BookmarkStart With {.Name = "Kunde", .Id = "1"}, New O.Run(New O.Text("XXX")), New O.BookmarkEnd With {.Id = "1"})))
        End Using
        Dim env As New Environment
        ' The document is registered under the name "brief" in the current context, which is the
        ' name the script's GETOBJECT asks for.
        env.AddObject(Environment.ACPLObjectScopes.CurrentContext, New ACPLWordDocument(ACPLObject.CreateInstanceConstructorFlags.Standard, f), "brief")
        Dim p As New Program(env, Program.ProgramTypes.ACPL)
        ' The bookmark "Fehlt" does not exist, so the expected output "ok" alone shows that
        ' replacebookmarktext gave True for "Kunde" and False for the missing bookmark.
        p.ProgramCode = "PROGRAM Brief; var d, t : object; var ok, nok : boolean; BEGIN d := GETOBJECT(""brief"");" &
            " ok := d.replacebookmarktext(""Kunde"", ""Müller GmbH""); nok := d.replacebookmarktext(""Fehlt"", ""x"");" &
            " d.setfield(""Angebot 4711""); t := d.createtable(2, 2); t.getrow(2).getcell(1).settext(""Summe"");" &
            " d.save(); d.close(); IF ok THEN WRITE(""ok""); IF nok THEN WRITE(""nok""); END."
        env.Run(p)

        Assert.Empty(p.Errors)
        Assert.Equal("ok", env.Output.ToString)
        Using w = WordprocessingDocument.Open(f, False)
            Dim body = w.MainDocumentPart.Document.Body
            ' InnerText joins the runs with no separator: the field text "Angebot 4711" stands
            ' ahead of "Kunde: ", and "XXX" has given way to the new text.
            Assert.Equal("Angebot 4711Kunde: Müller GmbH", body.Elements(Of O.Paragraph).Last.InnerText)
            ' The 2x2 table yields four cells in row order, and getrow(2).getcell(1) is the third
            ' of them, so the script's row and cell numbers start at 1.
            Assert.Equal({"", "", "Summe", ""}, body.Descendants(Of O.TableCell).Select(Function(c) c.InnerText).ToArray)
        End Using
        File.Delete(f)
    End Sub

End Class

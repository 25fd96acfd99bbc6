Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibApplication.ACPL
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of part 001 (LibApplication): ACPL scripts parsed and run through Program.Run in an
''' environment without IDE; objects of the environment reached by GETOBJECTVALUE; the cover pages of archives.
''' </summary>
Public Class LibApplicationTests

    Private Shared Function RunProgram(env As Environment, code As String) As Program
        Dim p As New Program(env, Program.ProgramTypes.ACPL)
        p.ProgramCode = code
        env.Run(p)
        Return p
    End Function

    <Fact>
    Public Sub Acpl_ProgramComputesAndPrints()
        Dim env As New Environment
        Dim p As Program = RunProgram(env,
            "PROGRAM Sum;" & vbLf &
            "var i, s : int;" & vbLf &
            "BEGIN" & vbLf &
            "  s := 0;" & vbLf &
            "  FOR i := 1 TO 10 DO s := s + i;" & vbLf &
            "  WRITELN(""Summe: "" + INTTOSTR(s));" & vbLf &
            "END.")

        Assert.Empty(p.Errors)
        Assert.Equal("Summe: 55" & vbNewLine, env.Output.ToString)
        Assert.False(env.IsRunning)

        ' names that begin with keyword text, and a // comment
        env = New Environment
        p = RunProgram(env, "PROGRAM K; var ifx, endwert : int; BEGIN endwert := 3; ifx := endwert; WRITE(INTTOSTR(ifx)); // Kommentar" & vbLf & "END.")
        Assert.Empty(p.Errors)
        Assert.Equal("3", env.Output.ToString)
    End Sub

    <Fact>
    Public Sub Acpl_ReadsValueObjectOfEnvironment_AndReportsUndefinedIdentifier()
        Dim env As New Environment
        env.AddObject(Environment.ACPLObjectScopes.CurrentContext, New ACPLValue("menge", "Menge", 7, ACPLValue.ValueTypes.Integer), "")
        Dim p As Program = RunProgram(env, "PROGRAM V; var n : int; BEGIN n := GETOBJECTVALUE(""menge"") * 6; WRITE(INTTOSTR(n)); END.")
        Assert.Empty(p.Errors)
        Assert.Equal("42", env.Output.ToString)

        p = RunProgram(env, "PROGRAM E; BEGIN x := 1; END.")
        Assert.NotEmpty(p.Errors)

        ' source that ends where a statement is expected: errors, no crash
        p = RunProgram(env, "PROGRAM T; var b : boolean; BEGIN IF b THEN")
        Assert.NotEmpty(p.Errors)
    End Sub

    <Fact>
    Public Sub Acpl_FunctionWithoutParametersAndWithoutAssignment()
        Dim env As New Environment
        Dim p As Program = RunProgram(env, "PROGRAM G; FUNCTION gruss() : int; BEGIN WRITE(""Hallo""); END; BEGIN gruss(); END.")
        Assert.Empty(p.Errors)
        Assert.Equal("Hallo", env.Output.ToString)

        ' a local read before it is set: an error of the program, the run ends normally
        p = RunProgram(env, "PROGRAM L; FUNCTION f() : int; var x : int; BEGIN WRITE(INTTOSTR(x)); END; BEGIN f(); END.")
        Assert.Contains(p.Errors, Function(e) e.Message.Contains("nicht initialisiert"))
        Assert.False(env.IsRunning)
    End Sub

    <Fact>
    Public Sub Archive_CoverPagesShippedInTheRepository()
        ' the Archiver's calls end at their licence check here (no licence): the cover page is made as they make it
        CERPApplication.Instance = DispoCalc_Management_Console.My.MyProject.Application
        CERPRegistry.SetValue("Paths", "repository", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "repository"))
        Try
            For Each tpl In {"containerfile.coverpage.html", "archivefile.coverpage.html"}
                Dim archive As New ArchiveFile("Lieferschein 4711", "PDF-Container", Archiver.ArchiveTypes.PDF)
                Dim cover As TempFile = PdfHelper.CreatePDFFromHTMLTemplate(tpl, "Lieferschein 4711.pdf", archive.FileMetaData, False, "", "language-default", 40)
                Using d = UglyToad.PdfPig.PdfDocument.Open(cover.Path)
                    Assert.Contains("Titel: Lieferschein 4711", d.GetPage(1).Text)
                    Assert.Contains("Nummer: " & archive.FileNumber, d.GetPage(1).Text)
                End Using
            Next
        Finally
            CERPRegistry.DeleteValue("Paths", "repository")
        End Try
    End Sub

End Class

Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibApplication.ACPL
Imports Xunit

''' <summary>
''' The jobs of part 001 (LibApplication): ACPL scripts parsed and run through Program.Run in an
''' environment without IDE; objects of the environment reached by GETOBJECTVALUE.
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
    End Sub

End Class

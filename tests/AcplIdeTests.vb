Imports Quavitix.CERP.LibApplication.ACPL
Imports Xunit

''' <summary>
''' The ACPL IDE (WinIDE) opened as GetACPLEnvironment(showIDE) opens it: a new codeunit gets its program
''' window (WinProgram) beside the start page, and a run writes into the environment's output.
''' </summary>
Public Class AcplIdeTests

    <Fact>
    Public Sub Ide_OpensCodeunitWindow_AndRunsIt()
        Dim env As New Environment
        env.IDE = New WinIDE With {.Environment = env}
        Try
            env.IDE.Show()
            Pump(Function() env.IDE.MdiChildren.OfType(Of WinIDEStartPage).Any)

            Dim p As Program = env.Create(Program.ProgramTypes.ACPL)
            Dim w = env.IDE.MdiChildren.OfType(Of WinProgram).Single
            Assert.Equal("[C] " & p.Name, w.Text)

            p.ProgramCode = "PROGRAM Hallo; BEGIN WRITE(""Hallo IDE""); END."
            env.Run(p)
            Assert.Empty(p.Errors)
            Assert.Equal("Hallo IDE", env.Output.ToString)
            p.IsDirty = False
        Finally
            env.IDE.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Ide_ErrorListShowsTheLineOfATypedError()
        Dim env As New Environment
        env.IDE = New WinIDE With {.Environment = env}
        Try
            env.IDE.Show()
            Dim p As Program = env.Create(Program.ProgramTypes.ACPL)
            Dim editor = env.IDE.MdiChildren.OfType(Of WinProgram).Single.Controls.Find("EditControl1", True).Single
            ' typed with Enter: the text box keeps LF
            editor.Text = "PROGRAM E;" & vbLf & "BEGIN" & vbLf & "  x := 1;" & vbLf & "END."
            env.IDE.ExecuteCommand("runprogram")
            p.IsDirty = False
            Dim grid = CType(env.IDE.Controls.Find("gridErrorList", True).Single, Quavitix.CERP.LibControls.CERPGridEX)
            Assert.Equal(3, CInt(grid.GetDataRows.First.Cells("position_row").Value))
        Finally
            env.IDE.Close()
        End Try
    End Sub

End Class

' Exports every row of a Janus grid into an .xls temporary file, then converts it with Syncfusion
' XlsIO into an .xltx template in the same directory. The template is marked read-only and handed
' to the shell to open. Failures while opening the template are reported apart from failures while
' exporting, and both are shown as soft errors.
Imports Quavitix.CERP.LibApplication
Imports Quavitix.TORNEVEL.LibSystem

Namespace Global.Quavitix.TORNEVEL.LibApplication

    Public Class ExcelExporter

        Public Shared Sub ExportToExcel(ByVal grid As Janus.Windows.GridEX.GridEX, ByVal tempfiletitle As String)
            ' The title names both files, so it is normalized first, with "_" passed as the
            ' replacement argument.
            tempfiletitle = FileHelper.FileNameNormalize(tempfiletitle, "_")

            Dim file As New TempFile("", "", "")

            Dim templatepath As String = Global.Quavitix.CERP.LibApplication.My.Computer.FileSystem.CombinePath(file.Directory, tempfiletitle & ".xltx")

            Using exporter As New Janus.Windows.GridEX.Export.GridEXExporter

                file.RenameFile(tempfiletitle & ".xls")

                Try
                    exporter.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
                    exporter.GridEX = grid

                    ' FileMode.Open throws if no file exists at file.Path, and it writes over
                    ' existing bytes without truncating.
                    Using st As New IO.FileStream(file.Path, IO.FileMode.Open)
                        exporter.Export(st)
                        st.Close()
                    End Using

                    Using excelEngine As New Syncfusion.XlsIO.ExcelEngine
                        Dim workbook As Syncfusion.XlsIO.IWorkbook

                        workbook = excelEngine.Excel.Workbooks.Open(file.Path)

                        workbook.SaveAs(templatepath, Syncfusion.XlsIO.ExcelSaveType.SaveAsTemplate)
                        workbook.Close()
                    End Using

                    Try
                        ' A failure here lands in the inner Catch, so the export itself is not
                        ' reported as failed.
                        IO.File.SetAttributes(templatepath, IO.FileAttributes.ReadOnly)
                        Process.Start(templatepath)
                    Catch ex As Exception
                        ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die temporäre Exportdatei kann nicht geöffnet werden.", "Fehler", True)
                    End Try

                Catch ex As Exception
                    ' This Catch covers the rename, the grid export and the template conversion.
                    ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Beim Export der Daten in die temporäre Datei '" & templatepath & "' trat ein Fehler auf. Die Daten wurden nicht exportiert." & vbCrLf & vbCrLf & ex.Message, "Fehler", True)
                End Try
            End Using

        End Sub

    End Class

End Namespace

' Helpers for Syncfusion DocIO documents: one shared routine styles Word table cells with borders,
' padding and a background, and two overloads convert a Word file to PDF. Each converter call
' creates a fresh GUID-named folder under the user's temp directory, so repeated conversions of
' the same document do not overwrite each other. The PDF is saved there under the source's base
' name, optionally launched, and its full path is returned. The document, converter and PDF are
' all released by nested Using blocks before any launch happens.
Imports Syncfusion.Pdf
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports Syncfusion.DocToPDFConverter

Public Class DocumentHelper
    Protected m_cellspacingBottomDefault As Integer = 2
    Protected m_cellspacingTopDefault As Integer = 2

    Enum CellBoxStyles
        SingleBorderVerticalCentered = 1
        SingleBorderYellowVerticalCentered = 2
        SingleBorderWhiteSmokeVerticalCentered = 3
    End Enum

    ''' <summary>
    ''' Each coloured style first applies the plain style recursively, which sets borders, padding
    ''' and middle alignment and resets BackColor to Empty, and only then overwrites the background;
    ''' reversing that order would leave the cell uncoloured. Spacing goes before the first
    ''' paragraph and after the last, so a multi-paragraph cell is padded only at its outer edges,
    ''' and a cell with no paragraphs gets borders but no spacing.
    ''' </summary>
    Public Shared Sub FormatTableCell(ByVal tcell As WTableCell, ByVal style As CellBoxStyles, Optional ByVal spacingTop As Integer = 2, Optional ByVal spacingBottom As Integer = 2)
        With tcell.CellFormat
            Select Case style
                Case CellBoxStyles.SingleBorderVerticalCentered
                    .Borders.Bottom.BorderType = Syncfusion.DocIO.DLS.BorderStyle.Single
                    .Borders.Left.BorderType = Syncfusion.DocIO.DLS.BorderStyle.Single
                    .Borders.Top.BorderType = Syncfusion.DocIO.DLS.BorderStyle.Single
                    .Borders.Right.BorderType = Syncfusion.DocIO.DLS.BorderStyle.Single
                    If tcell.Paragraphs.Count > 0 Then
                        tcell.Paragraphs(0).ParagraphFormat.BeforeSpacing = spacingTop
                        tcell.LastParagraph.ParagraphFormat.AfterSpacing = spacingBottom
                    End If
                    .VerticalAlignment = Syncfusion.DocIO.DLS.VerticalAlignment.Middle
                    .BackColor = Drawing.Color.Empty

                Case CellBoxStyles.SingleBorderWhiteSmokeVerticalCentered
                    FormatTableCell(tcell, CellBoxStyles.SingleBorderVerticalCentered, spacingTop, spacingBottom)
                    .BackColor = Drawing.Color.WhiteSmoke

                Case CellBoxStyles.SingleBorderYellowVerticalCentered
                    FormatTableCell(tcell, CellBoxStyles.SingleBorderVerticalCentered, spacingTop, spacingBottom)
                    .BackColor = Drawing.Color.LightYellow

            End Select
        End With
    End Sub

    ''' <summary>
    ''' sourcePath is joined to filename with no separator added, so it must already end in one. The
    ''' PDF name is everything before the first dot, so "offer.v2.docx" yields "offer.pdf".
    ''' </summary>
    Public Shared Function CreatePdf(ByVal sourcePath As String, ByVal filename As String, Optional ByVal openFile As Boolean = True) As String
        Dim tempPath = System.IO.Path.GetTempPath()
        Dim pPath = Directory.CreateDirectory(tempPath & "/Quavitix CERP/" & Guid.NewGuid.ToString() & "/")
        Dim sameName = filename.Split("."c)
        Dim result = ""
        Using Doc As WordDocument = New WordDocument(sourcePath & filename)
            Using pdfConverter As DocToPDFConverter = New DocToPDFConverter()
                Using pdfDocument As PdfDocument = pdfConverter.ConvertToPDF(Doc)
                    result = pPath.FullName & "\" & sameName(0) & ".pdf"
                    pdfDocument.Save(result)
                End Using
            End Using
        End Using
        If openFile Then
            Diagnostics.Process.Start(result)
        End If

        Return result

    End Function

    ''' <summary>
    ''' Here the base name is the text after the last backslash with only its last extension
    ''' removed, so "C:\Docs\offer.v2.docx" yields "offer.v2.pdf", unlike the other overload.
    ''' </summary>
    Public Shared Function CreatePdf(ByVal completePath As String, Optional ByVal openFile As Boolean = True) As String
        Dim tempPath = System.IO.Path.GetTempPath()
        Dim pPath = Directory.CreateDirectory(tempPath & "/Quavitix CERP/" & Guid.NewGuid.ToString() & "/")
        Dim filename = ""

        If completePath.Contains("\") Then
            filename = completePath.Remove(0, completePath.LastIndexOf("\"c) + 1)
        End If

        If filename.Contains(".") Then
            filename = filename.Remove(filename.LastIndexOf("."c))
        End If

        Using Doc As WordDocument = New WordDocument(completePath)
            Using pdfConverter As DocToPDFConverter = New DocToPDFConverter()

                Using pdfDocument As PdfDocument = pdfConverter.ConvertToPDF(Doc)
                    completePath = pPath.FullName & "\" & filename & ".pdf"
                    pdfDocument.Save(completePath)
                End Using
            End Using
        End Using
        If openFile Then
            Diagnostics.Process.Start(completePath)
        End If
        Return completePath
    End Function


End Class

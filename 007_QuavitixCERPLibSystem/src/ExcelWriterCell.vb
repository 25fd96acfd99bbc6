''' <summary>
''' Wraps a worksheet object passed in at construction and writes values, formulas and formatting to
''' single cells addressed by row and column. Each method resolves the cell through the worksheet's
''' Cells(row, col) and sets one property on it through late binding. Nothing is checked until run
''' time, so a wrong object or a bad index fails inside the call. Row and column indices start at 1,
''' as in Excel.
''' </summary>
Public Class ExcelWriterCell
    Private exWorksheet As Object

    Public Sub New(ByVal exws As Object)
        exWorksheet = exws
    End Sub
    ''' <summary>
    ''' Sets the cell's value; text meant to be evaluated as a formula goes through WriteFormula
    ''' instead.
    ''' </summary>
    Public Sub Write(ByRef row As Integer, ByRef col As Integer, ByRef text As String)
        exWorksheet.Cells(row, col).value = text
    End Sub
    Public Sub FormatBold(ByRef row As Integer, ByRef col As Integer, ByRef bold As Boolean)
        exWorksheet.Cells(row, col).Font.Bold = bold
    End Sub
    Public Sub FormatItalic(ByRef row As Integer, ByRef col As Integer, ByRef italic As Boolean)
        exWorksheet.Cells(row, col).Font.Italic = italic
    End Sub
    Public Sub FormatUnderline(ByRef row As Integer, ByRef col As Integer, ByRef underline As Boolean)
        exWorksheet.Cells(row, col).Font.Underline = underline
    End Sub
    Public Sub WriteFormula(ByRef row As Integer, ByRef col As Integer, ByRef text As String)
        exWorksheet.Cells(row, col).Formula = text
    End Sub
    Public Sub FormatNumberFormat(ByRef row As Integer, ByRef col As Integer, ByRef numberFormat As String)
        ' NumberFormatLocal takes format codes in the user's locale, not the invariant codes that
        ' NumberFormat expects.
        exWorksheet.Cells(row, col).NumberFormatLocal = numberFormat
    End Sub
    Public Sub FormatBackgroundColor(ByRef row As Integer, ByRef col As Integer, ByRef color As System.Drawing.Color)
        ' Packs the colour into the integer Excel expects, with red in the low byte and blue in
        ' the high byte, and drops alpha. For example, Color.FromArgb(0, 128, 255) gives 0 Or
        ' 32768 Or 16711680 = 16744448.
        exWorksheet.Cells(row, col).Interior.Color = CInt(color.R) Or (CInt(color.G) << 8) Or (CInt(color.B) << 16)
    End Sub
    Public Sub FormatFontColor(ByRef row As Integer, ByRef col As Integer, ByRef color As System.Drawing.Color)
        exWorksheet.Cells(row, col).Font.Color = CInt(color.R) Or (CInt(color.G) << 8) Or (CInt(color.B) << 16)
    End Sub
    Public Sub FormatVerticalAlignment(ByRef row As Integer, ByRef col As Integer, ByRef align As Object)
        exWorksheet.Cells(row, col).VerticalAlignment = align
    End Sub
    Public Sub FormatHorizontalAlignment(ByRef row As Integer, ByRef col As Integer, ByRef align As Object)
        exWorksheet.Cells(row, col).HorizontalAlignment = align
    End Sub
    Public Sub FormatFont(ByRef row As Integer, ByRef col As Integer, ByRef font As String)
        exWorksheet.Cells(row, col).Font.Name = font
    End Sub
    Public Sub FormatFontSize(ByRef row As Integer, ByRef col As Integer, ByRef size As Integer)
        exWorksheet.Cells(row, col).Font.size = size
    End Sub
    Public Sub AddBorder(ByRef row As Integer, ByRef col As Integer, ByRef LineStyle As Object, ByRef BorderIndex As Object)
        ' BorderIndex selects which edge's Borders entry receives LineStyle; both values are
        ' passed through unchanged as Excel constants.
        exWorksheet.Cells(row, col).Borders(BorderIndex).LineStyle = LineStyle
    End Sub

End Class

''' <summary>
''' Applies the same writes and formatting as the cell writer, but to a rectangular range spanned by
''' two corner addresses on the worksheet given at construction. Each method builds Range(from, _to)
''' and sets one property on it through late binding. An invalid address therefore fails only when
''' Excel evaluates it during the call.
''' </summary>
Public Class ExcelWriterRange
    Private exWorksheet As Object
    Public Sub New(ByVal exws As Object)
        exWorksheet = exws
    End Sub
    Public Sub FormatBold(ByRef from As String, ByRef _to As String, ByRef bold As Boolean)
        exWorksheet.Range(from, _to).Font.Bold = bold
    End Sub
    Public Sub FormatItalic(ByRef from As String, ByRef _to As String, ByRef italic As Boolean)
        exWorksheet.Range(from, _to).Font.Italic = italic
    End Sub
    Public Sub FormatUnderline(ByRef from As String, ByRef _to As String, ByRef underline As Boolean)
        exWorksheet.Range(from, _to).Font.Underline = underline
    End Sub
    Public Sub FormatFont(ByRef from As String, ByRef _to As String, ByRef font As String)
        exWorksheet.Range(from, _to).Font.Name = font
    End Sub
    Public Sub WriteFormula(ByRef from As String, ByRef _to As String, ByRef text As String)
        ' Assigning one formula to a multi-cell range places it in every cell, and Excel shifts
        ' its relative references for each cell.
        exWorksheet.Range(from, _to).Formula = text
    End Sub
    Public Sub FormatNumberFormat(ByRef from As String, ByRef _to As String, ByRef numberFormat As String)
        exWorksheet.Range(from, _to).NumberFormatLocal = numberFormat
    End Sub
    Public Sub FormatBackgroundColor(ByRef from As String, ByRef _to As String, ByRef color As System.Drawing.Color)
        ' RGB builds the same red-low, blue-high integer as the cell writer's shifts, so
        ' Color.FromArgb(0, 128, 255) also yields 16744448 here; alpha is ignored.
        exWorksheet.Range(from, _to).Interior.Color = RGB(color.R, color.G, color.B)
    End Sub
    Public Sub FormatFontColor(ByRef from As String, ByRef _to As String, ByRef color As System.Drawing.Color)
        exWorksheet.Range(from, _to).Font.Color = RGB(color.R, color.G, color.B)
    End Sub
    Public Sub FormatVerticalAlignment(ByRef from As String, ByRef _to As String, ByRef align As Object)
        exWorksheet.Range(from, _to).VerticalAlignment = align
    End Sub
    Public Sub FormatHorizontalAlignment(ByRef from As String, ByRef _to As String, ByRef align As Object)
        exWorksheet.Range(from, _to).HorizontalAlignment = align
    End Sub
    Public Sub FormatFontSize(ByRef from As String, ByRef _to As String, ByRef size As Integer)
        exWorksheet.Range(from, _to).Font.size = size
    End Sub
    Public Sub AddBorder(ByRef from As String, ByRef _to As String, ByRef LineStyle As Object, ByRef BorderIndex As Object)

        ' Only the edge chosen by BorderIndex is styled; the inner lines of a multi-cell range
        ' need their own inside-border index.
        exWorksheet.Range(from, _to).Borders(BorderIndex).LineStyle = LineStyle
    End Sub
End Class

' Stand-in for the Syncfusion libraries (Syncfusion.XlsIO): workbooks are made, read and written through NPOI
' (new ones as Excel 97-2003 .xls; opened ones keep their format; templates are marked through DocumentFormat.OpenXml).
Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Syncfusion.XlsIO
    Public Enum ExcelSaveType
        SaveAsXLS
        SaveAsTemplate
    End Enum

    Public Class ExcelEngine
        Implements IDisposable
        Public ReadOnly Property Excel As New IApplication
        ''' <summary>
        ''' Empty here, so disposing the engine leaves its workbooks open, whereas disposing an
        ''' XlsIO ExcelEngine releases the workbooks it created.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class IApplication
        ''' <summary>
        ''' Stored but never read: the Formula setter shifts relative references on a block whether
        ''' or not this is set, whereas XlsIO shifts them only when it is True.
        ''' </summary>
        Public Property EnableIncrementalFormula As Boolean
        Public ReadOnly Property Workbooks As New IWorkbooks
    End Class

    Public Class IWorkbooks
        Public Function Create(names As String()) As IWorkbook
            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook
            For Each n In names
                wb.CreateSheet(n)
            Next
            Return New IWorkbook(wb)
        End Function
        Public Function Open(stream As Stream) As IWorkbook
            Return New IWorkbook(WorkbookFactory.Create(stream))
        End Function
        Public Function Open(path As String) As IWorkbook
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Return Open(fs)
            End Using
        End Function
    End Class

    Public Class IWorkbook
        Friend ReadOnly Wb As NPOI.SS.UserModel.IWorkbook
        Friend ReadOnly BoldStyles As New Dictionary(Of String, ICellStyle)
        Friend Sub New(wb As NPOI.SS.UserModel.IWorkbook)
            Me.Wb = wb
        End Sub
        Public ReadOnly Property Worksheets As List(Of IWorksheet)
            Get
                Return Enumerable.Range(0, Wb.NumberOfSheets).Select(Function(i) New IWorksheet(Me, Wb.GetSheetAt(i))).ToList
            End Get
        End Property
        Public ReadOnly Property BuiltInDocumentProperties As BuiltInDocumentProperties
            Get
                Return New BuiltInDocumentProperties(Wb)
            End Get
        End Property
        Public Sub SaveAs(path As String, Optional type As ExcelSaveType = ExcelSaveType.SaveAsXLS)
            Using fs As New FileStream(path, FileMode.Create)
                Wb.Write(fs, True)
            End Using
            If type = ExcelSaveType.SaveAsTemplate Then
                Using d = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(path, True)
                    d.ChangeDocumentType(DocumentFormat.OpenXml.SpreadsheetDocumentType.Template)
                End Using
            End If
        End Sub
        Public Sub Close()
            Wb.Close()
        End Sub
    End Class

    Public Class BuiltInDocumentProperties
        Private ReadOnly Wb As NPOI.SS.UserModel.IWorkbook
        Friend Sub New(wb As NPOI.SS.UserModel.IWorkbook)
            Me.Wb = wb
        End Sub
        Public Property Comments As String
            Get
                If TypeOf Wb Is NPOI.XSSF.UserModel.XSSFWorkbook Then Return If(CType(Wb, NPOI.XSSF.UserModel.XSSFWorkbook).GetProperties.CoreProperties.Description, "")
                Return If(CType(Wb, NPOI.HSSF.UserModel.HSSFWorkbook).SummaryInformation?.Comments, "")
            End Get
            Set(value As String)
                If TypeOf Wb Is NPOI.XSSF.UserModel.XSSFWorkbook Then
                    CType(Wb, NPOI.XSSF.UserModel.XSSFWorkbook).GetProperties.CoreProperties.Description = value
                Else
                    Dim h = CType(Wb, NPOI.HSSF.UserModel.HSSFWorkbook)
                    If h.SummaryInformation Is Nothing Then h.SummaryInformation = NPOI.HPSF.PropertySetFactory.CreateSummaryInformation
                    h.SummaryInformation.Comments = value
                End If
            End Set
        End Property
    End Class

    Public Class IWorksheet
        Friend ReadOnly Book As IWorkbook
        Friend ReadOnly Sheet As ISheet
        Friend Sub New(book As IWorkbook, sheet As ISheet)
            Me.Book = book
            Me.Sheet = sheet
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return Sheet.SheetName
            End Get
        End Property
        Public Function Range(address As String) As IRange
            Return New IRange(Me, CellRangeAddress.ValueOf(address))
        End Function
        Default Public ReadOnly Property Item(address As String) As IRange
            Get
                Return Range(address)
            End Get
        End Property
        Public ReadOnly Property UsedRange As IRange
            Get
                Dim lastCol = Enumerable.Range(Sheet.FirstRowNum, Sheet.LastRowNum - Sheet.FirstRowNum + 1).Select(Function(r) If(Sheet.GetRow(r)?.LastCellNum, 0S)).DefaultIfEmpty(0S).Max
                Return New IRange(Me, New CellRangeAddress(Sheet.FirstRowNum, Sheet.LastRowNum, 0, Math.Max(0, lastCol - 1)))
            End Get
        End Property
    End Class

    ''' <summary>A cell or block of cells; values and formulas go to every cell of it.</summary>
    Public Class IRange
        Friend ReadOnly S As IWorksheet
        Private ReadOnly A As CellRangeAddress
        Friend Sub New(s As IWorksheet, a As CellRangeAddress)
            Me.S = s
            Me.A = a
        End Sub
        Friend Function Cells() As List(Of ICell)
            Dim l As New List(Of ICell)
            For r = A.FirstRow To A.LastRow
                Dim row = If(S.Sheet.GetRow(r), S.Sheet.CreateRow(r))
                For c = A.FirstColumn To A.LastColumn
                    l.Add(If(row.GetCell(c), row.CreateCell(c)))
                Next
            Next
            Return l
        End Function
        Public Property Text As String
            Get
                Return Cells(0).ToString
            End Get
            Set(value As String)
                Cells.ForEach(Sub(c) c.SetCellValue(value))
            End Set
        End Property
        Public Property Number As Double
            Get
                Return Cells(0).NumericCellValue
            End Get
            Set(value As Double)
                Cells.ForEach(Sub(c) c.SetCellValue(value))
            End Set
        End Property
        ''' <summary>"=..." as Excel shows it; set on a block, relative references move with each cell.</summary>
        Public Property Formula As String
            Get
                Dim c = Cells(0)
                Return If(c.CellType = CellType.Formula, "=" & c.CellFormula, c.ToString)
            End Get
            Set(value As String)
                For Each c In Cells()
                    Dim dr = c.RowIndex - A.FirstRow, dc = c.ColumnIndex - A.FirstColumn
                    c.SetCellFormula(Regex.Replace(value.TrimStart("="c), "(\$?)([A-Z]{1,3})(\$?)(\d+)(?![\w(])", Function(m) m.Groups(1).Value & If(m.Groups(1).Value = "", CellReference.ConvertNumToColString(CellReference.ConvertColStringToIndex(m.Groups(2).Value) + dc), m.Groups(2).Value) & m.Groups(3).Value & If(m.Groups(3).Value = "", CStr(CInt(m.Groups(4).Value) + dr), m.Groups(4).Value)))
                Next
            End Set
        End Property
        Public Property CellStyle As IStyle
            Get
                Return New IStyle(Me, Cells(0).CellStyle)
            End Get
            Set(value As IStyle)
                Cells.ForEach(Sub(c) c.CellStyle = value.Style)
            End Set
        End Property
        Public Property RowHeight As Double
            Get
                Return Cells(0).Row.HeightInPoints
            End Get
            Set(value As Double)
                Cells.ForEach(Sub(c) c.Row.HeightInPoints = CSng(value))
            End Set
        End Property
        Public Sub AutofitRows()
            ' NPOI takes a height of -1 as the default row height, so rows are reset rather than
            ' fitted to their contents as XlsIO's AutofitRows does.
            Cells.ForEach(Sub(c) c.Row.Height = -1)
        End Sub
        Public Sub AutofitColumns()
            For c = A.FirstColumn To A.LastColumn
                S.Sheet.AutoSizeColumn(c)
            Next
        End Sub
    End Class

    Public Class IStyle
        Friend ReadOnly R As IRange
        Friend ReadOnly Style As ICellStyle
        Friend Sub New(r As IRange, style As ICellStyle)
            Me.R = r
            Me.Style = style
        End Sub
        Public ReadOnly Property Font As New IFont(Me)
    End Class

    Public Class IFont
        Private ReadOnly St As IStyle
        Friend Sub New(st As IStyle)
            Me.St = st
        End Sub
        ''' <summary>Gives the range's cells a copy of their style with a bold font (one copy per style).</summary>
        Public WriteOnly Property Bold As Boolean
            Set(value As Boolean)
                ' In XlsIO, IFont.Bold can also be read. The new font here has the workbook's
                ' default face and size and only the bold flag, so the style loses its other font
                ' settings, whereas XlsIO changes only the boldness.
                Dim book = St.R.S.Book, key = St.Style.Index & "/" & value
                If Not book.BoldStyles.ContainsKey(key) Then
                    Dim ns = book.Wb.CreateCellStyle
                    ns.CloneStyleFrom(St.Style)
                    Dim f = book.Wb.CreateFont
                    f.IsBold = value
                    ns.SetFont(f)
                    book.BoldStyles(key) = ns
                End If
                St.R.CellStyle = New IStyle(St.R, book.BoldStyles(key))
            End Set
        End Property
    End Class
End Namespace

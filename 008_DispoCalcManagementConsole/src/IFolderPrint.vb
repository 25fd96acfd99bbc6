''' <summary>
''' Declares a print-availability check and builds a PrintDocument from optional printer settings
''' and an optional PrintEndCallback; the document can be disposed, and page count and printer
''' settings can be queried.
''' </summary>
Public Interface IFolderPrint
    Delegate Sub PrintEndCallback()
    Function CanPrint() As Boolean

    Function Print_GetDocument(Optional ByVal settings As Printing.PrinterSettings = Nothing, Optional ByVal pec As PrintEndCallback = Nothing) As Printing.PrintDocument
    Sub Print_DisposeDocument()

    Function Print_GetTotalPages() As Integer
    Function Print_GetPrinterSettings() As Printing.PrinterSettings
End Interface

' Printing contract for an activity: a printability check, a PrintDocument built from optional
' settings and an end callback, its page count, its settings and its disposal.
Imports System.Drawing.Printing

Public Interface IActivityPrint

    Delegate Sub PrintEndCallback()

    Function CanPrint() As Boolean
    Function Print_GetDocument(Optional ByVal settings As PrinterSettings = Nothing, Optional pec As PrintEndCallback = Nothing) As PrintDocument
    Sub Print_DisposeDocument()
    Function Print_GetTotalPages() As Integer
    Function Print_GetPrinterSettings() As PrinterSettings
End Interface

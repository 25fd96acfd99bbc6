''' <summary>
''' Pairs a Boolean export-availability check with a parameterless Excel export method.
''' </summary>
Public Interface IFolderExportExcel
    Function CanExport() As Boolean
    Sub ExportExcel()
End Interface

''' <summary>
''' Descriptive metadata for a PDF: type, source, title, date, authoring user and tool, number, plus
''' extra key-value pairs kept sorted by key.
''' </summary>
Public Interface IPdfInfoData

    Property FileBaseType As String
    Property FileSourceType As String
    Property FileTitle As String

    Property FileDate As Date
    Property FileAuthorUser As String
    Property FileAuthorTool As String
    Property FileAuthorToolVersion As String
    Property FileMetaData As SortedList(Of String, String)
    Property FileNumber As String
End Interface

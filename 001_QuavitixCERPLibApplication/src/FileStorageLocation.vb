''' <summary>
''' Speichert je eine URL-Relation. Url ist hierbei die kanonische, für die interne Verwendung mit '/' getrennte URL.
''' FileOperationsUrl bezeichnet die Teil-URL, die als Relation zu einem individuellen Root-Dir für Dateisystemzugriffe 
''' verwendet werden kann (aufgelöst üper CERPSettings.Filestorage-Location bzw. Non-Secure-Storage).
''' Es muss nicht zwingend dieselbe relation sein, kann aber.
''' </summary>
''' <remarks></remarks>
Public Class FileStorageLocation

    Public Property Url As String
    Public Property FileOperationsUrl As String

    Public Sub New(ByVal url As String, Optional ByVal fileurl As String = "")
        Me.Url = url
        ' An empty fileurl makes FileOperationsUrl equal to url.
        FileOperationsUrl = If(fileurl.Length > 0, fileurl, url)
    End Sub

    Public Shared Function MakeUrl(ByVal l As List(Of String), Optional noleadingslash As Boolean = False) As String
        Dim t = ""
        For Each u In l
            u = u.Trim
            If u.Length > 0 Then
                ' A "/" is inserted only when neither side has a separator, and none are removed,
                ' so "a/" and "/b" give "a//b". Blank parts are skipped.
                If (Not (u.StartsWith("/") Or u.StartsWith("\"))) AndAlso (Not (t.EndsWith("/") Or t.EndsWith("\"))) AndAlso (t.Length > 0) Then t &= "/"
                t &= u
            End If
        Next

        ' For example, {"a","b"} gives "/a/b". An empty list gives "/", or "" with noleadingslash.
        If (Not (t.StartsWith("/") Or t.StartsWith("\"))) And Not noleadingslash Then t = "/" & t

        Return t
    End Function
End Class

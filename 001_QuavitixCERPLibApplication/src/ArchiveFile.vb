' Holds one archived file, either a PDF/A-3b or a ZIP, together with its descriptive metadata. It
' is either built fresh for archiving or loaded back from the content database by ID. The metadata
' constructor stamps the title, source type, a generated file number, the current time, user and
' application version, then copies these into FileMetaData. Save reads the bytes from File, so a
' caller must assign File (and any link values) before calling it; Save then stores the metadata
' and bytes through a stored procedure and keeps the returned ID. The ID constructor reads the
' stored row back and writes its bytes into a new temporary file.
Imports System.Data.SqlClient
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Public Class ArchiveFile
    Implements IPdfInfoData
    ''' <summary>
    ''' Holds 0 before a constructor runs, -1 for a new unsaved file, and the database ID after
    ''' loading or after Save.
    ''' </summary>
    Protected m_id As Integer = 0

    Public ReadOnly Property ArchiveType As Archiver.ArchiveTypes

    ''' <summary>
    ''' These are Object-typed and default to DBNull.Value, so a link a caller never sets reaches
    ''' Save's command as a database null rather than as 0 or an empty string.
    ''' </summary>
    Public Property ActivityID As Object = DBNull.Value
    Public Property FileGUID As Object = DBNull.Value
    Public Property ObjectType As Object = DBNull.Value
    Public Property ObjectID As Object = DBNull.Value

    ''' <summary>
    ''' Temporary file with the archive bytes. The ID constructor creates it, and Save reads from
    ''' its Path, so it must not be Nothing when Save runs.
    ''' </summary>
    Public File As TempFile = Nothing

    ''' <summary>
    ''' FileBaseType ist bspw: ARCHIVIERTES DOKUMENT, ARCHIVIERTE EMAIL etc.
    ''' </summary>
    Public Property FileBaseType As String Implements LibSystem.IPdfInfoData.FileBaseType

    ''' <summary>
    ''' FileSourceType kann bspw. MailTemplate sein
    ''' </summary>
    Public Property FileSourceType As String Implements LibSystem.IPdfInfoData.FileSourceType
    Public Property FileTitle As String Implements LibSystem.IPdfInfoData.FileTitle
    Public Property FileNumber As String Implements LibSystem.IPdfInfoData.FileNumber
    Public Property FileDate As Date Implements LibSystem.IPdfInfoData.FileDate
    Public Property FileAuthorUser As String Implements LibSystem.IPdfInfoData.FileAuthorUser
    Public Property FileAuthorTool As String Implements LibSystem.IPdfInfoData.FileAuthorTool
    Public Property FileAuthorToolVersion As String Implements LibSystem.IPdfInfoData.FileAuthorToolVersion

    ''' <summary>
    ''' SortedList.Add throws on a duplicate key, so PopulateMetaData can fill this list only once
    ''' per instance.
    ''' </summary>
    Public Property FileMetaData As New SortedList(Of String, String) Implements LibSystem.IPdfInfoData.FileMetaData

    Public Sub New(filetitle As String, filesourcetype As String, archivefiletype As Archiver.ArchiveTypes)
        Me.FileBaseType = "ARCHIVIERTES DOKUMENT"

        Me.FileTitle = filetitle
        Me.FileSourceType = filesourcetype
        Me._ArchiveType = archivefiletype

        ' An uppercased GUID string, 36 characters with hyphens, gives each new archive file a
        ' number that does not depend on the database.
        Me.FileNumber = Guid.NewGuid.ToString.ToUpper
        Me.FileDate = Date.Now
        Me.FileAuthorUser = CERPApplication.Instance.UserInfo.UsernameFull
        Me.FileAuthorTool = "DispoCalc"
        Me.FileAuthorToolVersion = CERPApplication.Instance.ApplicationVersion.ToString

        ' -1 marks the object as not yet saved; Save replaces it with the returned ID.
        Me.m_id = -1

        ' Must run after every property above is set, because it copies their current values.
        ' Later changes to the properties do not reach FileMetaData.
        Me.PopulateMetaData()
    End Sub

    ''' <summary>
    ''' Writes eight fixed keys. The date is formatted with "G", the current culture's
    ''' short-date/long-time pattern, so the text depends on the culture of the running thread.
    ''' </summary>
    Protected Sub PopulateMetaData()
        Me.FileMetaData.Add("FILE_BASETYPE", Me.FileBaseType)
        Me.FileMetaData.Add("FILE_SOURCETYPE", Me.FileSourceType)
        Me.FileMetaData.Add("FILE_DATE", Me.FileDate.ToString("G"))
        Me.FileMetaData.Add("FILE_AUTHOR_USER", Me.FileAuthorUser)
        Me.FileMetaData.Add("FILE_AUTHOR_TOOL", Me.FileAuthorTool)
        Me.FileMetaData.Add("FILE_AUTHOR_TOOLVERSION", Me.FileAuthorToolVersion)
        Me.FileMetaData.Add("FILE_NUMBER", Me.FileNumber)
        Me.FileMetaData.Add("FILE_TITLE", Me.FileTitle)
    End Sub

    ''' <summary>
    ''' A missing row covers both a nonexistent ID and missing rights, so both raise the same
    ''' AccessDeniedException. FileNumber and FileMetaData are not read back on this path.
    ''' </summary>
    Public Sub New(archiveid As Integer)
        Using sdo = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_archivefile", {archiveid}, Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Default, False, "", False)
            Dim row = sdo.GetFirstTableRow()

            Dim ext = "" 'welche Dateiendung soll die Temp-Datei besitzen

            If row Is Nothing Then
                Throw New AccessDeniedException("Entweder die angeforderte Archivdatei wurde nicht gefunden oder Sie besitzen nicht die notwendigen Zugriffsrechte")
            End If

            ' The stored type is uppercased before matching, so "zip" and "ZIP" both select ZIP
            ' with extension "zip". Any other value, including an empty one, throws.
            Select Case Conv.ToString(row("archivetype"), "").ToUpper
                Case "PDFA3B"
                    Me._ArchiveType = Archiver.ArchiveTypes.PDFA3B
                    ext = "pdf"
                Case "ZIP"
                    Me._ArchiveType = Archiver.ArchiveTypes.ZIP
                    ext = "zip"
                Case Else
                    Throw New InvalidOperationException("Die Archivdatei besitzt ein unbekanntes Format")
            End Select

            Me.FileBaseType = Conv.ToString(row("archivebasetype"), "")
            Me.FileSourceType = Conv.ToString(row("archivesourcetype"), "")
            Me.FileTitle = Conv.ToString(row("archivename"), "")
            Me.FileDate = Conv.ToDateTime(row("archived_date"), Date.MinValue)
            Me.FileAuthorUser = Conv.ToString(row("archived_user"), "")
            Me.FileAuthorTool = Conv.ToString(row("archived_tool"), "")
            Me.FileAuthorToolVersion = Conv.ToString(row("archived_tool_version"), "")

            ' CType needs the column to hold a byte array; a null filedata value fails here with
            ' an InvalidCastException.
            Dim dat = CType(row("filedata"), Byte())

            ' The temp file is named from the title plus the extension chosen above; for example,
            ' title "Angebot" with type ZIP gives "Angebot.zip".
            Dim tf = New TempFile("", Me.FileTitle & "." & ext, "")
            IO.File.WriteAllBytes(tf.Path, dat)

            Me.File = tf
            Me.m_id = archiveid
        End Using
    End Sub

    ''' <summary>
    ''' CreateExecCommand receives the thirteen metadata values in the order the stored procedure
    ''' expects them. Reordering them shifts every argument.
    ''' </summary>
    Public Sub Save()
        Dim sql = CERPApplication.Instance.ContentDatabase.CreateExecCommand("cerp_userconf.xupd_archivefile",
                                                              Me.FileTitle,
                                                              Me.FileBaseType,
                                                              Me.FileSourceType,
                                                              Me.ArchiveType,
                                                              Me.FileNumber,
                                                              Me.ActivityID,
                                                              Me.FileGUID,
                                                              Me.ObjectType,
                                                              Me.ObjectID,
                                                              Me.FileDate,
                                                              Me.FileAuthorUser,
                                                              Me.FileAuthorTool,
                                                              Me.FileAuthorToolVersion)
        ' The file bytes go into the statement as a bound parameter, not as text. Appending
        ' ",@binaryValue" makes them the procedure's last positional argument.
        sql &= ",@binaryValue"

        Using cn = CERPApplication.Instance.ContentDatabase.OpenConnection(CERPSqlDatabase.ConnectionModes.Default)
            Using cmd As New SqlCommand(sql, cn)
                ' A size of -1 declares varbinary(max), so the parameter length is not capped at a
                ' fixed number of bytes.
                cmd.Parameters.Add("@binaryValue", SqlDbType.VarBinary, -1).Value = My.Computer.FileSystem.ReadAllBytes(Me.File.Path) 'Dateibinärdaten übergeben

                ' The procedure's scalar result becomes the ID, with 0 passed to Conv as the
                ' fallback.
                Me.m_id = Conv.ToInteger(cmd.ExecuteScalar, 0)
            End Using
        End Using
    End Sub

    Public ReadOnly BlackListedFiles As New List(Of String)

    ''' <summary>
    ''' Returns -1 for a new unsaved file, and the database ID after loading or after Save.
    ''' </summary>
    Public ReadOnly Property ID As Integer
        Get
            Return Me.m_id
        End Get
    End Property

End Class

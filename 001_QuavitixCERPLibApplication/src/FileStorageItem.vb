' Models entries of a file store and their metadata, and turns a small XML Where query into SQL
' condition text. CreateItem is the entry point for database rows: it picks a folder or file
' subclass from the row's type column, then InitializeFromRow copies whichever known columns the
' row has. Path helpers join the item's relative location with roots supplied by the owning
' FileStorage. FileStorageItemExtendedMetadata hands loading and saving to that FileStorage and
' requires Load before Save. FileStorageQuery parses And, Or and Eq nodes recursively into
' parenthesised SQL.
Option Strict Off
Imports Quavitix.CERP.LibSystem
Public Class FileStorageItem
    ''' <summary>
    ''' Flags keep the raw row value, or DBNull.Value when the row had no such column, so callers
    ''' can tell "not loaded" from False; Flag_Sealed and ApprovalState convert theirs, while the
    ''' other flag properties return the raw object.
    ''' </summary>
    Protected m_flag_deleted As Object = DBNull.Value, m_flag_system As Object = DBNull.Value, m_flag_sealed As Object = DBNull.Value, m_flag_readonly As Object = DBNull.Value
    Protected m_flag_checkedout As Object = DBNull.Value, m_flag_forceapproval As Object = DBNull.Value, m_approvalstate As Object = DBNull.Value, m_filebasetype As Object = DBNull.Value

    ''' <summary>
    ''' The numbers match the integers stored in the approvalstate column, which ApprovalState maps
    ''' back to these members.
    ''' </summary>
    Public Enum ApprovalStates
        Unknown = 0
        ApprovalRequested = 1
        ApprovalRejected = 2
        Approved = 3
    End Enum

    Public Property FileStorage As FileStorage
    Public Property Location As FileStorageLocation
    Public Property ParentLocation As FileStorageLocation
    Public Property Name As String
    Public Property Description As String
    Public Property DateCreated As DateTime
    Public Property DateModified As DateTime
    Public Property UserCreated As String
    Public Property UserChanged As String
    Public Property ID As Integer
    ''' <summary>
    ''' Stays DBNull.Value until InitializeFromRow or Clone assigns it; from a row it becomes a
    ''' String.
    ''' </summary>
    Public Property UniqueId As Object = DBNull.Value
    ''' <summary>
    ''' Assigned only by New(fs), so LoadExtendedMetaData and SaveExtendedMetaData need an instance
    ''' built that way.
    ''' </summary>
    Public ReadOnly Property ExtendedMetaData As FileStorageItemExtendedMetadata
    Public Overridable ReadOnly Property Flag_Archived As Boolean = False
    Public Property VersionMajor As Integer
    Public Property VersionMinor As Integer


    ''' <summary>
    ''' Filled by LoadRoles from semicolon-separated columns; a missing column leaves the list
    ''' empty.
    ''' </summary>
    Public Property Roles4Read As New List(Of String)
    Public Property Roles4Write As New List(Of String)
    Public Property Roles4Delete As New List(Of String)
    Public Property Roles4Approval As New List(Of String)

    ''' <summary>
    ''' VersionMajor 2 and VersionMinor 5 give "2.5"; there is no padding, so as text "2.10" sorts
    ''' before "2.5".
    ''' </summary>
    Public ReadOnly Property Version As String
        Get
            Return VersionMajor.ToString() & "." & VersionMinor.ToString()
        End Get

    End Property
    Public Property Flag_System As Object
        Get
            Return m_flag_system
        End Get
        Set(value As Object)
            m_flag_system = value
        End Set
    End Property
    ''' <summary>
    ''' Converted with False passed as the fallback to Conv.ToBool.
    ''' </summary>
    Public ReadOnly Property Flag_Sealed As Boolean
        Get
            Return Conv.ToBool(m_flag_sealed, False)
        End Get
    End Property

    Public Property Flag_ReadOnly As Object
        Get
            Return m_flag_readonly
        End Get
        Set(value As Object)
            m_flag_readonly = value
        End Set
    End Property

    Public ReadOnly Property Flag_CheckedOut As Object
        Get
            Return m_flag_checkedout
        End Get
    End Property

    Public ReadOnly Property Flag_Deleted As Object
        Get
            Return m_flag_deleted
        End Get
    End Property

    Public Property Flag_ForceApproval As Object
        Get
            Return m_flag_forceapproval
        End Get
        Set(value As Object)
            m_flag_forceapproval = value
        End Set
    End Property

    ''' <summary>
    ''' Any converted value other than 1, 2 or 3 yields Unknown; for example 3 gives Approved and 7
    ''' gives Unknown.
    ''' </summary>
    Public ReadOnly Property ApprovalState As ApprovalStates
        Get
            Select Case Conv.ToInteger(m_approvalstate, 0)
                Case ApprovalStates.ApprovalRequested
                    Return ApprovalStates.ApprovalRequested
                Case ApprovalStates.ApprovalRejected
                    Return ApprovalStates.ApprovalRejected
                Case ApprovalStates.Approved
                    Return ApprovalStates.Approved
                Case Else
                    Return ApprovalStates.Unknown
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Delegates to the owning FileStorage, so FileStorage must be set.
    ''' </summary>
    Public ReadOnly Property FriendlyPath As String
        Get
            Return FileStorage.GetItemFriendlyPath(Me)
        End Get

    End Property
    ''' <summary>
    ''' The name is lower-cased first, so the marker's case does not matter; the suffix must follow
    ''' a dot.
    ''' </summary>
    Public ReadOnly Property IsFilestorageLink As Boolean
        Get
            Return Name.ToLower().EndsWith(".{0d42b982-cf1b-470d-86e3-00953ceb00fa}")
        End Get
    End Property
    ''' <summary>
    ''' Same test as IsFilestorageLink, but with the other marker suffix.
    ''' </summary>
    Public ReadOnly Property Islink As Boolean
        Get
            Return Name.ToLower().EndsWith(".{0d42b982-cf1b-470d-86e3-00953ceb00fb}")
        End Get
    End Property
    ''' <summary>
    ''' Nothing until LoadVersions runs; each run replaces the list.
    ''' </summary>
    Protected m_versions As SortedList(Of String, FileStorageItem)
    Public ReadOnly Property Versions As SortedList(Of String, FileStorageItem)
        Get
            Return m_versions
        End Get

    End Property

    ''' <summary>
    ''' FileStorage stays Nothing, so InitializeFromRow will refuse this instance.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal fs As FileStorage)
        Me.FileStorage = fs
        _ExtendedMetaData = New FileStorageItemExtendedMetadata(Me)
    End Sub

    ''' <summary>
    ''' Several alternative column names feed the same property, and when a row has more than one,
    ''' the later statement wins; a row with both "name" and "document_title" takes the title.
    ''' Properties whose columns are absent keep their previous values.
    ''' </summary>
    Protected Overridable Sub InitializeFromRow(ByVal row As DataRow)
        If FileStorage Is Nothing Then
            Throw New InvalidOperationException("Dieses FileStorageItem dient nur zur Speicherung von Metdadaten")
        End If
        ' Name and both paths are gathered into locals first and assigned together at the end.
        Dim name As String = "", path As String = "", parentpath As String = ""
        If row.Table.Columns.Contains("id") Then ID = Conv.ToInteger(row("id"), 0)
        If row.Table.Columns.Contains("uniqueid") Then UniqueId = Conv.ToString(row("uniqueid"), "")
        ' A "guid" column overrides "uniqueid".
        If row.Table.Columns.Contains("guid") Then UniqueId = Conv.ToString(row("guid"), "")

        If row.Table.Columns.Contains("name") Then name = Conv.ToString(row("name"), "")
        If row.Table.Columns.Contains("filename") Then name = Conv.ToString(row("filename"), "")
        If row.Table.Columns.Contains("document_title") Then name = Conv.ToString(row("document_title"), "")
        If row.Table.Columns.Contains("path") Then path = Conv.ToString(row("path"), "")
        ' A document_guid of "abc" and a title of "x.pdf" give the path "abc/x.pdf".
        If row.Table.Columns.Contains("document_guid") Then path = Conv.ToString(row("document_guid"), "") & "/" & Conv.ToString(row("document_title"), "")
        If row.Table.Columns.Contains("parentpath") Then parentpath = Conv.ToString(row("parentpath"), "")
        ' 1900-01-01 00:00 serves as the fallback when the value cannot be converted.
        If row.Table.Columns.Contains("datecreated") Then DateCreated = Conv.ToDateTime(row("datecreated"), New DateTime(1900, 1, 1, 0, 0, 0))
        If row.Table.Columns.Contains("date_created") Then DateCreated = Conv.ToDateTime(row("date_created"), New DateTime(1900, 1, 1, 0, 0, 0))
        If row.Table.Columns.Contains("document_date_created") Then DateCreated = Conv.ToDateTime(row("document_date_created"), New DateTime(1900, 1, 1, 0, 0, 0))
        If row.Table.Columns.Contains("description") Then Description = Conv.ToString(row("description"), "")
        If row.Table.Columns.Contains("datemodified") Then DateModified = Conv.ToDateTime(row("datemodified"), New DateTime(1900, 1, 1, 0, 0, 0))
        If row.Table.Columns.Contains("date_changed") Then DateModified = Conv.ToDateTime(row("date_changed"), New DateTime(1900, 1, 1, 0, 0, 0))
        If row.Table.Columns.Contains("document_date_modified") Then DateModified = Conv.ToDateTime(row("document_date_modified"), New DateTime(1900, 1, 1, 0, 0, 0))
        If row.Table.Columns.Contains("usercreated") Then UserCreated = Conv.ToString(row("usercreated"), "")
        If row.Table.Columns.Contains("user_created") Then UserCreated = Conv.ToString(row("user_created"), "")
        If row.Table.Columns.Contains("document_createdby") Then UserCreated = Conv.ToString(row("document_createdby"), "")
        If row.Table.Columns.Contains("userchanged") Then UserChanged = Conv.ToString(row("userchanged"), "")
        If row.Table.Columns.Contains("user_changed") Then UserChanged = Conv.ToString(row("user_changed"), "")
        If row.Table.Columns.Contains("document_changedby") Then UserChanged = Conv.ToString(row("document_changedby"), "")
        If row.Table.Columns.Contains("version_major") Then VersionMajor = Conv.ToInteger(row("version_major"), 0)
        If row.Table.Columns.Contains("version_minor") Then VersionMinor = Conv.ToInteger(row("version_minor"), 0)

        ' Stored unconverted; the flag properties decide how to interpret them.
        If row.Table.Columns.Contains("flag_system") Then m_flag_system = row("flag_system")
        If row.Table.Columns.Contains("flag_deleted") Then m_flag_deleted = row("flag_deleted")
        If row.Table.Columns.Contains("flag_checkedout") Then m_flag_checkedout = row("flag_checkedout")
        If row.Table.Columns.Contains("flag_readonly") Then m_flag_readonly = row("flag_readonly")
        If row.Table.Columns.Contains("flag_forceapproval") Then m_flag_forceapproval = row("flag_forceapproval")
        If row.Table.Columns.Contains("flag_sealed") Then m_flag_sealed = row("flag_sealed")

        If row.Table.Columns.Contains("approvalstate") Then m_approvalstate = row("approvalstate")

        ' LoadRoles clears the list first, so reloading does not accumulate roles.
        If row.Table.Columns.Contains("roles4read") Then
            LoadRoles(Roles4Read, Conv.ToString(row("roles4read"), ""))
        End If

        If row.Table.Columns.Contains("roles4write") Then
            LoadRoles(Roles4Write, Conv.ToString(row("roles4write"), ""))
        End If
        If row.Table.Columns.Contains("roles4delete") Then
            LoadRoles(Roles4Delete, Conv.ToString(row("roles4delete"), ""))
        End If
        If row.Table.Columns.Contains("roles4approval") Then
            LoadRoles(Roles4Approval, Conv.ToString(row("roles4approval"), ""))
        End If

        Me.Name = name
        ' Both locations are rebuilt on every initialization, with an empty second argument.
        Location = New FileStorageLocation(path, "")
        ParentLocation = New FileStorageLocation(parentpath, "")
    End Sub
    ''' <summary>
    ''' Neither ExtendedMetaData nor ParentLocation is created here.
    ''' </summary>
    Public Sub New(ByVal fs As FileStorage, ByVal path As String, ByVal name As String)
        Me.FileStorage = fs
        Me.Name = name
        Me.Location = New FileStorageLocation(path, "")
    End Sub
    ''' <summary>
    ''' A "filebasetype" column overrides "type". Only the exact lower-case string "folder" creates
    ''' a FileStorageFolder; anything else, including a missing column, creates a FileStorageFile.
    ''' The Overridable InitializeFromRow then fills the instance from the row.
    ''' </summary>
    Public Shared Function CreateItem(ByVal fs As FileStorage, ByVal row As DataRow) As FileStorageItem
        Dim filebasetype As String = "file"
        If row.Table.Columns.Contains("type") Then filebasetype = Conv.ToString(row("type"), "file")
        If row.Table.Columns.Contains("filebasetype") Then filebasetype = Conv.ToString(row("filebasetype"), "file")
        Dim fsi As FileStorageItem
        Select Case filebasetype
            Case "folder"
                fsi = New FileStorageFolder(fs)
            Case Else
                fsi = New FileStorageFile(fs)
        End Select
        fsi.InitializeFromRow(row)
        Return fsi
    End Function

    ''' <summary>
    ''' Blank entries are skipped, and duplicates are dropped by exact match; entries are not
    ''' trimmed. "a;;b;a; " gives ["a", "b"].
    ''' </summary>
    Private Sub LoadRoles(ByRef l As List(Of String), ByVal fld As String)
        l.Clear()
        Dim at() As String = fld.Split(";")
        For Each it As String In at
            If it.Trim.Length > 0 Then
                If Not l.Contains(it) Then l.Add(it)
            End If
        Next
    End Sub
    ''' <summary>
    ''' The copy is always a plain FileStorageItem, even for folders and files. ID, flags, roles,
    ''' ParentLocation and versions are not copied, and Location becomes a new object holding the
    ''' same two URLs.
    ''' </summary>
    Public Function Clone() As FileStorageItem
        Dim fsi2 As New FileStorageItem(FileStorage)
        fsi2.UniqueId = UniqueId
        fsi2.DateCreated = DateCreated
        fsi2.DateModified = DateModified
        fsi2.UserChanged = UserChanged
        fsi2.UserCreated = UserCreated
        fsi2.Description = Description
        fsi2.Location = New FileStorageLocation(Location.Url, Location.FileOperationsUrl)
        fsi2.Name = Name
        fsi2.VersionMajor = VersionMajor
        fsi2.VersionMinor = VersionMinor
        Return fsi2
    End Function

    ''' <summary>
    ''' Forward slashes become backslashes, and a separator is added when neither side supplies one.
    ''' Root "C:/store" with path "a/b.txt" gives "C:\store\a\b.txt". Without shell file operations
    ''' the root is dropped and the relative path is returned on its own.
    ''' </summary>
    Public Function GetFullFileOperationsPath() As String
        Dim rootfofo As String = FileStorage.GetAbsoluteFileOperationsUrl().Replace("/", "\")
        Dim pathfofo As String = Location.FileOperationsUrl.Replace("/", "\")
        If Not rootfofo.EndsWith("\") AndAlso Not pathfofo.StartsWith("\") Then
            rootfofo &= "\"
        End If
        If Not FileStorage.CanShellFileOperations Then
            rootfofo = ""
        End If
        Return rootfofo & pathfofo

    End Function
    ''' <summary>
    ''' Joins the same way as GetFullFileOperationsPath, but uses GetAbsoluteUrl and Location.Url.
    ''' </summary>
    Public Function GetFullPath() As String
        Dim root As String = FileStorage.GetAbsoluteUrl().Replace("/", "\")
        Dim path As String = Location.Url.Replace("/", "\")
        If Not root.EndsWith("\") AndAlso Not path.StartsWith("\") Then
            root &= "\"
        End If
        If Not FileStorage.CanShellFileOperations Then
            root = ""
        End If
        Return root & path
    End Function

    ''' <summary>
    ''' The link marker suffix and the translation prefix are stripped from a copy of Name; the
    ''' stored Name stays as it is. issystemname is only ever set to True, so the caller must start
    ''' it at False.
    ''' </summary>
    Public Overridable Function GetDisplayName(Optional ByRef issystemname As Boolean = False) As String
        ' This check has no leading dot, and the cut is made at the last dot, so
        ' "report.pdf.{marker}" becomes "report.pdf".
        Dim displayname As String = Name
        If displayname.ToLower().EndsWith("{0d42b982-cf1b-470d-86e3-00953ceb00fa}") Then
            displayname = displayname.Substring(0, displayname.LastIndexOf("."))
        ElseIf displayname.ToLower().EndsWith("{0d42b982-cf1b-470d-86e3-00953ceb00fb}") Then
            displayname = displayname.Substring(0, displayname.LastIndexOf("."))
        End If

        ' The prefix test is case-insensitive; the remaining text is the key looked up in the
        ' translatable-item context.
        If displayname.ToUpper().StartsWith("*TRANSLATE:") Then
            displayname = displayname.Substring("*TRANSLATE:".Length)
            displayname = CERPApplication.Instance.ContentDatabase.Translate("cerp_admin.filestorage/translatableitem", displayname, True, "")
            issystemname = True
        End If
        Return displayname
    End Function

    ''' <summary>
    ''' Must run before SaveExtendedMetaData, which otherwise throws.
    ''' </summary>
    Public Sub LoadExtendedMetaData()
        ExtendedMetaData.Load()
    End Sub
    Public Sub SaveExtendedMetaData()
        ExtendedMetaData.Save()
    End Sub

    ''' <summary>
    ''' Throws when the storage does not support revisions. Rows are fetched by UniqueId, but the
    ''' SortedList reorders them by key, so Versions enumerates in ascending key order, not in the
    ''' descending query order.
    ''' </summary>
    Public Sub LoadVersions()
        If FileStorage.CanRevisions Then
            m_versions = New SortedList(Of String, FileStorageItem)
            Using cso = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_filestorage_file_versions", New Object() {UniqueId.ToString()}, Nothing, "Datenobjekt", , False, "", False)
                Dim rows As DataRow() = cso.GetFirstTableSelect("", "datemodified desc")
                For Each r As DataRow In rows
                    Dim fsi As FileStorageItem = CreateItem(FileStorage, r)
                    ' The key is the modification time formatted as yyyyMMdd HH:mm:ss, followed by
                    ' "#" and the row id. Keys therefore sort chronologically, and versions saved
                    ' in the same second stay distinct.
                    Dim key As String = Format(Conv.ToDateTime(r("datemodified"), Nothing), "yyyyMMdd HH:mm:ss#" & r("id").ToString())
                    m_versions.Add(key, fsi)
                Next
            End Using
        Else
            Throw New InvalidOperationException("Diese Dateiablage unterstützt keine Dateirevisionen")
        End If


    End Sub
End Class

''' <summary>
''' Holds one item's extended metadata together with a back reference to that item; isLoaded records
''' whether Load has run.
''' </summary>
Public Class FileStorageItemExtendedMetadata
    Private m_IsLoaded As Boolean
    Public ReadOnly Property FileStorageItem As FileStorageItem
    Public ReadOnly Property isLoaded As Boolean
        Get
            Return m_IsLoaded
        End Get
    End Property
    Public Property Description As String

    Public Sub New(ByVal fsi As FileStorageItem)
        m_IsLoaded = False
        _FileStorageItem = fsi
    End Sub



    ''' <summary>
    ''' The owning FileStorage fills this object, and only then is it marked as loaded.
    ''' </summary>
    Public Sub Load()
        FileStorageItem.FileStorage.LoadExtendedMetaData(Me)
        m_IsLoaded = True
    End Sub

    Public Sub Save()
        ' Saving is refused until Load has run, so a Description that was never loaded cannot be
        ' written back.
        If Not m_IsLoaded Then
            Throw New InvalidOperationException("Die erweiterten Metadaten wurden noch nicht geladen")
        End If
        FileStorageItem.FileStorage.SaveExtendedMetaData(Me)
    End Sub
End Class
Public Class FileStorageQuery
    Private m_autosql As Boolean = True
    Private m_sqlquery As String = ""
    Public Property Query As String
    Public ReadOnly Property SQLQuery As String
        Get
            Return m_sqlquery
        End Get
    End Property

    ''' <summary>
    ''' When sqlquery is given, the XML is neither parsed nor checked. Otherwise the document root
    ''' must be a Where element with exactly one child, which is translated.
    ''' </summary>
    Public Sub New(ByVal query As String, Optional ByVal sqlquery As String = "")
        Me.Query = query
        If sqlquery <> "" Then
            m_sqlquery = sqlquery
        Else
            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc.LoadXml(Me.Query)
            If xmlDoc.SelectSingleNode("Where").ChildNodes.Count <> 1 Then
                Throw New InvalidOperationException("Zuwenig oder zuviele CAML-Where-Nodes")
            End If
            m_sqlquery = Me.ParseNode(xmlDoc.SelectSingleNode("Where").ChildNodes(0))
        End If
    End Sub

    ''' <summary>
    ''' And and Or wrap each child's SQL in parentheses and join them with the lower-case operator;
    ''' Eq builds field=value, and any other element throws. An And of Eq(a, Number 5) and Eq(b,
    ''' Text O'K) gives "(a=5) and (b='O''K')".
    ''' </summary>
    Private Function ParseNode(ByVal xn As Xml.XmlNode) As String
        Dim s As String
        Select Case xn.Name
            Case "And", "Or"
                s = ""
                For Each xn2 As Xml.XmlNode In xn.ChildNodes
                    If s.Length > 0 Then
                        s &= " " & xn.Name.ToLower() & " "
                    End If
                    s &= "(" & Me.ParseNode(xn2) & ")"
                Next
                Return s
            Case "Eq"
                Dim fieldname As String = xn.SelectSingleNode("FieldRef").Attributes("Name").InnerText
                ' The field name is inserted unquoted, so it is limited to identifier characters.
                If Not IsFieldIdentifier(fieldname) Then
                    Throw New InvalidOperationException("Ungültiger Feldname in CAML")
                End If
                Dim valuetype As String = xn.SelectSingleNode("Value").Attributes("Type").InnerText
                Dim value As String = xn.SelectSingleNode("Value").InnerText

                s = fieldname & "="
                Select Case valuetype
                    Case "Number"
                        Dim num As Decimal
                        ' A value that parses as an invariant-culture decimal is inserted bare, so
                        ' "1e3" stays unquoted; "1,5" fails to parse and is quoted like text.
                        If Decimal.TryParse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, num) Then
                            s &= value
                        Else
                            ' Single quotes are doubled so the value stays inside its SQL string
                            ' literal.
                            s &= "'" & value.Replace("'", "''") & "'"
                        End If
                    Case Else
                        s &= "'" & value.Replace("'", "''") & "'"
                End Select
                Return s

            Case Else
                Throw New InvalidOperationException("Ungültiger Token in CAML")
        End Select
    End Function

    ''' <summary>
    ''' Null or empty fails. "schema.col_1" passes, while "a-b" and "a b" fail; Char.IsLetterOrDigit
    ''' also accepts non-ASCII letters.
    ''' </summary>
    Private Shared Function IsFieldIdentifier(ByVal fieldname As String) As Boolean
        If String.IsNullOrEmpty(fieldname) Then Return False
        For Each c As Char In fieldname
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c) Then Return False
        Next
        Return True
    End Function
End Class

' Two classes live here: a drag-and-drop container that holds a list of storage items plus the
' folder they came from, and a file item that carries document metadata. The file item fills its
' metadata from a DataRow, copying only the columns the row actually has. It can be duplicated
' field by field and looks up its archived state in the content database by its unique id. For
' archiving, it supplies its GUID as metadata and a copy of its own content as the single
' attachment, and returns no separate document.
Option Strict On
Option Explicit On
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.FileOperations
Imports Quavitix.CERP.LibControls

''' <summary>
''' Container class For drag + drop data objects 
''' Type 	= expandedobject (FileStorageFolder, FileStorageFile or it's inherited classes) OR standard object (for multiselect)
''' Folder 	= source folder For expandedobject, not relevant For standard object
''' </summary>
''' <remarks></remarks>
Public Class FileStorageDragDropData
	Public Property FileStorageItems As List(Of FileStorageItem)
	Public Property FileStorageSourceFolder As FileStorageFolder
	Public Sub New()
		' The list is created here so callers can add items at once, while the source folder stays
		' Nothing until it is assigned.
		FileStorageItems = New List(Of FileStorageItem)
	End Sub
End Class

''' <summary>
''' Basic File info class
''' </summary>
''' <remarks></remarks>
Public Class FileStorageFile
	Inherits FileStorageItem
	Implements IArchivable

	Public Property ObjectType As String
	Public Property ObjectID As Integer
	''' <summary>
	''' Optional metadata is typed Object and starts as DBNull.Value, so a field never filled from a
	''' row can be told apart from one holding zero or an empty string.
	''' </summary>
	Public Property ItemID As Object = DBNull.Value
	Public Property SubObjectID As Object = DBNull.Value
	Public Property SubObjectType As Object = DBNull.Value
	Public Property TemplateType As Object = DBNull.Value
	Public Property MailTemplateID As Object = DBNull.Value
	Public Property PaperKey As Object = DBNull.Value
	Public Property ReturnState As Object = DBNull.Value
	Public Property PrinterMapping As Object = DBNull.Value
	Public Property FollowUpDate As Object = DBNull.Value
	Public Property ValidUntil As Object = DBNull.Value
	Public Property Options As Object = DBNull.Value
	Public Property Return4File As Object = DBNull.Value
	Public Property PositionID As Object = DBNull.Value
	Public Property OwnUser1 As Object = DBNull.Value
	Public Property Contentformat As Object = DBNull.Value
	Public Property ReceiptType As Object = DBNull.Value
	Public Property ReceiptTemplateID As Object = DBNull.Value
	Public Property DocID As Object = DBNull.Value

	Public ReadOnly Property FileType As String
		Get
			' The extension keeps its dot and is taken after the last dot, so "report.v2.pdf"
			' gives ".pdf", and a name without any dot gives "".
			If Name.Contains(".") Then
				Return Name.Substring(Name.LastIndexOf("."))
			End If
			Return ""
		End Get
	End Property

	Public Overrides ReadOnly Property Flag_Archived() As Boolean
		Get
			' Each read queries the content database again, with nothing cached. It passes DBNull
			' and UniqueId as parameters, reads the "archive_exists" column and turns the result
			' into a Boolean, falling back to False.
			Return Conv.ToBool(CERPApplication.Instance.ContentDatabase.GetDataValue("[cerp_userconf].[xsel_check4archivefile]", New Object() {DBNull.Value, UniqueId}, "archive_exists", False, "", Nothing, ""), False)
		End Get
	End Property


	Public Sub New(fs As FileStorage)
		MyBase.New(fs)
	End Sub

	Public Sub New(fs As FileStorage, path As String, name As String)
		MyBase.New(fs, path, name)
	End Sub

	Protected Overrides Sub InitializeFromRow(row As DataRow)
		MyBase.InitializeFromRow(row)

		' Every column is optional, so rows from different queries can each fill only part of the
		' metadata. A field whose column is missing keeps its current value. Integer and string
		' columns go through Conv with 0 or "" as the fallback, while the later fields take the
		' raw cell, DBNull included.
		If row.Table.Columns.Contains("id") Then ItemID = Conv.ToInteger(row("id"), 0)
		If row.Table.Columns.Contains("objecttype") Then ObjectType = Conv.ToString(row("objecttype"), "")
		If row.Table.Columns.Contains("objectid") Then ObjectID = Conv.ToInteger(row("objectid"), 0)
		If row.Table.Columns.Contains("subobjectid") Then SubObjectID = Conv.ToInteger(row("subobjectid"), 0)
		If row.Table.Columns.Contains("subobjecttype") Then SubObjectType = Conv.ToString(row("subobjecttype"), "")
		If row.Table.Columns.Contains("templatetype") Then TemplateType = Conv.ToString(row("templatetype"), "")
		If row.Table.Columns.Contains("mailtemplateid") Then MailTemplateID = Conv.ToInteger(row("mailtemplateid"), 0)
		If row.Table.Columns.Contains("paperkey") Then PaperKey = Conv.ToString(row("paperkey"), "")
		If row.Table.Columns.Contains("returnstate") Then ReturnState = Conv.ToInteger(row("returnstate"), 0)
		If row.Table.Columns.Contains("printermapping") Then PrinterMapping = Conv.ToString(row("printermapping"), "")
		If row.Table.Columns.Contains("followupdate") Then FollowUpDate = row("followupdate")
		' When a row has both follow-up columns, this assignment runs last, so
		' document_date_followup wins over followupdate.
		If row.Table.Columns.Contains("document_date_followup") Then FollowUpDate = row("document_date_followup")
		If row.Table.Columns.Contains("validuntil") Then ValidUntil = row("validuntil")
		If row.Table.Columns.Contains("return4file") Then Return4File = row("return4file")
		If row.Table.Columns.Contains("options") Then Options = row("options")
		If row.Table.Columns.Contains("positionid") Then PositionID = row("positionid")
		If row.Table.Columns.Contains("docid") Then DocID = row("docid")
		If row.Table.Columns.Contains("contentformat") Then Contentformat = row("contentformat")
		If row.Table.Columns.Contains("receipt_type") Then ReceiptType = row("receipt_type")
		If row.Table.Columns.Contains("receipt_templateid") Then ReceiptTemplateID = row("receipt_templateid")
		If row.Table.Columns.Contains("ownuser1") Then OwnUser1 = row("ownuser1")
	End Sub

	''' <summary>
	''' Returns a new instance on the same FileStorage with the audit, version, identity and
	''' metadata fields copied over. The Object-typed fields are assigned directly to the new
	''' instance, and Name is set last.
	''' </summary>
	Public Function Clone() As FileStorageFile
		Dim n As New FileStorageFile(FileStorage)

		n.DateCreated = DateCreated
		n.DateModified = DateModified
		n.UserChanged = UserChanged
		n.UserCreated = UserCreated

		n.Description = Description
		n.UniqueId = UniqueId
		n.VersionMajor = VersionMajor
		n.VersionMinor = VersionMinor

		n.ItemID = ItemID
		n.ObjectType = ObjectType
		n.ObjectID = ObjectID
		n.SubObjectID = SubObjectID
		n.SubObjectType = SubObjectType
		n.TemplateType = TemplateType
		n.MailTemplateID = MailTemplateID
		n.PaperKey = PaperKey
		n.ReturnState = ReturnState
		n.PrinterMapping = PrinterMapping
		n.FollowUpDate = FollowUpDate
		n.ValidUntil = ValidUntil
		n.Return4File = Return4File
		n.Options = Options
		n.PositionID = PositionID
		n.DocID = DocID
		n.OwnUser1 = OwnUser1
		n.Contentformat = Contentformat
		n.ReceiptTemplateID = ReceiptTemplateID
		n.ReceiptType = ReceiptType
		' The clone gets a new location built from the same two URLs, so it does not share a
		' location instance with the original. When there is no location, the clone's location is
		' left unset.
		If Not Location Is Nothing Then n.Location = New FileStorageLocation(Location.Url, Location.FileOperationsUrl)

		n.Name = Name

		Return n
	End Function


#Region "IArchivable"

	Public Sub ArchiveGetMetadata(archive As ArchiveFile) Implements IArchivable.ArchiveGetMetadata
		' The archive metadata is limited to the file GUID; no other field of this item is written
		' into it.
		archive.FileGUID = UniqueId
	End Sub

	Public Function ArchiveGetDocument(ByVal archive As ArchiveFile, ByVal targetfilename As String) As TempFile Implements IArchivable.ArchiveGetDocument

		Return Nothing
	End Function

	Public Function ArchiveGetAttachments() As List(Of TempFile) Implements IArchivable.ArchiveGetAttachments
		Dim list As New List(Of TempFile)()

		' Asks the owning FileStorage for a copy of this item's content, and the returned list
		' always holds exactly this one entry.
		Dim tf = FileStorage.OpenItemCopy(Me, 0)
		list.Add(tf)

		Return list
	End Function

#End Region

End Class

' Base dialog for a multi-page wizard that creates a document from a template. It keeps registered
' addresses under sequential numbers, along with signer details, a target folder and the chosen
' template row, and it moves through hidden tab pages with Back and OK. On load it queries the
' text blocks for the storage's object type and opens the template Word file to look for matching
' merge fields. It adds a text-block page only when at least one block matches. It then fills the
' signer fields from the current user, fills the address combos from Addresses and calls the
' overridable hooks. Addresses must be registered before load, and Obj must be set whenever at
' least one address exists, because load reads both.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql

Public Class WinDocumentManagerWizardBase
	Inherits CERPWindowOffice2016ExDialog

	''' <summary>
	''' One registered address: its owning object (type, id, row), sort order, type labels and
	''' postal fields; Number repeats the key under which it sits in Addresses.
	''' </summary>
	Public Structure Address
		Public Number As Integer
		Public ObjectType As String
		Public ObjectID As Integer
		Public ObjectDataRow As System.Data.DataRow
		Public ID As Integer
		Public Sorter As Integer
		Public AddressType As String
		Public AddressTypeName As String
		Public AddressName As String
		Public AddressTypePrefix As String
		Public Name As String
		Public Name2 As String
		Public Street As String
		Public CoStreet As String
		Public Co As String
		Public ZipCode As String
		Public City As String
		Public State As String
		Public Country As String
		Public Division As String
	End Structure

	Public Structure AddressLine
		Public LineData As String
		Public LineDataType As String
	End Structure

	''' <summary>
	''' A merge field found in the template for a text block; IsDefault is set when the field's
	''' parsed options contain a "default" key, and such blocks start checked in the grid.
	''' </summary>
	Public Structure TextblockField
		Public FieldName As String
		Public IsDefault As Boolean
	End Structure

	''' <summary>
	''' Labels for the recipient choices, added with values 1, 2 and 3; the first two are offered
	''' only when some address belongs to an object other than Obj, while the third is always added.
	''' </summary>
	Public Property LetterExRecipient1Text As String = "An Unternehmen dieses Kontakts (dieser Kontakt als Ansprechpartner)"
	Public Property LetterExRecipient2Text As String = "Direkt an diesen Kontakt (mit Firmenname)"
	Public Property LetterExRecipient3Text As String = "Direkt an diesen Kontakt"
	''' <summary>
	''' Index applied to cmbLetterExRecipient after it is filled; when only the third choice is
	''' present, 0 is the only valid index.
	''' </summary>
	Public Property LetterExRecipientSelectedIndex As Integer = 0

	''' <summary>
	''' When this is Nothing and FileStorage has a root folder, load replaces it with a clone of
	''' that root; Nothing at load time hides the folder panel.
	''' </summary>
	Public Property Folder As FileStorageFolder = Nothing
	Public Property FileStorage As FileStorage
	Public Property PrintInsteadOpen As Boolean = False

	''' <summary>
	''' mPageCount is the number of tab pages counted after the optional text-block page is added;
	''' mPageCurrent is the zero-based shown page and changes only through OnOKClick and
	''' OnBackClick.
	''' </summary>
	Protected mPageCount As Integer
	Protected mPageCurrent As Integer
	Protected mManualNumber As Boolean = False
	''' <summary>
	''' Set after Close when OK is pressed on the last page.
	''' </summary>
	Protected mClosing As Boolean = False
	''' <summary>
	''' Directory in which OnOKClick checks whether the file name in txtDocumentFileName already
	''' exists.
	''' </summary>
	Protected mDocTargetPath As String

	''' <summary>
	''' Selected template row; its "template_guid" locates the template file and its "template_name"
	''' fills txtDocumentTemplateName, and Nothing skips both.
	''' </summary>
	Protected mDocTemplateData As System.Data.DataRow
	Property DocTargetPath As String
		Get
			Return mDocTargetPath
		End Get
		Set(ByVal value As String)
			mDocTargetPath = value
		End Set
	End Property

	Property DocTemplateData As System.Data.DataRow
		Get
			Return mDocTemplateData
		End Get
		Set(ByVal value As System.Data.DataRow)
			mDocTemplateData = value
		End Set
	End Property

	Protected m_obj As ObjectGenericBase

	Property Obj As ObjectGenericBase
		Get
			Return m_obj
		End Get
		Set(value As ObjectGenericBase)
			m_obj = value
		End Set
	End Property

	Public Property ForceNoOpenDocument As Boolean = False

	Protected m_parentobj_row As System.Data.DataRow
	Property ParentObjRow As System.Data.DataRow
		Get
			Return m_parentobj_row
		End Get
		Set(value As System.Data.DataRow)
			m_parentobj_row = value
		End Set
	End Property

	''' <summary>
	''' Keys are the numbers RegisterAddress returns, Count + 1 at registration, so 1, 2, 3 and so
	''' on; 0 is never a key, which lets CurrentAddressNumber 0 mean no address.
	''' </summary>
	Protected m_addresses As New  Generic.SortedList(Of Integer, Address)
	Public ReadOnly Property Addresses As Generic.SortedList(Of Integer, Address)
		Get
			Return m_addresses
		End Get
	End Property

	''' <summary>
	''' Text-block value list queried during load and released in OnFormClosed.
	''' </summary>
	Protected m_do_vl_documenttextblocks As LibDatabase.Sql.CERPSqlDataObject
	''' <summary>
	''' Holds Missing.Value, the placeholder COM interop calls accept for omitted optional
	''' arguments.
	''' </summary>
	Protected oMissing As Object = System.Reflection.Missing.Value
	Property DocumentManager As DocumentManagerBase

	Public Sub New()

		' Dieser Aufruf ist für Windows Form-Designer erforderlich.
		InitializeComponent()

		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

		mPageCurrent = 0

		' The "sel" column acts as the row selector checkbox and "id" stays hidden, so rows show
		' only the template name; the empty selected colours keep a selected row looking like the
		' others.
		Dim col As Janus.Windows.GridEX.GridEXColumn
		With gridSubDocuments
			.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
			col = .AddColumn("sel", "", 20, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, , , , Janus.Windows.GridEX.FilterEditType.Combo, False, Janus.Windows.GridEX.InheritableBoolean.True, True, True, )
			col.ActAsSelector = True

			.AddHiddenColumn("id")
			.AddColumn("template_name", "Dokument", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, , , , Janus.Windows.GridEX.FilterEditType.Combo, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, )

			.FilterMode = Janus.Windows.GridEX.FilterMode.None
			.RootTable.RowHeight = 20

			'highlight color: not selected row
			.SelectedFormatStyle.BackColor = Color.Empty
			.SelectedInactiveFormatStyle.BackColor = Color.Empty
		End With
	End Sub

	''' <summary>
	''' Tabs are hidden because navigation runs only through Back and OK; every page gets the panel
	''' background after the base appearance has been applied.
	''' </summary>
	Public Overrides Sub OnSetAppearanceFinished()
		MyBase.OnSetAppearanceFinished()

		Dim col_panel As System.Drawing.Color = CERPAppearance.GetPanelBackgroundColor(CERPAppearance.RefPanelManager)
		Me.TabWizard.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
		Me.TabWizard.UseThemes = False
		Me.TabWizard.ShowTabs = False
		Me.TabWizard.PageBorder = Janus.Windows.UI.Tab.PageBorder.Format
		For Each page As Janus.Windows.UI.Tab.UITabPage In Me.TabWizard.TabPages
			page.PanelFormatStyle.BackColor = col_panel
		Next

		CERPAppearance.Set(Me.gridDocumentTextblocks)

	End Sub

	''' <summary>
	''' MyBase makes this run only the base class load, bypassing this class's OnLoadInternal
	''' override.
	''' </summary>
	Public Sub InvokeLoadInternal()
		MyBase.OnLoadInternal()
	End Sub

	Protected Overrides Sub OnShown(e As EventArgs)
		MyBase.OnShown(e)

		' Refreshes the address control once the form is visible, after load has filled its
		' fields.
		AdrLetter1.UpdateView()
	End Sub

	Protected Overrides Sub OnLoadInternal()
		MyBase.OnLoadInternal()

		If Me.FileStorage IsNot Nothing Then
			If Me.Folder Is Nothing AndAlso Me.FileStorage.RootFolder IsNot Nothing Then
				Me.Folder = Me.FileStorage.RootFolder.Clone
			End If

			UpdateFolderLocation()
		End If

		' The object type is the storage's ObjectType, or "partition#" plus the partition key when
		' that is blank; without FileStorage it stays empty.
		Dim object_type As String = ""
		If Me.FileStorage IsNot Nothing Then
			If Me.FileStorage.ObjectType.Trim.Length > 0 Then
				object_type = Me.FileStorage.ObjectType
			Else
				object_type = "partition#" & Me.FileStorage.PartitionKey
			End If
		End If
		' Single quotes are doubled so the value stays inside the SQL string literal.
		m_do_vl_documenttextblocks = CERPApplication.Instance.ContentDatabase.GetData("Exec cerp_userconf.xsel_valuelist_documenttextblocks '" & object_type.Replace("'", "''") & "'", Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.ConnectionContent, False)
		If mDocTemplateData IsNot Nothing Then
			If m_do_vl_documenttextblocks.GetFirstTableSelect.Length > 0 Then
				Dim documenttextblocks As SortedList(Of String, TextblockField) = New  Generic.SortedList(Of String, TextblockField)
				' Template files lie in "templates documents" under the repository path from the
				' registry (default C:\) and start with the template GUID and an underscore; only
				' the first match is read, and only if it is a Word file.
				Dim doc_template_path As String = CERPRegistry.GetValue("paths", "repository", "C:\").ToString
				doc_template_path = My.Computer.FileSystem.CombinePath(doc_template_path, "templates documents")
				Dim temp_id As String = mDocTemplateData("template_guid").ToString
				Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(doc_template_path, FileIO.SearchOption.SearchTopLevelOnly, temp_id & "_*.*")
				Try
					If files.Count > 0 Then
						Dim item As String = files.Item(0)
						If FileHelper.IsWordFile(item) Then
							Dim wordDoc As New Syncfusion.DocIO.DLS.WordDocument(item)
							' Only the merge field names are needed, so the document is closed
							' right after reading them.
							Dim merge_fields As String() = wordDoc.MailMerge.GetMergeFieldNames
							wordDoc.Close()
							' For each text block the expected field is "textblock_" + object type
							' + "_" + key; type "invoice" and key "intro" give
							' "textblock_invoice_intro". The first exact match ends the inner
							' loop.
							For Each row As DataRow In m_do_vl_documenttextblocks.GetFirstTableSelect
								Dim word_template_textblock = "textblock_" & object_type & "_" & row("textblockkey").ToString
								Dim is_exist As Boolean = False
								For Each merge_field In merge_fields
									Dim sw_file = DocumentManagerBase.ParseFieldOptions(Nothing, merge_field, "word")
									If merge_field = word_template_textblock Then
										Dim textblock As New TextblockField
										' TextblockField is a structure, so an existing entry is
										' read, changed and written back; changing only the local
										' copy would leave the list unchanged.
										If documenttextblocks.ContainsKey(word_template_textblock) = False Then
											textblock.FieldName = word_template_textblock
											textblock.IsDefault = sw_file.Keys.Contains("default")
											documenttextblocks.Add(word_template_textblock, textblock)

										Else
											textblock = documenttextblocks.Item(word_template_textblock)
											textblock.IsDefault = sw_file.Keys.Contains("default")
											documenttextblocks.Item(word_template_textblock) = textblock
										End If


										Exit For
									End If
								Next

							Next

							' The text-block page is added only when at least one block matched,
							' and the start page is selected again so the wizard still opens on
							' its first page.
							If documenttextblocks.Count > 0 Then
								Me.TabWizard.TabPages.Add(Me.TabPageTextBlocks)
								Dim col_panel As System.Drawing.Color = CERPAppearance.GetPanelBackgroundColor(CERPAppearance.RefPanelManager)
								Me.TabPageTextBlocks.PanelFormatStyle.BackColor = col_panel
								Me.TabWizard.SelectedTab = Me.TabPageStart
								With Me.gridDocumentTextblocks
									.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
									.SelectedFormatStyle.ForeColor = Color.Empty
									.SelectedInactiveFormatStyle.ForeColor = Color.Empty
									.SelectedFormatStyle.BackColor = Color.Empty
									.SelectedInactiveFormatStyle.BackColor = Color.Empty
									' The icon column is hidden, "selector" acts as the check box,
									' and the hidden columns keep each block's key and text on its
									' row.
									Dim col As Janus.Windows.GridEX.GridEXColumn = .AddColumn("icon", "", 20, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, , , , Janus.Windows.GridEX.FilterEditType.Combo, False, Janus.Windows.GridEX.InheritableBoolean.True, True, True, )
									col.Width = 20
									col.ColumnType = Janus.Windows.GridEX.ColumnType.Image
									col.Visible = False
									col.Image = My.Resources.png_16_notebook
									col = .AddColumn("selector", "", 100, "", True, True, True, Janus.Windows.GridEX.InheritableBoolean.True, , , , Janus.Windows.GridEX.FilterEditType.Combo, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, )
									col.Width = 20
									col.AllowSize = False
									col.ActAsSelector = True
									.AddColumn("name", "Textblock", 100, "", True, True, True, Janus.Windows.GridEX.InheritableBoolean.True, , , , , True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, )
									col = .AddColumn("id", "beschreibung", 200, "", True, True, True, Janus.Windows.GridEX.InheritableBoolean.True, , , , Janus.Windows.GridEX.FilterEditType.Combo, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, )
									.AddHiddenColumn("textblockkey")
									.AddHiddenColumn("textblock")
									' Every block is listed, matched or not; a block whose field
									' carries the default option starts checked.
									For Each row As DataRow In m_do_vl_documenttextblocks.GetFirstTableSelect
										Dim row_grid As Janus.Windows.GridEX.GridEXRow = .AddItem(New Object() {"", "", row("name").ToString, row("description"), row("textblockkey"), row("textblock")})
										Dim row_textblock As String = "textblock_" & object_type & "_" & row("textblockkey").ToString
										If documenttextblocks.ContainsKey(row_textblock) AndAlso documenttextblocks.Item(row_textblock).IsDefault Then
											row_grid.IsChecked = True
										End If
									Next
									.FilterMode = Janus.Windows.GridEX.FilterMode.None
									.RootTable.SortKeys.Add("name")
								End With

							End If
						End If
					End If
				Catch ex As Exception
					' A read failure only shows a soft error, and loading continues with whatever
					' pages exist.
					ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die Dokumentvorlage konnte nicht vollständig gelesen werden", "Fehler", True)
				End Try
			End If
		End If

		' Ab hier wird das erste unsichtbare Panel bis zum letzten Panel durchgeschalten
		mPageCount = Me.TabWizard.TabPages.Count

		Me.TabWizard.ShowTabs = False

		' With a single page, OK finishes at once, so Back is hidden; OnTimerUpdateTick later sets
		' the button texts by page.
		If mPageCount = 1 Then
			' If only one page, then text is OK Button and is enable
			cmdOK.Text = "OK"
			cmdBack.Hide()
		Else
			cmdOK.Text = "&Weiter >"
			cmdBack.Show()
		End If

		Dim sign_as As String = ""
		' The first row of the user info fills the signer fields; without a row only the system
		' user name is used and sign-as stays empty.
		Using do_info As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.User_GetInfo
			If do_info.Dataset.Tables(0).Rows.Count > 0 Then
				Me.txtLetterSigner.Text = do_info.Dataset.Tables(0).Rows(0)("username").ToString()
				Me.txtLetterSigner_First.Text = do_info.Dataset.Tables(0).Rows(0)("username_first").ToString()
				Me.txtLetterSigner_Position.Text = do_info.Dataset.Tables(0).Rows(0)("userposition").ToString()
				Me.txtLetterSigner_Phone.Text = do_info.Dataset.Tables(0).Rows(0)("userphone").ToString()
				Me.txtLetterSigner_Fax.Text = do_info.Dataset.Tables(0).Rows(0)("userfax").ToString()
				Me.txtLetterSigner_Cellphone.Text = do_info.Dataset.Tables(0).Rows(0)("usercellphone").ToString()
				Me.txtLetterSigner_Mail.Text = do_info.Dataset.Tables(0).Rows(0)("usermail").ToString()
				sign_as = do_info.Dataset.Tables(0).Rows(0)("user_signas").ToString()
			Else
				Me.txtLetterSigner.Text = CERPApplication.Instance.UserInfo.UserSystemName
				Me.txtLetterSigner_First.Text = ""
				Me.txtLetterSigner_Position.Text = ""
				Me.txtLetterSigner_Phone.Text = ""
				Me.txtLetterSigner_Cellphone.Text = ""
				Me.txtLetterSigner_Fax.Text = ""
				Me.txtLetterSigner_Mail.Text = ""
				sign_as = ""
			End If
		End Using

		' Entries read "Sorter. type name (address name)", with "Adresse" standing in for an empty
		' type name; Sorter 2, type "Rechnung", name "Zentrale" gives "2. Rechnung (Zentrale)".
		' Each item's value is the Addresses key, and AddressTypeName must not be Nothing because
		' its Length is read.
		cmbLetterAddress.Items.Clear()
		For Each adress_key In Addresses.Keys
			Dim adr = Addresses.Item(adress_key)
			Dim adr_name = If(adr.AddressTypeName.Length > 0, adr.AddressTypeName, "Adresse")
			Dim adr_text_key As String = adr.Sorter.ToString & ". " & adr_name
			If adr.AddressName.Trim.Length > 0 Then
				adr_text_key &= " (" & adr.AddressName.Trim & ")"
			End If
			cmbLetterAddress.Items.Add(adr_text_key, adress_key)

		Next
		' Selecting CurrentAddressNumber 0 matches no entry, because no address has key 0.
		cmbLetterAddress.SelectedValue = Me.CurrentAddressNumber

		Dim show_letter_ex_address_recipient As Boolean = False
		cmbLetterExAddress.Items.Clear()
		' The extended combo prefixes AddressTypePrefix and " - ". Any address whose ObjectID
		' differs from Obj.ID enables the first two recipient choices; addresses from the obsolete
		' overload carry ObjectID 0.
		For Each adress_key In Addresses.Keys
			Dim adr = Addresses.Item(adress_key)
			Dim adr_name = If(adr.AddressTypeName.Length > 0, adr.AddressTypeName, "Adresse")
			Dim adr_text_key As String = adr.Sorter.ToString & ". " & adr_name
			If adr.AddressName.Trim.Length > 0 Then
				adr_text_key &= " (" & adr.AddressName.Trim & ")"
			End If
			adr_text_key = adr.AddressTypePrefix & " - " & adr_text_key
			cmbLetterExAddress.Items.Add(adr_text_key, adress_key)
			If adr.ObjectID <> Me.Obj.ID Then
				show_letter_ex_address_recipient = True
			End If

		Next
		cmbLetterExAddress.SelectedValue = Me.CurrentAddressNumber
		If show_letter_ex_address_recipient = True Then
			cmbLetterExRecipient.Items.Add(Me.LetterExRecipient1Text, 1)
			cmbLetterExRecipient.Items.Add(Me.LetterExRecipient2Text, 2)
		End If
		cmbLetterExRecipient.Items.Add(Me.LetterExRecipient3Text, 3)
		cmbLetterExRecipient.SelectedIndex = Me.LetterExRecipientSelectedIndex
		' Hook called once the recipient combo is filled and its index set.
		OnLetterExRecipientInit()

		Try
			' The address box gets fixed rows, V1 to V3 for note lines and A1 to A6 for address
			' lines; any exception while building them is swallowed.
			With Me.gridLetterExAddressBox
				.FilterMode = Janus.Windows.GridEX.FilterMode.None
				.SelectedFormatStyle.BackColor = Color.Empty
				.SelectedInactiveFormatStyle.BackColor = Color.Empty
				.ClearItems()

				Dim newitem As Janus.Windows.GridEX.GridEXRow = .AddItem(New String() {"V1"})
				newitem.Cells("number").ToolTipText = "Vermerke Zeile 1"
				newitem = .AddItem(New String() {"V2"})
				newitem.Cells("number").ToolTipText = "Vermerke Zeile 2"
				newitem = .AddItem(New String() {"V3"})
				newitem.Cells("number").ToolTipText = "Vermerke Zeile 3"
				newitem = .AddItem(New String() {"A1"})
				newitem.Cells("number").ToolTipText = "Anschrift Zeile 1"
				newitem = .AddItem(New String() {"A2"})
				newitem.Cells("number").ToolTipText = "Anschrift Zeile 2"
				newitem = .AddItem(New String() {"A3"})
				newitem.Cells("number").ToolTipText = "Anschrift Zeile 3"
				newitem = .AddItem(New String() {"A4"})
				newitem.Cells("number").ToolTipText = "Anschrift Zeile 4"
				newitem = .AddItem(New String() {"A5"})
				newitem.Cells("number").ToolTipText = "Anschrift Zeile 5"
				newitem = .AddItem(New String() {"A6"})
				newitem.Cells("number").ToolTipText = "Anschrift Zeile 6"


			End With
		Catch ex As Exception
		End Try
		' "Kein Vermerk" with value "none" is the first entry, and index 0 preselects it.
		cmbLetterExAddressNotes.Items.Add("Kein Vermerk", "none")
		For Each row As DataRow In CERPApplication.Instance.ValueList("AddressNotes").GetFirstTableSelect
			cmbLetterExAddressNotes.Items.Add(row("name").ToString, row("addressnotekey").ToString)

		Next
		cmbLetterExAddressNotes.SelectedIndex = 0

		For Each row As DataRow In CERPApplication.Instance.ValueList("signas").Dataset.Tables(0).Select
			Me.cmbSignAs.Items.Add(row("signas").ToString)
		Next
		Me.cmbSignAs.Text = sign_as

		' These run only after every combo is filled, because they read the combos and signer
		' fields.
		UpdateSigner()
		UpdateAddressView()
		UpdateLetterEx()

		If mDocTemplateData IsNot Nothing Then
			Me.txtDocumentTemplateName.Text = mDocTemplateData("template_name").ToString
		End If

		' The document date defaults to the current date and time.
		Me.cmbDocumentDate.Value = Now
	End Sub

	''' <summary>
	''' Empty hook for subclasses, run after the recipient combo is filled.
	''' </summary>
	Protected Overridable Sub OnLetterExRecipientInit()

	End Sub

	''' <summary>
	''' Empty hook for rebuilding the extended address; load calls it, and so do recipient, address
	''' and note changes outside loading.
	''' </summary>
	Protected Overridable Sub UpdateLetterEx()

	End Sub

	''' <summary>
	''' Key into Addresses, where 0 means none; CurrentAddress throws KeyNotFoundException for a
	''' number that was never registered.
	''' </summary>
	Public Property CurrentAddressNumber As Integer = 0

	Public ReadOnly Property CurrentAddress As Address
		Get
			Return Addresses.Item(CurrentAddressNumber)
		End Get
	End Property

	Protected Sub UpdateAddressView()
		' The combo's selected value replaces the current number; 0 means no address is chosen,
		' and the view is left as it is.
		CurrentAddressNumber = CInt(cmbLetterAddress.SelectedValue)
		If CurrentAddressNumber = 0 Then
			Exit Sub
		End If

		Dim adr As Address = Addresses.Item(CurrentAddressNumber)
		' Only postal fields go into the address control; the name fields are not shown there.
		With AdrLetter1
			.Street.Text = adr.Street
			.CoStreet.Text = adr.CoStreet
			.Co.Text = adr.Co
			.ZipCode.Text = adr.ZipCode
			.Town.Text = adr.City
			.State.Text = adr.State
			.Country.Text = adr.Country
		End With
		AdrLetter1.UpdateView()

	End Sub

	''' <summary>
	''' Builds the signer summary, for example first "F", name "N" and position "P" give "F N (P)";
	''' with no first name the trimmed name stands alone, and an empty position adds no brackets.
	''' </summary>
	Protected Sub UpdateSigner()
		Dim signer As String = Me.txtLetterSigner.Text
		If Me.txtLetterSigner_First.Text.Trim <> "" Then
			signer = (Me.txtLetterSigner_First.Text.Trim & " " & signer).Trim
		End If
		If Me.txtLetterSigner_Position.Text.Trim.Length > 0 Then
			signer = signer & " (" & Me.txtLetterSigner_Position.Text.Trim & ")"
		End If
		Me.txtSigner.Text = signer
	End Sub

	''' <summary>
	''' Backslashes in the friendly path become " ‣ " for display, so "A\B" shows as "A ‣ B".
	''' </summary>
	Protected Sub UpdateFolderLocation()
		If Me.Folder Is Nothing Then
			Me.PanelFolder.Hide()
		Else
			Me.PanelFolder.Show()
			Me.txtFolder.Text = Me.Folder.FriendlyPath.Replace("\", " ‣ ")
		End If
	End Sub

	''' <summary>
	''' Uses the same numbering as the other overload but leaves Number, ObjectType, ObjectID,
	''' ObjectDataRow, AddressTypePrefix and Division at their defaults, and returns the number as
	''' Object. Count + 1 yields unused keys only while no address is removed; a repeated key makes
	''' Add throw.
	''' </summary>
	<Obsolete("This method is deprecated, use other parameters instead.")>
	Public Function RegisterAddress(ByVal id As Integer, ByVal addresstype As String, ByVal addresstypename As String, ByVal sorter As Integer, ByVal addressname As String, ByVal name As String, ByVal name2 As String, ByVal street As String, ByVal costreet As String, ByVal co As String, ByVal zipcode As String, ByVal City As String, ByVal state As String, ByVal country As String) As Object
		Dim adrnumber As Integer = Addresses.Count + 1
		Dim adr As Address
		adr = New Address
		adr.ID = id
		adr.Sorter = sorter
		adr.AddressType = addresstype
		adr.AddressTypeName = addresstypename
		adr.AddressName = addressname
		adr.Name = name
		adr.Name2 = name2
		adr.Street = street
		adr.CoStreet = costreet
		adr.Co = co
		adr.ZipCode = zipcode
		adr.City = City
		adr.State = state
		adr.Country = country
		Addresses.Add(adrnumber, adr)
		Return adrnumber
	End Function

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		OnOKClick()
	End Sub
	Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click
		OnBackClick()
	End Sub

	Private Sub txtSigner_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSigner.ButtonClick
		' The floating signer window is placed over txtSigner at the same width and reaches to 10
		' pixels above the dialog's bottom; values are copied in, copied back only on OK, and then
		' the summary is rebuilt.
		Using win As New WinFloatingSigner()
		win.StartPosition = FormStartPosition.Manual
		win.Width = Me.txtSigner.Width
		win.Left = Me.TabPageStart.PointToScreen(Me.txtSigner.Location).X
		win.Top = Me.TabPageStart.PointToScreen(Me.txtSigner.Location).Y
		win.Height = Me.Height - win.Top() + Me.Top - 10


		win.txtLetterSigner.Text = Me.txtLetterSigner.Text
		win.txtLetterSigner_First.Text = Me.txtLetterSigner_First.Text
		win.txtLetterSigner_Mail.Text = Me.txtLetterSigner_Mail.Text
		win.txtLetterSigner_Phone.Text = Me.txtLetterSigner_Phone.Text
		win.txtLetterSigner_Position.Text = Me.txtLetterSigner_Position.Text
		win.txtLetterSigner_Title.Text = Me.txtLetterSigner_Title.Text
		win.txtLetterSigner_Cellphone.Text = Me.txtLetterSigner_Cellphone.Text
		win.txtLetterSigner_Fax.Text = Me.txtLetterSigner_Fax.Text
		If win.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			Me.txtLetterSigner.Text = win.txtLetterSigner.Text
			Me.txtLetterSigner_First.Text = win.txtLetterSigner_First.Text
			Me.txtLetterSigner_Mail.Text = win.txtLetterSigner_Mail.Text
			Me.txtLetterSigner_Phone.Text = win.txtLetterSigner_Phone.Text
			Me.txtLetterSigner_Position.Text = win.txtLetterSigner_Position.Text
			Me.txtLetterSigner_Title.Text = win.txtLetterSigner_Title.Text
			Me.txtLetterSigner_Cellphone.Text = win.txtLetterSigner_Cellphone.Text
			Me.txtLetterSigner_Fax.Text = win.txtLetterSigner_Fax.Text
			UpdateSigner()
		End If
		End Using

	End Sub

	Protected Overridable Sub OnOKClick()
		' With the last page, we process the executing procedure
		If mPageCurrent = 0 Then
			' The duplicate-name check runs only on the first page and only for storages that
			' allow shell file operations; an existing file keeps the wizard on that page.
			If Me.FileStorage IsNot Nothing AndAlso Me.FileStorage.CanShellFileOperations Then
				Dim target As String = mDocTargetPath
				If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(target, Me.txtDocumentFileName.Text)) Then
					LibSystem.MessageBox.Show("Eine Datei mit diesem Namen ist bereits vorhanden." & vbCrLf & "Bitte wählen Sie einen anderen Namen für das neue Dokument aus.", MsgBoxStyle.Exclamation, "Dokument erstellen", Nothing)
					Exit Sub
				End If
			End If
		End If
		' With three pages (indices 0, 1 and 2), OK on index 2 closes with DialogResult OK, while
		' on index 0 or 1 it selects the next page.
		If mPageCurrent = mPageCount - 1 Then
			Me.DialogResult = Windows.Forms.DialogResult.OK
			Me.Close()
			mClosing = True
		Else
			If mPageCurrent > mPageCount - 1 Then
				System.Diagnostics.Debug.Fail("PageCurrent kann nicht größer/gleich als PageCount-1 werden")
			Else
				mPageCurrent += 1
				Me.TabWizard.SelectedIndex = mPageCurrent
			End If
		End If
	End Sub

	''' <summary>
	''' Back never goes below page 0 and reselects the current page even there.
	''' </summary>
	Protected Overridable Sub OnBackClick()
		If mPageCurrent > 0 Then
			mPageCurrent -= 1
		End If
		Me.TabWizard.SelectedIndex = mPageCurrent
	End Sub

	''' <summary>
	''' Numbering works as in the obsolete overload, but Number is stored as well, so each Address
	''' copy knows its own key.
	''' </summary>
	Public Function RegisterAddress(ByVal prefix As String, ByVal objecttype As String, ByVal objectid As Integer, ByVal objectdatarow As System.Data.DataRow, ByVal id As Integer, ByVal addresstype As String, ByVal addresstypename As String, ByVal sorter As Integer, ByVal addressname As String, ByVal name As String, ByVal name2 As String, ByVal street As String, ByVal costreet As String, ByVal co As String, ByVal zipcode As String, ByVal City As String, ByVal state As String, ByVal country As String, ByVal division As String) As Integer
		Dim adrnumber As Integer = Addresses.Count + 1
		Dim adr As Address
		adr = New Address
		adr.Number = adrnumber
		adr.ObjectType = objecttype
		adr.ObjectID = objectid
		adr.ObjectDataRow = objectdatarow
		adr.ID = id
		adr.Sorter = sorter
		adr.AddressType = addresstype
		adr.AddressTypeName = addresstypename
		adr.AddressName = addressname
		adr.AddressTypePrefix = prefix
		adr.Name = name
		adr.Name2 = name2
		adr.Street = street
		adr.CoStreet = costreet
		adr.Co = co
		adr.ZipCode = zipcode
		adr.City = City
		adr.State = state
		adr.Country = country
		adr.Division = division
		Addresses.Add(adrnumber, adr)
		Return adrnumber
	End Function

	Private Sub TimerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
		' Button state is refreshed on each tick through the overridable hook.
		OnTimerUpdateTick()
	End Sub

	Private Sub cmbLetterAddress_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLetterAddress.SelectedValueChanged
		' Changes are ignored while m_isloading is set, so filling the combo does not trigger
		' updates; load calls UpdateAddressView itself afterwards.
		If m_isloading Then
			Exit Sub
		End If

		UpdateAddressView()
	End Sub

	Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
		MyBase.OnFormClosed(e)
		' The value list is released after the base close handling.
		Quavitix.CERP.LibSystem.Memory.DisposeObject(m_do_vl_documenttextblocks)
	End Sub

	''' <summary>
	''' Back is enabled only past the first page, and OK reads "Fertigstellen" on the last page and
	''' "Weiter &gt;" elsewhere; with a single page, a tick replaces the "OK" text set at load.
	''' </summary>
	Protected Overridable Sub OnTimerUpdateTick()
		If mPageCurrent > 0 Then
			Me.cmdBack.Enabled = True
		Else
			Me.cmdBack.Enabled = False
		End If
		If mPageCurrent = mPageCount - 1 Then
			Me.cmdOK.Text = "&Fertigstellen"
		Else
			Me.cmdOK.Text = "&Weiter >"
		End If
	End Sub


	Private Sub cmbLetterExRecipient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLetterExRecipient.SelectedIndexChanged
		' Recipient, address and note changes rebuild the extended address only outside loading.
		If m_isloading Then
			Exit Sub
		End If
		UpdateLetterEx()
	End Sub

	Private Sub cmbLetterExAddress_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLetterExAddress.SelectedIndexChanged
		If m_isloading Then
			Exit Sub
		End If
		UpdateLetterEx()
	End Sub

	Private Sub cmbAddressNotes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLetterExAddressNotes.SelectedIndexChanged
		If m_isloading Then
			Exit Sub
		End If
		UpdateLetterEx()
	End Sub

	Private Sub gridLetterExAddressBox_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridLetterExAddressBox.FormattingRow
		If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
			' The first three record rows, the note lines V1 to V3, get the "textgray" style.
			If e.Row.Position < 3 Then
				e.Row.RowStyle = Me.gridLetterExAddressBox.FormatStyles("textgray")
			End If
		End If
	End Sub

	Private Sub txtFolder_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFolder.ButtonClick
		OnFolderSelect()
	End Sub

	Protected Overridable Sub OnFolderSelect()
		' By default the folder cannot be changed, and only a warning is shown; subclasses
		' override this to offer a choice.
		LibSystem.MessageBox.ShowWarning("Es kann kein anderer Ordner ausgewählt werden.", "Warnung", Nothing)
	End Sub

	Private Sub UiRadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles radioPreview.CheckedChanged

		' Only radioPreview's change is handled, and UpdatePreviewState decides by whether
		' radioDocument is checked.
		UpdatePreviewState()
	End Sub

	Private Sub UpdatePreviewState()
		' File name, folder, open-after-creation and workflow options apply only when a document
		' is created, so they are disabled otherwise.
		If Me.radioDocument.Checked Then
			Me.chkOpenAfterCreation.Enabled = True
			Me.chkShowWorkflowOptions.Enabled = True
			Me.txtDocumentFileName.Enabled = True
			Me.txtFolder.Enabled = True
		Else
			Me.chkOpenAfterCreation.Enabled = False
			Me.chkShowWorkflowOptions.Enabled = False
			Me.txtDocumentFileName.Enabled = False
			Me.txtFolder.Enabled = False
		End If
	End Sub

	Private Sub radioPreview_DoubleClick(sender As Object, e As EventArgs) Handles radioPreview.DoubleClick
		' Double-clicking an output option acts like pressing OK.
		cmdOK.PerformClick()
	End Sub
	Private Sub radioDocument_DoubleClick(sender As Object, e As EventArgs) Handles radioDocument.DoubleClick
		cmdOK.PerformClick()
	End Sub
End Class

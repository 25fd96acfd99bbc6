' Base dialog for a multi-page wizard that collects the values needed to build a document from a
' template and chooses the filestorage folder the document is stored in. On load it keeps every
' designer tab page in a keyed list, clears the tab control, and re-adds only the pages whose key
' matches a prefix of a document option, with the common page always last. m_currentpage and
' m_pagecount drive the Back and Next buttons. On the last page, Next calls the overridable
' GetWizardData, which writes control values into the document as fields. UpdateTargetFolder runs
' again after every change to the folder, the check-in box or the date postfix, comparing the
' current folder with the routing target to either suggest it or enforce it.
Imports Quavitix.CERP.LibFilestorage.SqlDataLayer
Imports Quavitix.CERP.LibFilestorage.FilestorageDataProvider
Imports Quavitix.CERP.LibControls.AddressSelect
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem.DataClasses

''' <summary>
''' Callers must set Document before the form loads, because OnLoad reads m_document without a null
''' check. FilestorageDataProvider and the routing properties are optional. Subclasses extend
''' GetWizardData to read their own pages.
''' </summary>
Public Class WinDocumentManagerWizardBase
    Inherits Quavitix.CERP.LibSystem.CERPDialog

    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Private Shared Function DestroyIcon(ByVal handle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Frees the native icon handle through user32 DestroyIcon, then disposes the managed Icon
    ''' object. OnLoad calls this right after the bitmap for the picture box has been created.
    ''' </summary>
    Private Shared Sub DestroyIconOwn(ByRef ic As Icon)
        DestroyIcon(ic.Handle)
        If Not (ic Is Nothing) Then ic.Dispose()
    End Sub

    Property OwnerObjectType As String
    Property OwnerObjectId As Integer

    ''' <summary>
    ''' Runs on OK and on Cancel alike, so the provider handed in through FilestorageDataProvider
    ''' has been disposed once the dialog closes. GetWizardData is called before Close, so it still
    ''' sees live providers.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

        If Not m_fsdp Is Nothing Then m_fsdp.Dispose()
        If Not m_fsdpBreadcrumb Is Nothing Then m_fsdpBreadcrumb.Dispose()
    End Sub


    ''' <summary>
    ''' This is an index, not a count: it is set to TabPages.Count - 1 in OnLoad, so three visible
    ''' pages give 2.
    ''' </summary>
    Protected m_pagecount As Integer                          '// counts all pages and contains the number of the last page
    Protected m_currentpage As Integer = 0                    '// holds the index of the current page
    ''' <summary>
    ''' Set while Back or Next change SelectedIndex, so Tab_SelectedTabChanged does not overwrite
    ''' m_currentpage with an intermediate value.
    ''' </summary>
    Protected m_istabchanging As Boolean = False
    Protected m_document As DocumentManagerDocument
    Protected m_address As Integer = 0
    Protected m_staffAddress As Integer = 0
    Protected m_clientAddress As Integer = 0
    ''' <summary>
    ''' Keyed by UITabPage.Key. It keeps every designer page even after the pages are cleared from
    ''' the tab control, so OnLoad can add them back one at a time by option.
    ''' </summary>
    Protected m_tabpages As New SortedList(Of String, Janus.Windows.UI.Tab.UITabPage)
    Protected m_fileicon As New FileIcon()

    Protected m_fsdp As FilestorageDataProvider                 '// holds the target folder for the document
    Protected m_fsdpBreadcrumb As FilestorageDataProvider       '// holds the breadcrumb data provider
    Protected m_isrouted As Boolean = False
    Protected m_isroutedForced As Boolean = False
    ''' <summary>
    ''' The routed folder element. UpdateTargetFolder compares it with the current folder by GUID.
    ''' </summary>
    Protected m_felRouted As FilestorageDataProvider.FilestorageElement = Nothing
    Protected m_filenameWithoutDate As String                   '//used to remove/restore the creation date in the filename

    Public Property Document() As DocumentManagerDocument
        Get
            Return m_document
        End Get
        Set(value As DocumentManagerDocument)
            m_document = value
        End Set
    End Property

    ''' <summary>
    ''' The setter disposes the previous provider and the breadcrumb provider before storing the new
    ''' one.
    ''' </summary>
    Public Property FilestorageDataProvider() As FilestorageDataProvider
        Get
            Return m_fsdp
        End Get
        Set(value As FilestorageDataProvider)
            If Not m_fsdp Is Nothing Then m_fsdp.Dispose()
            If Not m_fsdpBreadcrumb Is Nothing Then m_fsdpBreadcrumb.Dispose()
            m_fsdp = value
        End Set
    End Property

    Public Property IsRouted() As Boolean
        Get
            Return m_isrouted
        End Get
        Set(value As Boolean)
            m_isrouted = value
        End Set
    End Property

    ''' <summary>
    ''' Routing only applies when IsRouted is True. Adding IsRoutedForced makes the routed folder
    ''' mandatory instead of just suggested.
    ''' </summary>
    Public Property IsRoutedForced() As Boolean
        Get
            Return m_isroutedForced
        End Get
        Set(value As Boolean)
            m_isroutedForced = value
        End Set
    End Property

    Public Property RoutingTarget() As FilestorageDataProvider.FilestorageElement
        Get
            Return m_felRouted
        End Get
        Set(value As FilestorageDataProvider.FilestorageElement)
            m_felRouted = value
        End Set
    End Property

    Public Sub New()
        m_filenameWithoutDate = ""
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)

    End Sub

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        If Not Me.DesignMode Then

            ' The keys document_filetype, document_name, document_filename and document_isTemp
            ' must all be present in Data.
            Dim filetype As String = m_document.Data("document_filetype").ToString()


            Dim fileicon As Icon = m_fileicon.GetIcon(filetype)

            Me.picDocType.Image = fileicon.ToBitmap()
            DestroyIconOwn(fileicon)
            Me.lblDocName.Text = m_document.Data("document_name").ToString()

            '// Fill DOC for FILENAME
            '// First we collect all possible tabs/data collections

            For Each c As Control In Me.Tab.TabPages
                ' Only UITabPage children are collected. If two pages share a key, the first one
                ' is kept.
                If TypeOf c Is Janus.Windows.UI.Tab.UITabPage Then
                    If Not m_tabpages.ContainsKey(CType(c, Janus.Windows.UI.Tab.UITabPage).Key) Then
                        m_tabpages.Add(CType(c, Janus.Windows.UI.Tab.UITabPage).Key, CType(c, Janus.Windows.UI.Tab.UITabPage))
                    End If
                End If
            Next

            '// Then we remove all tabs, ...
            Me.Tab.TabPages.Clear()

            '// ... and add only the needed tabs/datacollections

            For Each c As String In m_document.Options
                ' Options map to tab keys by the text before the first underscore. For example,
                ' "letter_address" selects the page keyed "letter", while an option with no
                ' underscore is used whole. The IndexOf check means several options with the same
                ' prefix add the page only once.
                If c.Contains("_") Then
                    c = c.Substring(0, c.IndexOf("_"))
                End If

                If m_tabpages.ContainsKey(c) AndAlso Me.Tab.TabPages.IndexOf(m_tabpages(c)) < 0 Then
                    Me.Tab.TabPages.Add(m_tabpages(c))
                End If

            Next

            '//always add the common fields page

            Me.Tab.TabPages.Add(Me.TabPageCommon)

            '// set letter_date to today
            Me.cmbLetterDate.Value = Date.Today

            '// Set the 'common filename' control to intial filename
            Me.txtCommonFilename.Text = m_document.Data("document_filename").ToString()

            '// Load target folder data provider 
            Me.fb.CanSelectItem = False

            ' Without a provider there is no folder to show. UpdateTargetFolder would also return
            ' early in this case.
            If m_fsdp Is Nothing Then

                Me.txtCommonFolder.Text = ""
                Me.txtCommonFolder.Enabled = False
            Else
                '// There is at least one filestorage location available for this object
                '// Show initial data and breadcrumbs

                fb.FilestorageDataProvider = m_fsdp
                ' Runs before the temporary-document block below. If that block unchecks check-in,
                ' the CheckedChanged handler runs UpdateTargetFolder again with the new state.
                UpdateTargetFolder()
            End If

            '// create a new pagecount
            m_pagecount = Me.Tab.TabPages.Count - 1


            '// Set the current page to the *FIRST* page

            Me.Tab.SelectedIndex = 0


            '//A temporary document is always CHECKED OUT and opened automatically
            If CBool(m_document.Data("document_isTemp")) = True Then
                ' This fires chkActionCheckin_CheckedChanged only if the box was checked before.
                ' That handler disables the folder and filename controls and turns off the date
                ' postfix.
                Me.chkActionCheckin.Checked = False
                Me.chkActionOpen.Checked = True
            End If

            ' Sets Back and the Next caption for page 0.
            UpdateState()

        End If
    End Sub

    ''' <summary>
    ''' Back is disabled on the first page. Next reads "Weiter" before the last page and
    ''' "Fertigstellen" on it. For example, with m_pagecount 2, pages 0 and 1 show "Weiter" and page
    ''' 2 shows "Fertigstellen".
    ''' </summary>
    Protected Sub UpdateState()
        '// Change state of buttons 
        If m_currentpage = 0 Then
            '// first page
            cmdBack.Enabled = False
        Else
            cmdBack.Enabled = True
        End If

        If m_currentpage < m_pagecount Then
            cmdNext.Text = "&Weiter >>"
        Else
            cmdNext.Text = "Fertigstellen"
        End If
    End Sub

    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click
        m_istabchanging = True
        If m_currentpage > 0 Then
            m_currentpage -= 1
        End If

        '// show the newly selected page 
        Me.Tab.SelectedIndex = m_currentpage
        UpdateState()
        m_istabchanging = False
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        m_istabchanging = True
        ' On the last page, DialogResult is set to OK first, then the data is collected, then
        ' Close runs OnClosing, which disposes the providers. That order keeps the collection step
        ' ahead of disposal.
        If m_currentpage < m_pagecount Then
            m_currentpage += 1

            '// show the newly selected page 
            Me.Tab.SelectedIndex = m_currentpage
            UpdateState()

        Else
            '// close the window and collect all the data
            Me.DialogResult = Windows.Forms.DialogResult.OK
            GetWizardData()
            Me.Close()

        End If

        m_istabchanging = False
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        '// close without collecting the data
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A direct click on a tab jumps m_currentpage to that tab, so the buttons follow the user's
    ''' choice.
    ''' </summary>
    Private Sub Tab_SelectedTabChanged(sender As Object, e As Janus.Windows.UI.Tab.TabEventArgs) Handles Tab.SelectedTabChanged
        If (Not m_istabchanging) Then
            m_currentpage = Me.Tab.SelectedIndex
            UpdateState()
        End If

    End Sub

    ''' <summary>
    ''' Removes the page from the visible tabs only. It stays in m_tabpages.
    ''' </summary>
    Public Sub RemoveTab(ByVal t As Janus.Windows.UI.Tab.UITabPage)
        Me.Tab.TabPages.Remove(t)
    End Sub

    ''' <summary>
    ''' Only pages still in the tab control contribute fields. Common values are trimmed, letter
    ''' values are taken as typed, and the letter date becomes a short date string in the current
    ''' culture.
    ''' </summary>
    Protected Overridable Sub GetWizardData()
        '//collect the tab data here

        For Each page As Janus.Windows.UI.Tab.UITabPage In Me.Tab.TabPages
            Select Case page.Key
                Case "common"
                    m_document.AddField("user_title", Me.txtUserTitle.Text.Trim, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("user_firstname", Me.txtUserFirstname.Text.Trim, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("user_lastname", Me.txtUserLastname.Text.Trim, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("user_position", Me.txtUserPosition.Text.Trim, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("document_filename", Me.txtCommonFilename.Text.Trim, "", DataField.GroupKeyEnum.None, False)

                Case "letter"
                    m_document.AddField("address_coname", Me.LetterAddressSelect.CurrentAddressField.txtAddress1Coname.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("address_street", Me.LetterAddressSelect.CurrentAddressField.txtAddress1Street.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("address_zipcode", Me.LetterAddressSelect.CurrentAddressField.txtAddress1ZipCode.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("address_city", Me.LetterAddressSelect.CurrentAddressField.txtAddress1City.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("address_country", Me.LetterAddressSelect.CurrentAddressField.txtAddress1Country.TextBox.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("letter_salutation", Me.txtLetterSalutation.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("letter_subject", Me.txtLetterSubject.Text, "", DataField.GroupKeyEnum.None, False)
                    m_document.AddField("letter_date", Me.cmbLetterDate.Value.ToShortDateString, "", DataField.GroupKeyEnum.None, False)

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Saves the current folder GUID before the selection dialog can move the provider. On any
    ''' result other than OK the GUID is restored, so a cancelled pick leaves the target unchanged.
    ''' </summary>
    Private Sub cmdSelectTargetPath_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelectTargetPath.Click
        If m_fsdp Is Nothing Then
            Return
        End If

        Using w As New WinFilestorageSelectFolder()
            Dim currentGuid As String = m_fsdp.FolderGuidCurrent

            w.FilestorageDataProvider = m_fsdp

            If w.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                m_fsdp.FolderGuidCurrent = currentGuid
                Return
            End If

            UpdateTargetFolder()

        End Using
    End Sub

    Protected Sub UpdateTargetFolder()
        If m_fsdp Is Nothing Then
            Return
        End If

        fb.ReloadData(False)
        ' The string from the provider's default indexer with False is what the folder box shows
        ' as the path.
        txtCommonFolder.Text = m_fsdp(False)

        If chkActionCheckin.Checked Then
            ' In suggested (non-forced) routing, if the user's folder differs from the target, the
            ' code switches briefly to the routed GUID to read its path, then switches back. The
            ' user's choice stays in place and a hint with the target path and a link is shown.
            If m_isrouted AndAlso (Not m_isroutedForced) AndAlso Not m_felRouted Is Nothing Then
                If Not m_fsdp.FolderGuidCurrent = m_felRouted.GUID Then
                    Dim currentFolder As FilestorageDataProvider.FilestorageElement = m_fsdp.FolderCurrent

                    m_fsdp.FolderGuidCurrent = m_felRouted.GUID
                    Dim targetFolderPath As String = m_fsdp(False)

                    m_fsdp.FolderGuidCurrent = currentFolder.GUID

                    lblRoutingInfo.Description = "Der Zielordner entspricht nicht der Vorgabe. Dokumente, die auf dieser Dokumentenvorlage basieren, sollten im Ordner '" & targetFolderPath & "' abgelegt werden."

                    linkUseRoutingTarget.Show()
                    lblRoutingInfo.Show()

                Else
                    linkUseRoutingTarget.Hide()
                    lblRoutingInfo.Hide()

                End If

            ElseIf (m_isrouted And m_isroutedForced) Then
                m_fsdp.FolderGuidCurrent = m_felRouted.GUID
                txtCommonFolder.Text = m_fsdp(False)

                txtCommonFolder.Enabled = False

                lblRoutingInfo.Description = "Für diese Dokumentenvorlage ist ein Zielordner vorgegeben. Dokumente, die auf dieser Vorlage basieren, werden grundsätzlich im oben angegebenen Ordner erstellt."
                lblRoutingInfo.Show()

            End If

        Else
            ' Without check-in nothing is stored, so any routing hint is hidden.
            linkUseRoutingTarget.Hide()
            lblRoutingInfo.Hide()

        End If

    End Sub

    ''' <summary>
    ''' Applies the routed folder. The following UpdateTargetFolder then finds matching GUIDs and
    ''' hides the hint and link.
    ''' </summary>
    Private Sub linkUseRoutingTarget_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkUseRoutingTarget.LinkClicked
        If Not m_felRouted Is Nothing Then
            m_fsdp.FolderGuidCurrent = m_felRouted.GUID
            txtCommonFolder.Text = m_fsdp(False)

            UpdateTargetFolder()
        End If

    End Sub
    ''' <summary>
    ''' A document that is not checked in must be opened, so Open is forced on and locked. The date
    ''' postfix is switched off, which also strips it from the filename through its own handler.
    ''' </summary>
    Private Sub chkActionCheckin_CheckedChanged(sender As Object, e As EventArgs) Handles chkActionCheckin.CheckedChanged
        If chkActionCheckin.Checked Then
            fb.Enabled = True
            txtCommonFilename.Enabled = True
            cmdSelectTargetPath.Enabled = True
            chkActionOpen.Enabled = True
            chkAppendCurrentDate.Enabled = True
        Else
            fb.Enabled = False
            txtCommonFilename.Enabled = False
            cmdSelectTargetPath.Enabled = False
            chkActionOpen.Enabled = False
            chkActionOpen.Checked = True
            chkAppendCurrentDate.Checked = False
            chkAppendCurrentDate.Enabled = False
        End If

        UpdateTargetFolder()
    End Sub

    Private Sub chkAppendCurrentDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAppendCurrentDate.CheckedChanged
        Dim strDatePostfix As String

        ' Postfix is "_" plus today's short date in the application culture, with every non-digit
        ' turned into an underscore. A pattern "dd.MM.yyyy" becomes "_dd_MM_yyyy", so the name gets no extra
        ' dots.
        strDatePostfix = "_" & Date.Now.ToString("d", My.Application.Culture)

        strDatePostfix = "_" & System.Text.RegularExpressions.Regex.Replace(strDatePostfix.Substring(1), "[^0-9]", "_")


        ' The postfix goes before the last dot, so "report.docx" becomes "report_dd_MM_yyyy.docx"
        ' in the pattern above. A name without a dot is left unchanged.
        If chkAppendCurrentDate.Checked Then
            If txtCommonFilename.Text.Contains(".") Then
                txtCommonFilename.Text = txtCommonFilename.Text.Insert(txtCommonFilename.Text.LastIndexOf("."), strDatePostfix)
            End If
        Else
            ' Removes today's postfix wherever it appears. A postfix built on a different day, or
            ' in another culture, will not match and stays in the name.
            txtCommonFilename.Text = txtCommonFilename.Text.Replace(strDatePostfix, "")
        End If

        ' Keeps the routing hint consistent after the filename changes.
        UpdateTargetFolder()

    End Sub

End Class

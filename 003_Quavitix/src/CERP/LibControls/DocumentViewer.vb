' A document viewer control that shows a PDF, an RTF document or a "no file" panel, one at a time,
' and lists registered documents in a drop-down. SetDisplayMode is the one place that swaps the
' three panes, and LoadDocument calls it after or around loading the file. Selecting a drop-down
' entry, whether by the user or by LoadRegisteredDocument, raises RequestDocument with that
' entry's key and leaves the loading to the handler. Reset and ClearRegisteredDocuments empty both
' the drop-down and the registered data, which are kept side by side by key.
Imports Quavitix.CERP.LibSystem

Imports TXTextControl

Namespace CERP.LibControls
Public Class DocumentViewer
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    ''' <summary>
    ''' The values match those of DisplayModes: PDF is ShowPDF and RTF is ShowRTF.
    ''' </summary>
    Public Enum DocumentTypes
        PDF = 1
        RTF = 2
    End Enum

    Public Class RegisteredDocumentInfo
        Public Property DocType As String
        Public Property DocName As String
        Public Property DocDateCreated As Date

        Public Sub New(dt As String, dn As String, ddc As Date)
            Me.DocType = dt
            Me.DocName = dn
            Me.DocDateCreated = ddc
        End Sub
    End Class

    Public Enum DisplayModes
        ShowNone = 0
        ShowPDF = 1
        ShowRTF = 2
    End Enum

    ''' <summary>
    ''' Starts as ShowNone (0) until SetDisplayMode runs. OnResize reads it to decide whether to
    ''' rezoom.
    ''' </summary>
    Protected m_displaymode As DisplayModes
    ''' <summary>
    ''' Read only inside SetDisplayMode, so changing ShowInfoPanel takes effect on the next mode
    ''' switch.
    ''' </summary>
    Protected m_showinfo As Boolean = False
    Protected m_sendmenu_postal As Boolean = False
    Protected m_sendmenu_email As Boolean = False
    Protected m_sendmenu_basware As Boolean = False
    Protected m_documentselector As Boolean = True
    Protected m_documentselectorlabel As Boolean = True
    ''' <summary>
    ''' Set by LoadDocument and emptied by Reset. The link label opens this path.
    ''' </summary>
    Protected m_currentdocpath As String
    Protected m_currentdockey As String = ""
    ''' <summary>
    ''' Keyed by the same dockey used as the drop-down item's value. Separators are added only to
    ''' the drop-down, never here.
    ''' </summary>
    Protected m_registereddocumentdata As New SortedList(Of String, RegisteredDocumentInfo)

    Public Event RequestDocument(sender As Object, dockey As String)
    Public Event ExecuteCommand(ByVal sender As Object, ByVal cmd As String)

    Public ReadOnly Property DisplayMode As DisplayModes
        Get
            Return m_displaymode
        End Get
    End Property

    Public Property ShowInfoPanel As Boolean
        Get
            Return m_showinfo
        End Get
        Set(value As Boolean)
            m_showinfo = value
        End Set
    End Property

    Public Property BorderStyle As Boolean
        Get
            ' Any width above zero reads as True, and setting maps True and False to widths 1 and
            ' 0.
            Return Me.PanelContainer.EnhancedBorderWidth > 0
        End Get
        Set(ByVal value As Boolean)
            Me.PanelContainer.EnhancedBorderWidth = If(value, 1, 0)
        End Set
    End Property

    Public Property EmptyText As String
        Get
            Return Me.Label1.Text
        End Get
        Set(value As String)
            Me.Label1.Text = value
        End Set
    End Property

    Public ReadOnly Property CurrentDocumentPath As String
        Get
            Return m_currentdocpath
        End Get
    End Property

    Public ReadOnly Property CurrentDocumentKey As String
        Get
            Return m_currentdockey
        End Get
    End Property

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Me.SetDisplayMode(DisplayModes.ShowNone, "")
    End Sub

    Public Sub Initialize()
        ' The RTF viewer is read-only, and DropDownList limits the selector to registered entries
        ' without free text.
        Me.RTFViewer.EditMode = EditMode.ReadOnly
        Me.SetDisplayMode(DisplayModes.ShowNone, "")
        Me.cmbFileSelector.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
    End Sub

    Public Sub LoadDocument(docpath As String, doctype As DocumentTypes, Optional ByVal dockey As String = "")
        m_currentdocpath = docpath
        m_currentdockey = dockey
        ' Repainting is suspended while panes swap. The Finally block unlocks it even if a
        ' viewer's Load throws.
        CERPWindowOffice2016Base.LockWindowUpdate(Me)
        Try

        Select Case doctype
            Case DocumentTypes.PDF
                Me.PDFViewer.Load(docpath)
                Me.PDFViewer.Refresh()
                Me.SetDisplayMode(DisplayModes.ShowPDF, dockey)

            Case DocumentTypes.RTF
                ' Old RTF contents are cleared before the viewer is made visible, so the previous
                ' document does not show while the new file loads.
                Me.RTFViewer.ResetContents()

                Me.SetDisplayMode(DisplayModes.ShowRTF, dockey)
                Me.RTFViewer.Refresh()

                Me.RTFViewer.Load(docpath, StreamType.RichTextFormat)

            ' Any other value shows the no-file panel, but the path and key stored above stay as
            ' passed.
            Case Else
                Me.SetDisplayMode(DisplayModes.ShowNone, dockey)
        End Select

        Finally
            CERPWindowOffice2016Base.UnlockWindowUpdate(Me, False, 200)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the PDF, empties the registry and shows the no-file panel. CurrentDocumentKey keeps
    ''' its last value.
    ''' </summary>
    Public Sub Reset()
        If Not Me.PDFViewer.LoadedDocument Is Nothing Then
            Me.PDFViewer.LoadedDocument.Close()
        End If

        Me.ClearRegisteredDocuments()
        CERPWindowOffice2016Base.LockWindowUpdate(Me)

        Me.SetDisplayMode(DisplayModes.ShowNone, "")
        CERPWindowOffice2016Base.UnlockWindowUpdate(Me, False, 200)

        m_currentdocpath = ""
    End Sub

    ''' <summary>
    ''' A String argument binds to this overload, which selects only when the key is among the
    ''' items. Other arguments use the Object overload below.
    ''' </summary>
    Public Sub LoadRegisteredDocument(docckey As String)
        If Me.cmbFileSelector.Items.Contains(docckey) Then
            Me.cmbFileSelector.SelectedValue = docckey
        End If
    End Sub

    Public Sub LoadRegisteredDocument(Optional dockey As Object = Nothing)
        If dockey Is Nothing Then
            ' With no key, the first entry is selected. This raises RequestDocument when the
            ' selection actually changes.
            If Me.cmbFileSelector.Items.Count > 0 Then
                Me.cmbFileSelector.SelectedIndex = 0
            End If
        Else
            Me.cmbFileSelector.SelectedValue = dockey
        End If
    End Sub

    Public Sub ClearRegisteredDocuments()
        Me.cmbFileSelector.Items.Clear()
        m_registereddocumentdata.Clear()
    End Sub

    Public Sub RegisterDocument(dockey As String, rdi As RegisteredDocumentInfo)
        Dim s As String = ""
        s = rdi.DocType
        ' For example, DocType "Invoice" and DocName "A1" give "Invoice - A1 (erstellt am "
        ' followed by the date in the current culture's short date-and-time pattern and ")".
        s = s & " - " & rdi.DocName & " (erstellt am " & Format(rdi.DocDateCreated, "g") & ")"
        Me.cmbFileSelector.Items.Add(s, dockey)
        ' SortedList.Add throws on a duplicate dockey, and by then the drop-down item has already
        ' been added.
        m_registereddocumentdata.Add(dockey, rdi)
    End Sub

    Public Sub RegisterSeparator()
        ' A fresh GUID as the value keeps separators from matching document keys. They are never
        ' stored in the registered data.
        Dim i As Janus.Windows.EditControls.UIComboBoxItem = Me.cmbFileSelector.Items.Add("", Guid.NewGuid.ToString)
        i.IsSeparator = True
    End Sub

    Public Sub RegisterDocumentSeparator()
        ' Same as RegisterSeparator, but the item's value comes from
        ' UtilString.GetRandomString(10) instead of a GUID.
        Dim i As Janus.Windows.EditControls.UIComboBoxItem = Me.cmbFileSelector.Items.Add("", UtilString.GetRandomString(10))
        i.IsSeparator = True
    End Sub

    ''' <summary>
    ''' Exactly one pane is shown and docked Fill. The other two are hidden and undocked, so they
    ''' take no layout space. The info panel follows m_showinfo only for the two document modes.
    ''' </summary>
    Protected Sub SetDisplayMode(dp As DisplayModes, dockey As String)
        m_displaymode = dp

        Select Case dp
            Case DisplayModes.ShowPDF
                Me.PanelNoFile.Hide()
                Me.PanelNoFile.Dock = DockStyle.None
                Me.PDFViewer.Show()
                Me.PDFViewer.Dock = DockStyle.Fill
                Me.RTFViewer.Hide()
                Me.RTFViewer.Dock = DockStyle.None

                ' Fit-width zoom is reapplied on every switch to PDF.
                Me.PDFViewer.ZoomMode = Syncfusion.Windows.Forms.PdfViewer.ZoomMode.FitWidth

                Me.PanelInfo.Visible = m_showinfo

            Case DisplayModes.ShowRTF
                Me.PanelNoFile.Hide()
                Me.PanelNoFile.Dock = DockStyle.None
                Me.PDFViewer.Hide()
                Me.PDFViewer.Dock = DockStyle.None
                Me.RTFViewer.Show()
                Me.RTFViewer.Dock = DockStyle.Fill

                RTFViewer.Zoom(ZoomOption.PageWidth)
                Me.PanelInfo.Visible = m_showinfo

            Case Else
                Me.PanelNoFile.Show()
                Me.PanelNoFile.Dock = DockStyle.Fill
                Me.PDFViewer.Hide()
                Me.PDFViewer.Dock = DockStyle.None
                Me.RTFViewer.Hide()
                Me.RTFViewer.Dock = DockStyle.None
                Me.PanelInfo.Hide()

        End Select
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        ' Only RTF is rezoomed on resize, to keep page-width zoom matching the new size.
        If m_displaymode = DisplayModes.ShowRTF Then
            Me.RTFViewer.Zoom(ZoomOption.PageWidth)
        End If

        ' The line overhangs 10 pixels on each side. For example, at a width of 400 it runs from
        ' -10 to 410, so its ends never show.
        Me.CerpLine3D1.Left = -10
        Me.CerpLine3D1.Width = Me.Width + 20
    End Sub

    Private Sub FileSelector1_ControlValueChanged(sender As Object, e As EventArgs) Handles cmbFileSelector.SelectedValueChanged
        ' Every selection change reaches the host here, including changes made by code.
        RaiseEvent RequestDocument(Me, Conv.ToString(cmbFileSelector.SelectedValue, ""))
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Nothing is started while no path is set, for example right after Reset.
        If m_currentdocpath.Length > 0 Then
            ProcessManager.StartProcessSafe(m_currentdocpath)
        End If
    End Sub

    ''' <summary>
    ''' Both appearance callbacks have empty bodies.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub
End Class
End Namespace

' Collects the settings for a new or edited document template: a source file, a template name, a
' base type and a target folder in the file storage. The class is partial, since
' InitializeComponent lives elsewhere. Callers use the properties to pass in the open mode and
' GUID and to read back the chosen file and base type. OnLoad fills the base-type list. The two
' button handlers show a file dialog and a storage folder dialog and write their results into the
' text boxes.
Imports Janus.Windows.GridEX
Imports System.IO
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.CERPDialog

Public Class WinDocumentManagerCreateTemplateBase
#Region ""
    Public Enum OpenModes
        OPEN_NEW = 0
        OPEN_EDIT = 1
    End Enum

#End Region

#Region "Membervariablen"
    Dim m_filename_template As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so GUID never returns Nothing unless a caller
    ''' sets it.
    ''' </summary>
    Dim m_guid As String = ""
    ''' <summary>
    ''' Only the second constructor sets this; after the parameterless one it stays Nothing and is
    ''' passed on as such to the folder dialog.
    ''' </summary>
    Dim m_filestorageDataProvider As FilestorageDataProvider
    Dim m_templateBaseType As String

    Dim m_openMode As OpenModes
#End Region

#Region "Konstruktoren"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal fsdp As FilestorageDataProvider)
        MyBase.New()
        InitializeComponent()
        m_filestorageDataProvider = fsdp
    End Sub

#End Region

#Region "Eigenschaften"

    Public Property OpenMode() As OpenModes
        Get
            Return m_openMode
        End Get
        Set(ByVal value As OpenModes)
            m_openMode = value
        End Set
    End Property

    Public Property FilenameTemplate() As String
        Get
            Return m_filename_template
        End Get
        Set(ByVal value As String)
            m_filename_template = value
        End Set
    End Property

    Public Property GUID() As String
        Get
            Return m_guid
        End Get
        Set(ByVal value As String)
            m_guid = value
        End Set
    End Property

    Public Property TemplateBaseType() As String
        Get
            Return m_templateBaseType
        End Get
        Set(ByVal value As String)
            m_templateBaseType = value
        End Set
    End Property

#End Region

#Region "Loads"
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        ' Clearing first keeps repeated loads from duplicating the single base-type entry.
        cmbTemplateBaseTypes.Items.Clear()
        cmbTemplateBaseTypes.Items.Add("Brief", "letter")
        ' The guard keeps index 0 from being set on an empty list.
        If cmbTemplateType.Items.Count > 0 Then
            cmbTemplateType.SelectedIndex = 0
        End If
        If cmbTemplateBaseTypes.Items.Count > 0 Then
            cmbTemplateBaseTypes.SelectedIndex = 0
        End If
    End Sub

    Private Sub txtOpenTemplate_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtOpenTemplate.ButtonClick
        Dim dialog As OpenFileDialog = New OpenFileDialog()
        dialog.Filter = "Dokumente|*.doc;*.docx;*.dot;*.odt;*.dotx"
        If (dialog.ShowDialog() = DialogResult.OK) Then
            ' The full path is also what FilenameTemplate returns to the caller.
            m_filename_template = dialog.FileName
            ' Cuts the name at its last dot only, so "Offer.v2.docx" gives "Offer.v2".
            txt_templateName.Text = Path.GetFileName(dialog.FileName).Substring(0, Path.GetFileName(dialog.FileName).LastIndexOf("."))
            txtOpenTemplate.Text = m_filename_template
        End If

    End Sub

#End Region

    Private Sub txtTargetPath_ButtonClick(sender As Object, e As EventArgs) Handles txtTargetPath.ButtonClick
        Using dialog As New WinFilestorageSelectFolder()
            dialog.FilestorageDataProvider = Me.m_filestorageDataProvider
            If dialog.ShowDialog() = DialogResult.OK Then
                Me.txtTargetPath.Text = dialog.CurrentFolderPath
            End If
        End Using
    End Sub
End Class

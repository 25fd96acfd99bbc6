''' <summary>
''' Dialog for editing HTML in an embedded editor; on load it shows the footer bar, disables inline
''' spell checking and loads a base document from resources, and once shown it puts HTMLText into
''' the editor body and focuses it.
''' </summary>
Public Class WinEditHTML
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

#Region "Members"
    Public Property HTMLText As String
#End Region

#Region "Construction"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Hier steht Initialisierungscode nach dem Aufruf von InitializeComponent().

    End Sub
#End Region

#Region "Public Methods"
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        HtmlEditor.ShowFooterBar = True
        HtmlEditor.EnableInlineSpellCheck = False
        HtmlEditor.Editor.SpellCheckOptions.FireInlineSpellCheckingOnKeyStroke = False

        HtmlEditor.Editor.DocumentHtml = My.Resources.MailEditorDocumentHTML
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        ' The caller must set HTMLText before the dialog is shown, because this is the only place
        ' it is read.
        HtmlEditor.BodyHTML = HTMLText

        HtmlEditor.Focus()
    End Sub
#End Region
End Class

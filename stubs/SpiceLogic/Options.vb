' Stand-in for SpiceLogic's WinForms HTML editor (SpiceLogic.HtmlEditorControl.*): option and event types
' that the project sets or handles. Options only set looks and behaviour of the real editor: plain properties.
Namespace SpiceLogic.HtmlEditorControl.Domain.BOs
    ''' <summary>
    ''' Declares the option and event types that the project uses, as plain enums and properties.
    ''' Setting an option here changes nothing, whereas the real editor applies it to its look and
    ''' behaviour.
    ''' </summary>
    Public Enum EditorModes
        WYSIWYG = 0
        ReadWrite = 0
        FullHtml = 1
        [ReadOnly] = 2
        iFrame = 3
    End Enum
    Public Enum HtmlContentTypes
        Document = 0
        BodyOnly = 1
    End Enum
End Namespace

Namespace SpiceLogic.HtmlEditorControl.Domain.BOs.UserOptions
    Public Class UserOption
        Public Enum ImageStorage
            Prompt = 0
            EmbedAsBase64Data = 1
            SaveToLocalFolder = 2
        End Enum
        Public Property ConvertFileUrlsToLocalPaths As Boolean
        Public Property CustomDOCTYPE As String
        Public Property DefaultHtmlType As HtmlContentTypes
        Public Property FooterTagNavigatorFont As Font
        Public Property FooterTagNavigatorTextColor As Color
        Public Property FTPSettingsForRemoteResources As New FTPSettings
        Public Property PasteImageFromClipboardBehavior As ImageStorage
        Public Property ContinueSameStyleAfterEnterKey As Boolean
        Public Property KeepTextSelectedAfterFontChange As Boolean
        Public Property InsertSpaceOnTabKey As Boolean
        Public Property TabWidth As Integer
        Public Property MSIEPasteBehavior As Boolean
        Public Property ShowZeroBorderGuideline As Boolean
        Public Property SacrificeOptimizationForLongHtml As Boolean
    End Class
    Public Class FTPSettings
        Public Enum ConnectionModes
            Ftp = 0
            Sftp = 1
        End Enum
        Public Property ConnectionMode As ConnectionModes
        Public Property Host As String
        Public Property Password As String
        Public Property Port As Integer
        Public Property RemoteFolderPath As String
        Public Property Timeout As Integer
        Public Property UrlOfTheRemoteFolderPath As String
        Public Property UserName As String
    End Class
End Namespace

Namespace SpiceLogic.HtmlEditorControl.Domain.BOs.Entities.SpellCheck
    Public Enum SpellCheckerEngineTypes
        NHunspell = 0
    End Enum
End Namespace

Namespace SpiceLogic.HtmlEditorControl.Domain.DesignTime
    Public Class DictionaryFileInfo
        Public Property AffixFilePath As String
        Public Property DictionaryFilePath As String
        Public Property EnableUserDictionary As Boolean
        Public Property UserDictionaryFilePath As String
    End Class
    Public Class SpellCheckOptions
        Public Property AddToDictionaryText As String
        Public Property CurlyUnderlineImageFilePath As String
        Public Property DeleteDuplicateText As String
        Public Property DeleteText As String
        Public Property DictionaryFile As New DictionaryFileInfo
        Public Property FireInlineSpellCheckingOnKeyStroke As Boolean
        Public Property IgnoreAllText As String
        Public Property IgnoreText As String
        Public Property NHunspellDllFolderPath As String
        Public Property SpellChecker As BOs.Entities.SpellCheck.SpellCheckerEngineTypes
        Public Property WaitAlertMessage As String
    End Class
End Namespace

Namespace SpiceLogic.HtmlEditorControl.Domain.BOs.EditorEventArgs
    Public Class EditorKeyEventArgs
        Inherits EventArgs
        Public ReadOnly Property KeyCode As Integer
        Public ReadOnly Property CtrlKey As Boolean
        Public ReadOnly Property ShiftKey As Boolean
        Public ReadOnly Property AltKey As Boolean
        Public Sub New(e As KeyEventArgs)
            KeyCode = e.KeyCode
            CtrlKey = e.Control
            ShiftKey = e.Shift
            AltKey = e.Alt
        End Sub
    End Class
    Public Class PastingHtmlEventArgs
        Inherits EventArgs
        Public Property Html As String
        Public Property Cancel As Boolean
    End Class
End Namespace

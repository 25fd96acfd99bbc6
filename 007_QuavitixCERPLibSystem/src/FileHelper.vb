' Provides shared file helpers for a desktop program: file name and extension handling,
' shell-based copy and move, registry lookups of file-type icons and descriptions, and PDF
' creation with Syncfusion. The copy and move entry points normalize the destination, optionally
' check that the sources exist, then hand both lists to one private routine that builds
' null-separated shell lists and calls SHFileOperation. The PDF converters first resolve signature
' parameters from explicit values, an HTML page template or built-in defaults, and merge signer
' data from a certificate and its XML sidecar. They then load or convert the source, optionally
' add a rendered signature page, encrypt or attach data, apply the digital signature and save into
' a TempFile. All members are shared and no field holds state between calls.
Option Strict On
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Windows.Forms

Imports Syncfusion.DocIO.DLS
Imports Syncfusion.Pdf
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf.Tables
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.Pdf.Interactive
Imports Syncfusion.Pdf.Security


Imports System.Xml


''' <summary>
''' Hilfsfunktionen für Datei-Operationen
''' </summary>
Public Class FileHelper
  ''' <summary>
  ''' Template kinds reported through IsOfficeTemplate's ByRef argument; each maps to one template
  ''' extension there: Word to .dotx, Excel to .xltx, PowerPoint to .potx.
  ''' </summary>
  Public Enum OfficeTemplateType
    Word = 1
    Excel = 2
    PowerPoint = 3
  End Enum

#Region "Struct und Methoden für die Nutzung von SHFileOperation(ref SHFILEOPSTRUCT lpFileOp) siehe MSDN"
  ' struct used by SHFileOperation
  <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
  Structure SHFILEOPSTRUCT
    ''' <summary>
    ''' Fields must stay in this order and with these marshal sizes, because the struct is passed by
    ''' reference to the Unicode shell32 function, which reads it by its native layout; a zero
    ''' handle means the operation has no owner window.
    ''' </summary>
    Public hwnd As IntPtr
    <MarshalAs(UnmanagedType.U4)> Public wFunc As FileFuncFlags
    ''' <summary>
    ''' pFrom and pTo are not ordinary strings: each holds several paths separated by null
    ''' characters and ended by an extra null, as built by MakeShellList.
    ''' </summary>
    <MarshalAs(UnmanagedType.LPWStr)> Public pFrom As String
    <MarshalAs(UnmanagedType.LPWStr)> Public pTo As String
    ''' <summary>
    ''' Marshalled as a 16-bit value to match the width of the FILEOP_FLAGS enum.
    ''' </summary>
    <MarshalAs(UnmanagedType.U2)> Public fFlags As FILEOP_FLAGS
    ''' <summary>
    ''' Set by the shell when the user cancels part of the operation.
    ''' </summary>
    <MarshalAs(UnmanagedType.Bool)> Public fAnyOperationsAborted As Boolean
    Public hNameMappings As IntPtr
    <MarshalAs(UnmanagedType.LPWStr)> Public lpszProgressTitle As String
  End Structure

  ' enums
  <Flags()> _
  Public Enum FileFuncFlags As UInteger
    ''' <summary>
    ''' Exactly one of these operation codes goes into wFunc; CopyOrMoveFilesAndFolders only uses
    ''' FO_MOVE and FO_COPY.
    ''' </summary>
    FO_MOVE = &H1
    FO_COPY = &H2
    FO_DELETE = &H3
    FO_RENAME = &H4
  End Enum

  ''' <summary>
  ''' Option bits for fFlags that may be ORed together; this class only sets FOF_MULTIDESTFILES, so
  ''' the shell keeps its normal confirmation, progress and error dialogs.
  ''' </summary>
  <Flags()> _
  Public Enum FILEOP_FLAGS As UShort
    ''' <summary>
    ''' Tells the shell that pTo lists one destination per source entry instead of a single target
    ''' folder.
    ''' </summary>
    FOF_MULTIDESTFILES = &H1
    FOF_CONFIRMMOUSE = &H2
    FOF_SILENT = &H4  ' don't create progress/report
    FOF_RENAMEONCOLLISION = &H8
    FOF_NOCONFIRMATION = &H10  ' Don't prompt the user.
    FOF_WANTMAPPINGHANDLE = &H20 ' Fill in SHFILEOPSTRUCT.hNameMappings
    ' Must be freed using SHFreeNameMappings
    FOF_ALLOWUNDO = &H40
    FOF_FILESONLY = &H80  ' on *.*, do only files
    FOF_SIMPLEPROGRESS = &H100 ' means don't show names of files
    FOF_NOCONFIRMMKDIR = &H200 ' don't confirm making any needed dirs
    FOF_NOERRORUI = &H400  ' don't put up error UI
    FOF_NOCOPYSECURITYATTRIBS = &H800  ' dont copy NT file Security Attributes
    FOF_NORECURSION = &H1000  ' don't recurse into directories.
    FOF_NO_CONNECTED_ELEMENTS = &H2000  ' don't operate on connected elements.
    FOF_WANTNUKEWARNING = &H4000 ' during delete operation, warn if nuking instead of recycling (partially overrides FOF_NOCONFIRMATION)
    FOF_NORECURSEREPARSE = &H8000  ' treat reparse points as objects, not containers
  End Enum

  ' function prototype
  <DllImport("shell32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
  Public Shared Function SHFileOperation(<MarshalAs(UnmanagedType.Struct)> ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
  End Function

#End Region

  ''' <summary>
  ''' Erzeugt einen Dateinamen für eine anderen Extension
  ''' </summary>
  ''' <param name="filename"></param>
  ''' <param name="newextension">Die neue Extension OHNE Punkt</param>
  ''' <returns></returns>''' 
  Public Shared Function ChangeFileExtension(filename As String, newextension As String) As String
    ' The cut is at the last dot in the whole string, so 'report.v2.docx' with 'pdf' becomes
    ' 'report.v2.pdf', while a name without any dot simply gets '.pdf' appended.
    If filename.Contains(".") Then
      filename = filename.Substring(0, filename.LastIndexOf("."))
    End If
    filename &= "." & newextension
    Return filename
  End Function

  ''' <summary>
  ''' Erstellt einen Ausdruck für eine Größe, die als Bytes übergeben wird
  ''' </summary>
  ''' <param name="size">Grüße in Bytes</param>
  ''' <returns></returns>
  Public Shared Function MakeSize(size As Double) As String
    ' Divides by 1024 at most twice, so units stop at MB: 1536 gives '1.5 KB', 3145728 gives '3.0
    ' MB', and exactly 1024 stays '1024 Bytes' because the tests use greater-than.
    Dim ExtensionV As String = "Bytes"
    If size > 1024 Then
      size /= 1024
      ExtensionV = "KB"
    End If
    If size > 1024 Then
      size /= 1024
      ExtensionV = "MB"
    End If

    If ExtensionV = "Bytes" Then
      Return Format(size, "#0") & " " & ExtensionV
    Else
      ' The '#.0' pattern always shows one decimal place for KB and MB values.
      Return Format(size, "#.0") & " " & ExtensionV
    End If

  End Function

  ''' <summary>
  ''' Slashes in the destination become backslashes because the shell path lists expect Windows
  ''' separators; these item variants skip the existence check, so files and folders can be mixed in
  ''' one list.
  ''' </summary>
  Public Shared Function MoveItems(items As IList(Of String), destinationPath As String) As Boolean
    destinationPath = destinationPath.Replace("/", "\")
    Return CopyOrMoveFilesAndFolders(items, destinationPath, True)
  End Function

  Public Shared Function CopyItems(items As IList(Of String), destinationPath As String) As Boolean
    destinationPath = destinationPath.Replace("/", "\")
    Return CopyOrMoveFilesAndFolders(items, destinationPath, False)
  End Function

  ''' <summary>
  ''' Checks every source with File.Exists before moving and throws FileNotFoundException if any is
  ''' missing; an empty list passes the check.
  ''' </summary>
  Public Shared Function MoveFiles(files As IList(Of String), destinationPath As String) As Boolean
    destinationPath = destinationPath.Replace("/", "\")
    If CheckAllFilesExist(files) Then
      Return CopyOrMoveFilesAndFolders(files, destinationPath, True)
    End If
    Throw New FileNotFoundException("One of the source files doesn't exist")
  End Function

  ''' <summary>
  ''' Folder variant: uses Directory.Exists, so a file path in the list fails the check and throws.
  ''' </summary>
  Public Shared Function MoveFolders(folders As IList(Of String), destinationPath As String) As Boolean
    destinationPath = destinationPath.Replace("/", "\")
    If CheckAllFoldersExist(folders) Then
      Return CopyOrMoveFilesAndFolders(folders, destinationPath, True)
    End If
    Throw New FileNotFoundException("One of the source files doesn't exist")
  End Function

  Public Shared Function CopyFiles(files As IList(Of String), destinationPath As String) As Boolean
    destinationPath = destinationPath.Replace("/", "\")
    If CheckAllFilesExist(files) Then
      Return CopyOrMoveFilesAndFolders(files, destinationPath, False)
    End If
    Throw New FileNotFoundException("One of the source files doesn't exist")
  End Function

  Public Shared Function CopyFolders(folders As IList(Of String), destinationPath As String) As Boolean
    destinationPath = destinationPath.Replace("/", "\")
    If CheckAllFoldersExist(folders) Then
      Return CopyOrMoveFilesAndFolders(folders, destinationPath, False)
    End If
    Throw New FileNotFoundException("One of the source files doesn't exist")
  End Function

  ''' <summary>
  ''' Returns True only when the source existed and File.Move ran; a missing source returns False
  ''' without error, while File.Move itself throws if the target already exists or the move fails.
  ''' </summary>
  Public Shared Function RenameFile(sourcePath As String, targetPath As String) As Boolean
    Dim isTargetExist = False
    If File.Exists(sourcePath) Then
      isTargetExist = True
      File.Move(sourcePath, targetPath)
    End If
    Return isTargetExist
  End Function

  ''' <summary>
  ''' Erkennt, ob die angegebene Dateiendung eine Office-Vorlage ist und falls ja, welchen Typs
  ''' </summary>
  ''' <param name="filetype">Die Dateiendung (mit oder ohne Punkt)</param>
  ''' <param name="type">Der Typ der Vorlage, falls es eine ist</param>
  ''' <returns>True, falls es eine Office-Vorlage ist</returns>
  ''' <remarks></remarks>
  Public Shared Function IsOfficeTemplate(filetype As String, ByRef type As OfficeTemplateType) As Boolean
    ' Accepts the extension with or without dot and in any case, so 'DOTX' and '.dotx' both match;
    ' type is left untouched when the result is False.
    If (Not filetype.StartsWith(".")) Then
      filetype = "." & filetype
    End If
    Select Case filetype.ToLower
      Case ".dotx"
        type = OfficeTemplateType.Word
        Return True
      Case ".xltx"
        type = OfficeTemplateType.Excel
        Return True
      Case ".potx"
        type = OfficeTemplateType.PowerPoint
        Return True
      Case Else
    End Select
    Return False
  End Function
  ''' <summary>
  ''' Maps a template extension to its document counterpart and keeps the base name, e.g.
  ''' 'Offer.DOTX' becomes 'Offer.docx'; any other extension or a name without a dot is returned
  ''' unchanged.
  ''' </summary>
  Public Shared Function MakeDocNameFromTemplateName(filename As String) As String
    If (filename.Contains(".")) Then
      Dim Extension As String = filename.Substring(filename.LastIndexOf("."))
      Dim OnlyName As String = filename.Substring(0, filename.Length - Extension.Length)
      Select Case Extension.ToLower
        Case ".dotx"
          Return OnlyName & ".docx"
        Case ".xltx"
          Return OnlyName & ".xlsx"
        Case ".potx"
          Return OnlyName & ".pptx"
        Case Else
          Return filename
      End Select
    Else
      Return filename
    End If
  End Function

  ''' <summary>
  ''' Prüft, ob der Dateiname die Endung einer Word-Datei oder Word-Vorlage hat
  ''' </summary>
  ''' <param name="filename">Der Dateiname</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared Function IsWordFile(filename As String) As Boolean
    If (filename.Contains(".")) Then
      ' Takes the text after the last dot, lower-cased and trimmed, so 'Memo.DOTM ' counts; unlike
      ' IsWordDocument this list includes the template extensions.
      Dim Extension As String = filename.Substring(filename.LastIndexOf(".") + 1).ToLower.Trim
      Select Case Extension
        Case "docx", "doc", "docm", "dotx", "dot", "dotm"
          Return True
        Case Else
          Return False
      End Select
    Else
      Return False
    End If
  End Function

  Public Shared Function IsWordDocument(filename As String) As Boolean
    If (filename.Contains(".")) Then
      Dim Extension As String = filename.Substring(filename.LastIndexOf(".") + 1).ToLower
      ' Only document extensions count here, so templates such as .dotx return False; no trimming
      ' is done.
      If Extension = "docx" Or Extension = "doc" Or Extension = "docm" Then
        Return True
      Else
        Return False
      End If
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Builds one shell request for all entries: the source list in pFrom, a parallel destination
  ''' list in pTo, and FOF_MULTIDESTFILES so the shell pairs them by position.
  ''' </summary>
  Private Shared Function CopyOrMoveFilesAndFolders(filesOrFolders As IList(Of String), destinationPath As String, move As Boolean) As Boolean
    Dim shf As New SHFILEOPSTRUCT
    shf.fFlags = FILEOP_FLAGS.FOF_MULTIDESTFILES
    shf.hNameMappings = IntPtr.Zero
    shf.hwnd = IntPtr.Zero
    shf.lpszProgressTitle = ""
    If move Then
      shf.wFunc = FileFuncFlags.FO_MOVE
    Else
      shf.wFunc = FileFuncFlags.FO_COPY
    End If

    shf.pFrom = MakeShellList(filesOrFolders)
    ' Each destination is the target folder plus the source's last path segment, so 'C:\a\b.txt'
    ' with 'D:\out' goes to 'D:\out\b.txt', and folders keep their own name.
    shf.pTo = MakeShellList(MakeDestFileList(filesOrFolders, destinationPath))

    Dim result = SHFileOperation(shf)
    ' SHFileOperation returns zero on success, so zero becomes True and any error code becomes
    ' False; no exception is raised for shell failures.
    Return Not CBool(result)
  End Function

  Private Shared Function MakeDestFileName(sourceFullPath As String, destPath As String) As String
    Dim FileStr As String = Path.GetFileName(sourceFullPath)
    Return destPath & "\" & FileStr
  End Function

  Private Shared Function MakeDestFileList(files As IList(Of String), destPath As String) As String()
    Dim ResultList = New List(Of String)()
    For Each sourcefile In files
      ResultList.Add(MakeDestFileName(sourcefile, destPath))
    Next
    Return ResultList.ToArray
  End Function

  ''' <summary>
  ''' Appends a null character after each path and one final null, giving the double-null-terminated
  ''' list the shell expects; an empty list yields a single null.
  ''' </summary>
  Private Shared Function MakeShellList(strings As IList(Of String)) As String
    Dim ResultString = New StringBuilder()
    For Each file In strings
      ResultString.Append(file)
      ResultString.Append(ControlChars.NullChar)
    Next
    ResultString.Append(ControlChars.NullChar)
    Return ResultString.ToString()
  End Function

  ''' <summary>
  ''' Stops at the first missing path; an empty list returns True.
  ''' </summary>
  Private Shared Function CheckAllFilesExist(files As IList(Of String)) As Boolean
    For Each filePath In files
      If Not File.Exists(filePath) Then
        Return False
      End If
    Next
    Return True
  End Function

  Private Shared Function CheckAllFoldersExist(folders As IList(Of String)) As Boolean
    For Each folder In folders
      If Not Directory.Exists(folder) Then
        Return False
      End If
    Next
    Return True
  End Function

  ''' <summary>
  ''' Replaces characters that Windows forbids in file names, plus accent marks, ampersand and ß, so
  ''' the result can serve as a single file name; line breaks and tabs become spaces.
  ''' </summary>
  Public Shared Function FileNameNormalize(targetfilename As String, Optional replaceWith As String = "_") As String
    targetfilename = targetfilename.Replace(":", replaceWith)
    targetfilename = targetfilename.Replace("""", replaceWith)
    targetfilename = targetfilename.Replace("\", replaceWith)
    targetfilename = targetfilename.Replace("/", replaceWith)
    targetfilename = targetfilename.Replace("?", replaceWith)
    targetfilename = targetfilename.Replace("ß", "ss")
    targetfilename = targetfilename.Replace("*", replaceWith)
    targetfilename = targetfilename.Replace("<", replaceWith)
    targetfilename = targetfilename.Replace(">", replaceWith)
    targetfilename = targetfilename.Replace("|", replaceWith)
    targetfilename = targetfilename.Replace("´", replaceWith) ' accute
    targetfilename = targetfilename.Replace("`", replaceWith) ' accute
    targetfilename = targetfilename.Replace("|", replaceWith)
    targetfilename = targetfilename.Replace("&", replaceWith)
    targetfilename = targetfilename.Replace(vbCr, " ")
    targetfilename = targetfilename.Replace(vbLf, " ")
    targetfilename = targetfilename.Replace(vbCrLf, " ")
    targetfilename = targetfilename.Replace(vbTab, " ")

    ' Checked after the replacements, so an empty input, or one made only of replaced characters
    ' when replaceWith is empty, becomes 'noname'.
    If targetfilename.Length = 0 Then
      targetfilename = "noname"
    End If
    ' A name that is only an extension gets a base name, so '.pdf' becomes 'noname.pdf'.
    If (targetfilename.StartsWith(".")) Then
      targetfilename = "noname" & targetfilename
    End If

    Return targetfilename
  End Function

  ''' <summary>
  ''' ANSI entry point of the shell icon extractor; the handles it returns are native icons that the
  ''' receiver must release with DestroyIcon.
  ''' </summary>
  Private Declare Function ExtractIconEx Lib "shell32.dll" Alias "ExtractIconExA" (ByVal lpszFile As String, ByVal nIconIndex As Integer, ByVal phiconLarge As IntPtr(), ByVal phiconSmall As IntPtr(), ByVal nIcons As Integer) As Integer

  ''' <summary>
  ''' Expects the extension key with its leading dot, such as '.txt', since it is opened directly
  ''' under HKEY_CLASSES_ROOT; every Return Nothing here yields IntPtr.Zero.
  ''' </summary>
  Public Shared Function GetIconForExtension(extension As String) As IntPtr
    Dim rk As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension)
    If rk Is Nothing Then
      Return Nothing
    End If
    ' The default value of the extension key names the file type (ProgID) whose DefaultIcon is
    ' looked up next.
    Dim FileType As String = Convert.ToString(rk.GetValue(Nothing))
    rk.Close()
    Dim rk2 As RegistryKey = Registry.ClassesRoot.OpenSubKey(FileType)
    If rk2 Is Nothing Then
      Return Nothing
    End If
    Dim rkIcon As RegistryKey = rk2.OpenSubKey("DefaultIcon")
    If rkIcon Is Nothing Then
      ' Without a DefaultIcon under the ProgID, the icon comes from the COM class registered in
      ' the ProgID's CLSID subkey, under CLSID\<guid>\DefaultIcon.
      Dim rkiCLSID = rk2.OpenSubKey("CLSID")
      rk2.Close()
      If rkiCLSID Is Nothing Then
        Return Nothing
      End If
      Dim rkKeyValue As String = "CLSID\\" + Convert.ToString(rkiCLSID.GetValue(Nothing)) + "\\DefaultIcon"
      rkiCLSID.Close()
      rkIcon = Registry.ClassesRoot.OpenSubKey(rkKeyValue)
      If rkIcon Is Nothing Then
        Return Nothing
      End If
    End If
    rk2.Close()
    ' DefaultIcon holds 'file,index'; the part before the comma is the icon source and the
    ' optional number selects the icon, defaulting to 0; a non-numeric index makes Integer.Parse
    ' throw.
    Dim parts() As String = Convert.ToString(rkIcon.GetValue(Nothing)).Split(","c)
    rkIcon.Close()
    Dim iconIndex = 0
    If parts.Length > 1 Then
      iconIndex = Integer.Parse(parts(1))
    End If
    Dim aLargeIcons(0) As IntPtr
    Dim numRead As Integer = 0
    ' Asks for one icon; the one-element array is passed in the small-icon position, so the handle
    ' returned is a small icon, and a count above zero means it was filled.
    numRead = ExtractIconEx(parts(0), iconIndex, Nothing, aLargeIcons, 1)
    If numRead > 0 Then
      Return aLargeIcons(0)
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Returns Nothing for an unknown extension, an empty string when the ProgID key is missing, and
  ''' otherwise the ProgID's default value, the type's readable description.
  ''' </summary>
  Public Shared Function GetDescriptionForExtension(extension As String) As String
    Dim rk As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension)
    If rk Is Nothing Then
      Return Nothing
    End If
    Dim fileType As String = Convert.ToString(rk.GetValue(Nothing))
    Dim rk2 As RegistryKey = Registry.ClassesRoot.OpenSubKey(fileType)
    If rk2 Is Nothing Then
      Return ""
    Else
      Return Convert.ToString(rk2.GetValue(Nothing))
    End If
  End Function

  ''' <summary>
  ''' Resolves where the signature is drawn: explicit params win, otherwise the signature page
  ''' template may supply position and size, otherwise a fixed default is used. Signer data from the
  ''' certificate and its XML sidecar are then written onto the same object, so a caller's params
  ''' instance is changed too.
  ''' </summary>
  Private Shared Function GetSignatureParams(params As SignatureParams, tpl As String, Optional pfxpath As String = "", Optional password As String = "", Optional languageDirectory As String = "language-default") As SignatureParams

    Dim r As SignatureParams = params
    'Falls nicht übergeben, die Signaturposition aus dem HTML lesen
    If r Is Nothing Then
      ' The template path is <repository>\pdf\templates\<languageDirectory>\<tpl>, with the
      ' repository root read from the program's registry settings.
      Dim repositoryPath As String = CERPRegistry.GetStringValue("Paths", "repository", "", CERPRegistry.Hives.UsePredefined)
      repositoryPath = My.Computer.FileSystem.CombinePath(repositoryPath, "pdf\templates\")
      repositoryPath = My.Computer.FileSystem.CombinePath(repositoryPath, languageDirectory)
      repositoryPath = My.Computer.FileSystem.CombinePath(repositoryPath, tpl)
      If My.Computer.FileSystem.FileExists(repositoryPath) Then
        Dim xmlDocument As New XmlDocument
        ' The HTML template is read with XmlDocument, so it must be well-formed XML; the
        ' pageconfig element lives in the 'dc' namespace registered here.
        xmlDocument.Load(repositoryPath)
        Dim xmlNamespaceMgr As New XmlNamespaceManager(xmlDocument.NameTable)
        xmlNamespaceMgr.AddNamespace("dc", "http://www.quavitix-online.de/DCRES/DCRES2/")
        Dim pageconfig As XmlNode = xmlDocument.SelectSingleNode("html/head/dc:pageconfig", xmlNamespaceMgr)
        If pageconfig IsNot Nothing Then
          Dim locationStyleNode As XmlNode = pageconfig.SelectSingleNode("dc:signature/dc:location", xmlNamespaceMgr)
          Dim sizeStyleNode As XmlNode = pageconfig.SelectSingleNode("dc:signature/dc:size", xmlNamespaceMgr)
          If locationStyleNode IsNot Nothing OrElse sizeStyleNode IsNot Nothing Then
            ' Starts from 40/40 with 100 by 100 on the last page whenever either node exists; each
            ' attribute present then overrides one value, with 0 passed as the fallback for text
            ' that does not convert.
            r = New SignatureParams() With {.PosX = 40, .PosY = 40, .Width = 100, .Height = 100}
            r.PageMode = SignatureParams.PageModes.LastPage
            If locationStyleNode IsNot Nothing Then
              Dim att_X As XmlAttribute = locationStyleNode.Attributes("x")
              Dim att_Y As XmlAttribute = locationStyleNode.Attributes("y")
              If att_X IsNot Nothing Then
                r.PosX = Conv.ToInteger(att_X.InnerText, 0)
              End If
              If att_Y IsNot Nothing Then
                r.PosY = Conv.ToInteger(att_Y.InnerText, 0)
              End If
            End If
            If sizeStyleNode IsNot Nothing Then
              Dim att_w As XmlAttribute = sizeStyleNode.Attributes("w")
              Dim att_h As XmlAttribute = sizeStyleNode.Attributes("h")
              If att_w IsNot Nothing Then
                r.Width = Conv.ToInteger(att_w.InnerText, 0)
              End If
              If att_h IsNot Nothing Then
                r.Height = Conv.ToInteger(att_h.InnerText, 0)
              End If
            End If
          End If
        End If
      End If
    End If
    'Falls es keine Einstellung für die Position gibt, Default verwenden
    If r Is Nothing Then
      ' Used when neither params nor template give a position: last page at 40/400; Width and
      ' Height keep SignatureParams' own defaults.
      r = New SignatureParams()
      r.PageMode = SignatureParams.PageModes.LastPage
      r.PosX = 40
      r.PosY = 400
    End If

    'Wenn PFXPath übergeben wurde, die Verifikationsdaten in die Signaturparameter übernehmen
    If pfxpath.Trim.Length > 0 Then
      Dim xCertificateCollection As New System.Security.Cryptography.X509Certificates.X509Certificate2Collection
      ' Import throws if the file is unreadable or the password is wrong, so a bad certificate
      ' stops the conversion before any PDF work.
      xCertificateCollection.Import(pfxpath, password, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.PersistKeySet)
      Dim xCert As System.Security.Cryptography.X509Certificates.X509Certificate2
      ' Only the first certificate in the PFX supplies the signer name, as its simple name.
      For Each xCert In xCertificateCollection
        r.SignerName = xCert.GetNameInfo(System.Security.Cryptography.X509Certificates.X509NameType.SimpleName, True)
        Exit For
      Next

      Dim pfxname As String = My.Computer.FileSystem.GetFileInfo(pfxpath).Name
      Dim dirname As String = My.Computer.FileSystem.GetFileInfo(pfxpath).Directory.FullName
      ' The sidecar XML sits next to the PFX with the same base name, e.g. 'C:\certs\signer.pfx'
      ' pairs with 'C:\certs\signer.xml'.
      Dim verificationXMLName As String = ChangeFileExtension(pfxname, "xml")
      Dim verificationXMLPath As String = My.Computer.FileSystem.CombinePath(dirname, verificationXMLName)
      If My.Computer.FileSystem.FileExists(verificationXMLPath) Then
        ' Load or parse errors in the sidecar are swallowed, so signing continues with whatever
        ' the certificate provided.
        Try
          Dim xDoc As XmlDocument = New XmlDocument
          xDoc.Load(verificationXMLPath)
          ' Each value is optional: a missing element yields an empty string and leaves the
          ' earlier value, such as the certificate name, in place.
          Dim signerName As String = If(xDoc.SelectSingleNode("signatureinfo/signername")?.InnerText.Trim, "")
          Dim signerPosition As String = If(xDoc.SelectSingleNode("signatureinfo/signerposition")?.InnerText.Trim, "")
          Dim signerCompany As String = If(xDoc.SelectSingleNode("signatureinfo/signercompany")?.InnerText.Trim, "")
          Dim signatureTypeName As String = If(xDoc.SelectSingleNode("signatureinfo/signtype")?.InnerText.Trim, "")
          If signerName.Length > 0 Then
            r.SignerName = signerName
          End If
          If signerPosition.Length > 0 Then
            r.SignerPosition = signerPosition
          End If
          If signerCompany.Length > 0 Then
            r.SignerCompany = signerCompany
          End If
          If signatureTypeName.Length > 0 Then
            r.SignType = signatureTypeName
          End If
        Catch ex As Exception

        End Try
      End If
    End If


    Return r
  End Function

  ''' <summary>
  ''' Signs a newly built PdfDocument; the overload below does the same for a PdfLoadedDocument,
  ''' since PdfSignature is created against the concrete document. The certificate and image files
  ''' are opened on each call, and the signature is written when the caller saves the document.
  ''' </summary>
  Private Shared Sub ApplySignature(pfxpath As String, pngpath As String, password As String, params As SignatureParams, ByRef pdf As PdfDocument)
    Dim xCertificate As New PdfCertificate(pfxpath, password)
    Dim image As New PdfBitmap(pngpath)
    Dim page As PdfPageBase
    ' PageNumber is used as a zero-based index into Pages; any mode other than FirstPage or
    ' ExactPage signs the last page, which after a signature page import is that page.
    Select Case params.PageMode
      Case SignatureParams.PageModes.FirstPage
        page = pdf.Pages(0)
      Case SignatureParams.PageModes.LastPage
        page = pdf.Pages(pdf.Pages.Count - 1)
      Case SignatureParams.PageModes.ExactPage
        page = pdf.Pages(params.PageNumber)
      Case Else
        page = pdf.Pages(pdf.Pages.Count - 1)
    End Select
    Dim graphics As PdfGraphics = page.Graphics
    Dim signature As New PdfSignature(pdf, page, xCertificate, "Signature")
    ' Bounds start at PosX/PosY; Width = -1 means the image's physical size is used, e.g. params
    ' 40, 400, 100, 100 give the rectangle from (40,400) sized 100 by 100.
    signature.Bounds = New RectangleF(New PointF(CSng(params.PosX), CSng(params.PosY)), If(params.Width = -1, image.PhysicalDimension, New SizeF(CSng(params.Width), CSng(params.Height))))

    ' The image is stretched to fill the field; width and height each fall back to the image size
    ' separately when set to -1.
    signature.Appearance.Normal.Graphics.DrawImage(image, 0, 0, If(params.Width = -1, CInt(image.PhysicalDimension.Width), params.Width), If(params.Height = -1, CInt(image.PhysicalDimension.Height), params.Height))

    signature.ContactInfo = ""
    signature.Reason = "Dokumenten-Unterzeichnung"
  End Sub
  ''' <summary>
  ''' Same steps as the PdfDocument overload; changes to one should be mirrored in the other.
  ''' </summary>
  Private Shared Sub ApplySignature(pfxpath As String, pngpath As String, password As String, params As SignatureParams, ByRef pdf As PdfLoadedDocument)
    Dim xCertificate As New PdfCertificate(pfxpath, password)
    Dim image As New PdfBitmap(pngpath)
    Dim page As PdfPageBase
    Select Case params.PageMode
      Case SignatureParams.PageModes.FirstPage
        page = pdf.Pages(0)
      Case SignatureParams.PageModes.LastPage
        page = pdf.Pages(pdf.Pages.Count - 1)
      Case SignatureParams.PageModes.ExactPage
        page = pdf.Pages(params.PageNumber)
      Case Else
        page = pdf.Pages(pdf.Pages.Count - 1)
    End Select
    Dim graphics As PdfGraphics = page.Graphics
    Dim signature As New PdfSignature(pdf, page, xCertificate, "Signature")
    signature.Bounds = New RectangleF(New PointF(CSng(params.PosX), CSng(params.PosY)), If(params.Width = -1, image.PhysicalDimension, New SizeF(CSng(params.Width), CSng(params.Height))))

    signature.Appearance.Normal.Graphics.DrawImage(image, 0, 0, If(params.Width = -1, CInt(image.PhysicalDimension.Width), params.Width), If(params.Height = -1, CInt(image.PhysicalDimension.Height), params.Height))

    signature.ContactInfo = ""
    signature.Reason = "Dokumenten-Unterzeichnung"
  End Sub

  ''' <summary>
  ''' Adds the placeholder values for the signature page template; SortedList.Add throws on a
  ''' duplicate key, so a fresh list is needed per call. SIGNER_TYPE_NAME joins type and name and
  ''' trims, so an empty SignType leaves just the name.
  ''' </summary>
  Private Shared Sub SetSignatureFielsData(ByRef fields As SortedList(Of String, String), sigParams As SignatureParams)
    fields.Add("SIGNER_TYPE_NAME", (sigParams.SignType & " " & sigParams.SignerName).Trim)
    fields.Add("SIGNER_NAME", sigParams.SignerName)
    fields.Add("SIGNER_POSITION", sigParams.SignerPosition)
    fields.Add("SIGNER_COMPANY", sigParams.SignerCompany)
  End Sub

  ''' <summary>
  ''' Erzeugt eine PDF-Version einer Datei entsprechend der unterstützen Dateitypen.
  ''' Aktuell unterstützte Formate: docx, doc, text, rtf
  ''' </summary>
  ''' <param name="sourcepath"></param>
  ''' <returns>
  ''' Name der erzeugten PDF-Datei (in temp, ohne pfad)
  ''' oder Name der kopierten, originalen Datei, siehe throwifnotpossible
  ''' </returns>
  ''' <remarks>
  ''' </remarks>
  Public Shared Function ConvertToPDF(sourcepath As String,
                                      Optional ByVal encryptPDF As Boolean = False,
                                      Optional ByRef secret As String = "",
                                      Optional throwIfNotPossible As Boolean = False,
                                      Optional ByVal isSignature As Boolean = False,
                                      Optional ByVal pfxpath As String = "",
                                      Optional ByVal pngpath As String = "",
                                      Optional ByVal password As String = "",
                                      Optional ByVal signaturepagefile As String = "default.signaturepage.html",
                                      Optional ByVal attachments As SortedList(Of String, String) = Nothing,
                                      Optional ByVal inplaceSigParams As SignatureParams = Nothing
                                      ) As TempFile


    ' Signature parameters are resolved on every call, even when isSignature is False, so a given
    ' pfxpath is opened and its sidecar read in any case.
    Dim sourceinfo As FileInfo = My.Computer.FileSystem.GetFileInfo(sourcepath)
    'Hole Signaturparameter mit Defaultwerten (gemäß letzter Seite)
    Dim signatureLoadedDocument As PdfLoadedDocument = Nothing

    Dim sigParams As SignatureParams = GetSignatureParams(inplaceSigParams, signaturepagefile, pfxpath, password, "language-default")

    Select Case sourceinfo.Extension.Trim.ToLower
      Case ".pdf"
        Dim pdfsigpage As TempFile = Nothing
        If isSignature Then
          Dim sigfields As New SortedList(Of String, String)
          SetSignatureFielsData(sigfields, sigParams)
          ' Renders the signature page from the HTML template with the signer fields filled in;
          ' its first page is appended later only when no in-place params were given.
          pdfsigpage = PdfHelper.CreatePDFFromHTMLTemplate(signaturepagefile, "signature.pdf", sigfields, False, "", "language-default", 0)
        End If
        Dim targetpdf As New TempFile("", sourceinfo.Name, "")
        Dim newpdf As PdfDocument = New PdfDocument(PdfConformanceLevel.None)
        Dim loadedPdfDocument As PdfLoadedDocument = New PdfLoadedDocument(sourcepath)
        ' Copies all pages into a fresh document with no conformance level, so encryption, page
        ' import and signing act on this copy rather than on the loaded source.
        newpdf.ImportPageRange(loadedPdfDocument, 0, loadedPdfDocument.Pages.Count - 1)
        'hier ggf verschlüsseln lt Flag

        If encryptPDF Then
          If newpdf.Conformance <> PdfConformanceLevel.None Then
            Throw New NotSupportedException("Ein PDFA-Dokument kann nicht nachträglich verschlüsselt werden.")
          End If
          Dim security = newpdf.Security
          security.KeySize = PdfEncryptionKeySize.Key256Bit
          security.Algorithm = PdfEncryptionAlgorithm.AES
          ' secret is ByRef: when empty, a generated password is stored in it so the caller learns
          ' what the PDF was locked with.
          If secret.Length = 0 Then secret = GetSecretString()
          security.UserPassword = secret
        End If

        If isSignature Then
          ' With in-place params the signature goes onto an existing page; otherwise the separate
          ' signature page is added first, so LastPage then targets it.
          If inplaceSigParams Is Nothing Then
            signatureLoadedDocument = New PdfLoadedDocument(pdfsigpage.Path)
            newpdf.ImportPage(signatureLoadedDocument, 0)
          End If
          ApplySignature(pfxpath, pngpath, password, sigParams, newpdf)
        End If

        ' The loaded sources are closed and disposed only after Save.
        newpdf.Save(targetpdf.Path)
        loadedPdfDocument.Close()
        loadedPdfDocument.Dispose()
        If signatureLoadedDocument IsNot Nothing Then
          signatureLoadedDocument.Close()
          signatureLoadedDocument.Dispose()
        End If
        Return targetpdf

      ' Word, text and RTF sources are loaded through WordDocument and converted by
      ' DocToPDFConverter.
      Case ".docx", ".doc", ".txt", ".rtf"
        Dim pdfsigpage As TempFile = Nothing
        If isSignature Then
          Dim sigfields As New SortedList(Of String, String)
          SetSignatureFielsData(sigfields, sigParams)
          pdfsigpage = PdfHelper.CreatePDFFromHTMLTemplate(signaturepagefile, "signature.pdf", sigfields, False, "", "language-default", 0)
        End If
        Dim worddocument As New WordDocument(sourceinfo.FullName)
        Dim converter As New DocToPDFConverter()

        Dim targetpdf As PdfDocument
        targetpdf = converter.ConvertToPDF(worddocument)

        Dim pdfName As String = ChangeFileExtension(sourceinfo.Name, "pdf")
        Dim targettempPDF As New TempFile("", sourceinfo.Name, "")

        ' The converted document is saved to a temp file and reloaded, so its pages can be copied
        ' into a new document that then receives attachments, encryption and signature.
        targetpdf.Save(targettempPDF.Path)
        Dim newpdf As PdfDocument = New PdfDocument(PdfConformanceLevel.None)
        Dim loadedPdfDocument As PdfLoadedDocument = New PdfLoadedDocument(targettempPDF.Path)
        newpdf.ImportPageRange(loadedPdfDocument, 0, loadedPdfDocument.Pages.Count - 1)

        'Attachments 
        If attachments IsNot Nothing Then
          ' Each key is a file path read into the attachment and each value becomes its
          ' description.
          For Each attn As String In attachments.Keys
            Dim attachment = New PdfAttachment(attn)
            attachment.ModificationDate = DateTime.Now
            attachment.Description = attachments(attn)
            newpdf.Attachments.Add(attachment)
          Next
        End If

        Dim targetpdftemp = New TempFile("", sourceinfo.Name, "")
        If encryptPDF Then
          Dim security = newpdf.Security
          security.KeySize = PdfEncryptionKeySize.Key256Bit
          security.Algorithm = PdfEncryptionAlgorithm.AES
          If secret.Length = 0 Then secret = GetSecretString()
          security.UserPassword = secret
        End If
        If isSignature Then
          If inplaceSigParams Is Nothing Then
            signatureLoadedDocument = New PdfLoadedDocument(pdfsigpage.Path)
            newpdf.ImportPage(signatureLoadedDocument, 0)
          End If
          ApplySignature(pfxpath, pngpath, password, sigParams, newpdf)
        End If

        newpdf.Save(targetpdftemp.Path)
        worddocument.Close()
        ' The temp file first carries the source name and is then renamed to that name with a .pdf
        ' extension, e.g. 'letter.docx' becomes 'letter.pdf'.
        targetpdftemp.RenameFile(pdfName)
        targetpdf.Close()
        targetpdf.Dispose()
        loadedPdfDocument.Close()
        loadedPdfDocument.Dispose()
        If signatureLoadedDocument IsNot Nothing Then
          signatureLoadedDocument.Close()
          signatureLoadedDocument.Dispose()
        End If
        Return targetpdftemp
      Case Else
        ' Unsupported types either throw or are copied unchanged into a new TempFile, so without
        ' throwIfNotPossible the caller always receives a file and must check its extension to
        ' know which happened.
        If throwIfNotPossible Then
          Throw New NotSupportedException("Die Datei '" & sourceinfo.Name & "' kann nicht in PDF konvertiert werden (nicht unterstützter Dateityp)")
        Else
          Dim copytarget As New TempFile("", sourceinfo.Name, "")
          My.Computer.FileSystem.CopyFile(sourcepath, copytarget.Path, True)
          Return copytarget
        End If
    End Select

  End Function

  ''' <summary>
  ''' Produces PDF/A-3B directly from the converter; unlike ConvertToPDF there is no encryption,
  ''' which PDF/A does not allow, and .pdf sources fall to the unsupported branch.
  ''' </summary>
  Public Shared Function ConvertToPDFA3(sourcepath As String,
                                        Optional throwIfNotPossible As Boolean = False,
                                        Optional ByVal isSignature As Boolean = False,
                                        Optional ByVal pfxpath As String = "",
                                        Optional ByVal pngpath As String = "",
                                        Optional ByVal password As String = "",
                                        Optional ByVal signaturepagefile As String = "default.signaturepage.html",
                                        Optional ByVal zugferdlevel As ZugferdConformanceLevel = ZugferdConformanceLevel.None,
                                        Optional ByVal zugferdxmldata As MemoryStream = Nothing,
                                        Optional ByVal inplaceSigParams As SignatureParams = Nothing
                                      ) As TempFile


    Dim sourceinfo As FileInfo = My.Computer.FileSystem.GetFileInfo(sourcepath)

    'Hole Signaturparameter mit Defaultwerten (gemäß letzter Seite)
    Dim signatureLoadedDocument As PdfLoadedDocument = Nothing

    Dim sigParams As SignatureParams = GetSignatureParams(inplaceSigParams, signaturepagefile, pfxpath, password, "language-default")

    Select Case sourceinfo.Extension.Trim.ToLower
      Case ".docx", ".doc", ".txt", ".rtf"
        Dim pdfsigpage As TempFile = Nothing
        If isSignature Then
          Dim sigfields As New SortedList(Of String, String)
          SetSignatureFielsData(sigfields, sigParams)
          pdfsigpage = PdfHelper.CreatePDFFromHTMLTemplate(signaturepagefile, "signature.pdf", sigfields, False, "", "language-default", 0)
        End If
        Dim worddocument As New WordDocument(sourceinfo.FullName)
        Dim converter As New DocToPDFConverter()

        ' Conformance must be set on the converter before ConvertToPDF so the document is created
        ' as PDF/A-3B.
        converter.Settings.PdfConformanceLevel = PdfConformanceLevel.Pdf_A3B

        Dim targetpdf As PdfDocument = converter.ConvertToPDF(worddocument)
        ' The ZUGFeRD invoice XML is embedded only when both a level and the stream are given; it
        ' is attached as 'ZUGFeRD-invoice.xml' with the Alternative relationship and marked as
        ' version 1.0.
        If zugferdlevel <> ZugferdConformanceLevel.None AndAlso zugferdxmldata IsNot Nothing Then
          targetpdf.ZugferdConformanceLevel = zugferdlevel
          targetpdf.ZugferdVersion = ZugferdVersion.ZugferdVersion1_0
          Dim xmlAttachment = New PdfAttachment("ZUGFeRD-invoice.xml", zugferdxmldata)
          xmlAttachment.Relationship = PdfAttachmentRelationship.Alternative
          xmlAttachment.ModificationDate = DateTime.Now
          xmlAttachment.Description = "ZUGFeRD-invoice"
          xmlAttachment.MimeType = "application/xml"
          targetpdf.Attachments.Add(xmlAttachment)
        End If

        Dim pdfName As String = ChangeFileExtension(sourceinfo.Name, "pdf")
        Dim targetTempPDF As New TempFile("", sourceinfo.Name, "")

        If isSignature Then
          If inplaceSigParams Is Nothing Then
            signatureLoadedDocument = New PdfLoadedDocument(pdfsigpage.Path)
            ' Here the signature page is imported straight into the converted document, without
            ' the save-and-reload used by ConvertToPDF.
            targetpdf.ImportPage(signatureLoadedDocument, 0)
          End If
          ApplySignature(pfxpath, pngpath, password, sigParams, targetpdf)
        End If

        targetpdf.Save(targetTempPDF.Path)
        worddocument.Close()
        targetTempPDF.RenameFile(pdfName)
        targetpdf.Close()
        targetpdf.Dispose()
        If signatureLoadedDocument IsNot Nothing Then
          signatureLoadedDocument.Close()
          signatureLoadedDocument.Dispose()
        End If
        Return targetTempPDF
      Case Else
        If throwIfNotPossible Then
          Throw New NotSupportedException("Die Datei '" & sourceinfo.Name & "' kann nicht in PDF konvertiert werden (nicht unterstützter Dateityp)")
        Else
          Dim copytarget As New TempFile("", sourceinfo.Name, "")
          My.Computer.FileSystem.CopyFile(sourcepath, copytarget.Path, True)
          Return copytarget
        End If
    End Select

  End Function

  ''' <summary>
  ''' Requests 5 characters from the letter set, 2 from the digits and 1 from the special set and
  ''' joins them in that order; the sets leave out easily confused characters such as uppercase I, L
  ''' and O, lowercase i and o, and the digit 0.
  ''' </summary>
  Public Shared Function GetSecretString() As String
    Dim letters As String = "ABCDEFGHJKMNPQRSTUVWXYZabcdefghjklmnpqrstuvwxyz"
    Dim numbers As String = "123456789"
    Dim special As String = "!#+?$-&"
    Return Util.GenerateRandomString(5, letters) & Util.GenerateRandomString(2, numbers) & Util.GenerateRandomString(1, special)
  End Function


End Class

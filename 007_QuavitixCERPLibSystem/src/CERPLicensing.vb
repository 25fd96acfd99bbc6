' Verifies an RSA-signed XML license file and keeps its contents in shared state for the rest of
' the application. LoadLicense is the entry point. It reads a debug registry list of components to
' treat as unlicensed and gets the public key from an XML string or through LoadKey. It then
' checks the enveloped signature with VerifyXmlFile, reloads the file, and fills the component
' lists, licensee fields and expiry date. The check methods and read-only properties only read
' that state, so they give meaningful answers only after LoadLicense has run; the properties that
' query the XML need a loaded license. SignXmlFile writes files in the layout VerifyXmlFile
' expects.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Text
Imports System.IO
''' <summary>
''' Used for every licensing failure. The inner exception carries the underlying XML or crypto
''' error, which LoadLicense appends to its dialog text.
''' </summary>
Public Class CERPLicensingException : Inherits Exception
    Public Sub New(message As String, Optional innerException As Exception = Nothing)
        MyBase.New(message, innerException)
    End Sub
End Class

''' <summary>
''' Static helpers for XML digital signatures: loading an RSA key, signing a whole document with an
''' enveloped signature, and checking such a signature.
''' </summary>
Public Class CERPLicensingXML
    ''' <summary>
    ''' Loads the key file as an XML document and imports its outer XML as RSA key parameters. Any
    ''' load or parse error is rethrown as a CERPLicensingException naming the file.
    ''' </summary>
    Public Shared Function LoadKey(keyfile As String) As RSACryptoServiceProvider
        Dim mRSA As RSACryptoServiceProvider = New RSACryptoServiceProvider
        Try
            Dim mDoc As XmlDocument = New XmlDocument
            mDoc.Load(keyfile)
            ' FromXmlString expects the RSAKeyValue layout produced by RSA.ToXmlString.
            mRSA.FromXmlString(mDoc.OuterXml)
        Catch ex As Exception
            Dim mEx As CERPLicensingException = New CERPLicensingException("Das Einlesen des Öffentlichen Schlüssels aus der Datei '" + keyfile + "' zum Analysieren der signierten Lizenzdateien ist fehlgeschlagen. ", ex)
            Throw mEx
        End Try
        Return mRSA
    End Function

    ''' <summary>
    ''' Signs FileName with Key and writes the result to SignedFileName, leaving the source file
    ''' unchanged. The signature covers the whole document and is appended inside the root element,
    ''' which is where VerifyXmlFile finds it.
    ''' </summary>
    Public Shared Sub SignXmlFile(FileName As String, SignedFileName As String, Key As RSA)
        ' Create a new XML document.
        Dim xmlDoc As XmlDocument = New XmlDocument
        ' Load the passed XML file using its name.
        xmlDoc.Load(New XmlTextReader(FileName))
        ' Create a SignedXml object.
        Dim signedXml As SignedXml = New SignedXml(xmlDoc)
        ' Add the key to the SignedXml document.
        signedXml.SigningKey = Key
        ' Create a reference to be signed.
        Dim reference As Reference = New Reference
        ' An empty Uri references the whole document that contains the signature.
        reference.Uri = ""
        ' Add an enveloped transformation to the reference.
        Dim env As XmlDsigEnvelopedSignatureTransform = New XmlDsigEnvelopedSignatureTransform
        ' The enveloped transform leaves the Signature element out of the digest, so appending
        ' that element afterwards does not invalidate the signature.
        reference.AddTransform(env)
        ' Add the reference to the SignedXml object.
        signedXml.AddReference(reference)
        ' Compute the signature.
        signedXml.ComputeSignature()
        ' Get the XML representation of the signature and save
        ' it to an XmlElement object.
        Dim xmlDigitalSignature As XmlElement = signedXml.GetXml()
        ' Append the element to the XML document.
        xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(xmlDigitalSignature, True))
        ' Canonicalization ignores the XML declaration, so dropping it does not change the digest.
        If TypeOf (xmlDoc.FirstChild) Is XmlDeclaration Then
            xmlDoc.RemoveChild(xmlDoc.FirstChild)
        End If
        ' Save the signed XML document to disk.
        Dim xmltw As XmlTextWriter = New XmlTextWriter(SignedFileName, New UTF8Encoding(False))
        ' WriteTo emits the nodes as loaded, without added indentation, so whitespace inside the
        ' signed content stays identical.
        xmlDoc.WriteTo(xmltw)
        xmltw.Close()
    End Sub
    ''' <summary>
    ''' Loads the file, takes the first element named Signature anywhere in it, and checks it
    ''' against Key, returning False on a mismatch. If no Signature element exists, nodeList(0) is
    ''' Nothing and LoadXml throws. That error and any load error become a CERPLicensingException,
    ''' so a missing or unreadable file throws instead of returning False.
    ''' </summary>
    Public Shared Function VerifyXmlFile(Name As String, Key As RSA) As Boolean
        Try
            ' Create a new XML document.
            Dim xmlDocument As XmlDocument = New XmlDocument
            ' Load the passed XML file into the document. 
            xmlDocument.Load(Name)
            ' Create a new SignedXml object and pass it the XML document class.
            Dim signedXml As SignedXml = New SignedXml(xmlDocument)
            ' Find the "Signature" node and create a new XmlNodeList object.
            Dim nodeList As XmlNodeList = xmlDocument.GetElementsByTagName("Signature")
            ' Load the signature node.
            signedXml.LoadXml(nodeList(0))
            ' Check the signature and return the result.
            Return signedXml.CheckSignature(Key)
        Catch ex As Exception
            Dim mex As CERPLicensingException = New CERPLicensingException("Die Prüfung der Signatur der Lizenzdatei '" + Name + "' ist fehlgeschlagen. Die Lizenz ist ungültig oder nicht vorhanden.", ex)
            Throw mex
        End Try
    End Function

End Class

''' <summary>
''' All members are Shared, so one loaded license serves the whole application domain.
''' </summary>
<ClassVersion("License Manager", 2, 4, 500, "", "", "")>
Public Class CERPLicensing

    ''' <summary>
    ''' One entry per child element of license/licensedComponents: the element name and whether its
    ''' text is exactly "1".
    ''' </summary>
    Public Structure LicensedComponentStructure
        Dim ComponentName As String
        Dim IsLicensed As Boolean
    End Structure
    ''' <summary>
    ''' Separates components absent from the file from those listed with a value other than "1".
    ''' </summary>
    Public Enum LicensedComponentStates As Integer
        NotListed = 1
        Listed_Licensed = 2
        Listed_NotLicensed = 3
    End Enum
    ''' <summary>
    ''' Holds only the components whose value is "1", keyed by element name with a case-sensitive
    ''' comparison.
    ''' </summary>
    Public Shared ReadOnly Property LicensedComponents As SortedList(Of String, LicensedComponentStructure)
        Get
            Return mLicensedComponents
        End Get
    End Property

    Public Shared ReadOnly Property LicensedEdition As String
        Get
            ' Reads InnerText without a Nothing check, so it throws when no license is loaded or
            ' the edition element is missing.
            Return mLicenseXML.SelectSingleNode("license/edition").InnerText
        End Get
    End Property
    Public Shared ReadOnly Property LicensedLicenseType As String
        Get
            Return mLicenseXML.SelectSingleNode("license/appedition").InnerText
        End Get
    End Property

    Public Shared ReadOnly Property LicenseeCompany As String
        Get
            Return mLicenseeCompany
        End Get
    End Property

    Public Shared ReadOnly Property LicenseeUser As String
        Get
            Return mLicenseeUser
        End Get
    End Property
    ''' <summary>
    ''' Returned as the raw element text; no number parsing happens here.
    ''' </summary>
    Public Shared ReadOnly Property LicenseMaxUser As String
        Get
            Return mLicenseXML.SelectSingleNode("license/appuser").InnerText
        End Get
    End Property
    Public Shared ReadOnly Property LicenseXML As XmlDocument
        Get
            Return mLicenseXML
        End Get
    End Property

    ''' <summary>
    ''' Date.MinValue when the license has no validuntil element.
    ''' </summary>
    Public Shared ReadOnly Property ValidUntil As DateTime
        Get
            Return mValidUntil
        End Get
    End Property

    Private Shared mLicenseeCompany As String, mLicenseeUser As String
    Private Shared mValidUntil As DateTime
    Private Shared mLicensedComponents As New SortedList(Of String, LicensedComponentStructure)
    ''' <summary>
    ''' Every listed component, including those not licensed, so CheckLicensedComponentState can
    ''' tell "listed but not licensed" from "not listed".
    ''' </summary>
    Private Shared mLicensedComponentsAll As New SortedList(Of String, LicensedComponentStructure)
    Private Shared mLicenseXML As XmlDocument = Nothing
    ''' <summary>
    ''' Optional mapping from a component key to the display name used in the not-licensed message.
    ''' </summary>
    Private Shared mLicenseComponentLookupCallback As Func(Of String, String)
    ''' <summary>
    ''' Component names from the registry that are reported as unlicensed even when the license
    ''' grants them.
    ''' </summary>
    Private Shared mSimulateNotLicensed As New List(Of String)
    ''' <summary>
    ''' Returns True only when the component is licensed and not in the simulation list; otherwise
    ''' it optionally shows an error box and returns False. Example: with
    ''' &lt;Export&gt;0&lt;/Export&gt; in the file, "Export" is not a key of mLicensedComponents, so
    ''' the call returns False.
    ''' </summary>
    Public Shared Function CheckLicensedComponent(component As String, Optional bDisplayMessage As Boolean = True) As Boolean
        If Not mLicensedComponents.ContainsKey(component) OrElse mSimulateNotLicensed.Contains(component) Then
            If bDisplayMessage Then MessageBox.ShowError(LocalizationHelper.LocalizeParameters("Sie verfügen leider nicht über die notwendige Lizenz, um das Funktionsmerkmal '%p1%' zu nutzen." & vbCrLf & vbCrLf & "Wenden Sie sich an Ihren Administrator, um zu erfahren, wie Sie diese Lizenz erhalten können.", TranslateComponentName(component), "", "", ""), "Lizenz nicht vorhanden", Nothing)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Falls back to the raw key when no callback is set.
    ''' </summary>
    Protected Shared Function TranslateComponentName(component As String) As String
        If mLicenseComponentLookupCallback Is Nothing Then
            Return component
        Else
            Return mLicenseComponentLookupCallback.Invoke(component)
        End If
    End Function
    ''' <summary>
    ''' Example: &lt;Reports&gt;0&lt;/Reports&gt; gives Listed_NotLicensed. A name absent from the
    ''' file gives NotListed. A licensed name also present in SimulateNotLicensed gives
    ''' Listed_NotLicensed.
    ''' </summary>
    Public Shared Function CheckLicensedComponentState(component As String) As LicensedComponentStates
        'To avoid an exception if a component is listed, we don't use the IF condition to also check for the license state
        If mLicensedComponentsAll.ContainsKey(component) Then
            If mLicensedComponentsAll(component).IsLicensed AndAlso Not mSimulateNotLicensed.Contains(component) Then
                Return LicensedComponentStates.Listed_Licensed
            Else
                Return LicensedComponentStates.Listed_NotLicensed
            End If
        Else
            Return LicensedComponentStates.NotListed
        End If
    End Function

    ''' <summary>
    ''' Looks up license/&lt;path&gt; with the path lowercased, so only lowercase element names are
    ''' found. Returns Nothing when the node is missing, no license is loaded, or path is Nothing,
    ''' because every exception is swallowed. The value is always a String or Nothing despite the
    ''' Object return type.
    ''' </summary>
    Public Shared Function GetLicenseValue(path As String) As Object
        Dim ret As String = Nothing
        Try
            ret = mLicenseXML.SelectSingleNode("license/" + path.ToLower()).InnerText
        Catch ex As Exception
        Finally
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Returns the live list, so names added at runtime affect later checks at once. LoadLicense
    ''' appends to it without clearing, so each load adds the registry entries again.
    ''' </summary>
    Public Shared ReadOnly Property SimulateNotLicensed As List(Of String)
        Get

            Return mSimulateNotLicensed
        End Get
    End Property

    ''' <summary>
    ''' Must be set before a failing check for that check's message to show a display name.
    ''' </summary>
    Public Shared Property LicenseComponentLookupCallback As Func(Of String, String)
        Get
            Return mLicenseComponentLookupCallback
        End Get
        Set(value As Func(Of String, String))
            mLicenseComponentLookupCallback = value
        End Set
    End Property

    ''' <summary>
    ''' Steps run in a fixed order: simulation list, key, signature, parsing, application name,
    ''' expiry. A non-empty pubkey XML string takes precedence over pubkeyfile. The file is read a
    ''' second time after verification because VerifyXmlFile does not return its document. Shared
    ''' fields are updated as parsing proceeds, so a rejection for a wrong application or an expired
    ''' date still leaves the new components and licensee in place when the method throws.
    ''' </summary>
    Public Shared Sub LoadLicense(pubkeyfile As String, licfile As String, Optional appnames As List(Of String) = Nothing, Optional pubkey As String = "")
        Dim strItem As String = CERPRegistry.GetStringValue("Debug", "SimulateNotLicensed", "", CERPRegistry.Hives.UsePredefined)
        ' The registry value is a semicolon-separated list. Blank entries are skipped, but kept
        ' entries are not trimmed, so " Export" with a space would not match "Export".
        Dim strSim As String() = strItem.Split(";"c)
        For Each strItem In strSim
            If strItem.Trim().Length > 0 Then mSimulateNotLicensed.Add(strItem)
        Next
        CERPTracing.GetInstance.Trace("Lizenz: Die Anwendungslizenz wird geprüft und es wird ermittelt, welche Komponenten der Anwendung lizensiert sind. Der Pfad zur öffentlichen Schlüsseldatei ist '" + pubkeyfile + "'", CERPTracing.TraceLevels.Information, 1, False)
        Try
            Dim mRSA As RSACryptoServiceProvider = New RSACryptoServiceProvider
            ' pubkey is an RSA key in XML form; when it is empty, LoadKey reads the key from
            ' pubkeyfile instead.
            If pubkey.Length > 0 Then
                mRSA.FromXmlString(pubkey)
            Else
                mRSA = CERPLicensingXML.LoadKey(pubkeyfile)
            End If
            Dim bResult As Boolean = CERPLicensingXML.VerifyXmlFile(licfile, mRSA)
            ' VerifyXmlFile throws for unreadable or unsigned files, so only a signature mismatch
            ' reaches this branch.
            If Not bResult Then
                Throw New CERPLicensingException("Die Signatur der Lizenzdatei stimmt nicht mit dem Inhalt der Lizenzdatei überein. Möglicherweise wurde die Lizenzdatei unberechtigt geändert. Die Lizenz ist nicht gültig.")
            End If
            Dim mDoc As XmlDocument = New XmlDocument
            Try
                mDoc.Load(licfile)
            Catch ex As Exception
                Throw New CERPLicensingException("Beim Einlesen der Lizenzdatei '" + licfile + "' ist ein Fehler aufgetreten. Die Lizenz kann nicht verifiziert werden.", ex)
            End Try
            ' Assigned before the content checks, so the XML-based properties reflect this file
            ' even if a later step fails.
            mLicenseXML = mDoc
            Dim strAppName As String
            Dim strUsername As String
            Dim strOrganization As String
            Dim strValidUntil As String = ""
            Try
                strAppName = mDoc.SelectSingleNode("license/appname").InnerText
                strUsername = mDoc.SelectSingleNode("license/licensee/username").InnerText
                strOrganization = mDoc.SelectSingleNode("license/licensee/organisation").InnerText
                ' validuntil is optional. A missing appname or licensee element throws a
                ' NullReferenceException, which is rewrapped below as a format error.
                If mDoc.SelectSingleNode("license/validuntil") IsNot Nothing Then strValidUntil = mDoc.SelectSingleNode("license/validuntil").InnerText
                mLicenseeUser = strUsername
                mLicenseeCompany = strOrganization
                mLicensedComponents.Clear()
                mLicensedComponentsAll.Clear()
                ' Each child element becomes a component named after the element. Text "1" means
                ' licensed; any other text, such as "true" or "01", means listed but not licensed.
                ' A repeated element name makes SortedList.Add throw, which is also reported as a
                ' format error.
                Dim mchildren As XmlNodeList = mDoc.SelectSingleNode("license/licensedComponents").ChildNodes
                Dim mChild As XmlNode
                For Each mChild In mchildren
                    Dim mcomp As New LicensedComponentStructure()
                    mcomp.ComponentName = mChild.Name
                    mcomp.IsLicensed = (mChild.InnerText = "1")
                    If mChild.InnerText = "1" Then mLicensedComponents.Add(mcomp.ComponentName, mcomp)
                    mLicensedComponentsAll.Add(mcomp.ComponentName, mcomp)
                Next
            Catch ex As Exception
                Throw New CERPLicensingException("Bei der Analyse der Lizenzdatei '" + licfile + "' ist ein Fehler aufgetreten. Die Lizenzdatei hat nicht das erwartete Format. Die Lizenz kann nicht verifiziert werden.", ex)
            End Try
            Dim bAppFound As Boolean = False
            Dim strAppNotFound As String = ""
            ' With appnames Nothing, any application name is accepted. With an empty list,
            ' bAppFound stays False and the error names an empty application.
            If appnames Is Nothing Then
                bAppFound = True
            Else
                ' Matching ignores case and surrounding spaces. Example: for {"Client", "Server"},
                ' a license appname of " server " matches on the second entry. When nothing
                ' matches, strAppNotFound holds the last name tried.
                For Each cAppname As String In appnames
                    strAppNotFound = cAppname
                    If strAppName.ToLower.Trim = cAppname.ToLower.Trim Then bAppFound = True : Exit For
                Next
            End If
            If Not bAppFound Then
                Throw New CERPLicensingException("Die Lizenz ist nicht für diese Anwendung geeignet (Anwendungsname der Lizenz unterscheidet sich vom aktuellen Anwendungsnamen). Benötigt wird eine korrekte Lizenzdatei für die Anwendung '" + strAppNotFound + "'. Die Informationen der Lizenzdatei sind möglicherweise fehlerhaft oder ungültig. ")
            End If

            If strValidUntil <> "" Then
                ' CDate parses with the current culture, so the stored text must be in a format
                ' that culture accepts; a parse failure ends up in the catch block below.
                Dim D As DateTime = CDate(strValidUntil)
                mValidUntil = D
                ' Compares against Today at midnight, so the stored date itself is still valid and
                ' the license fails from the following day.
                If DateTime.Compare(DateTime.Today, D) > 0 Then
                    Throw New CERPLicensingException("Die Lizenz für diese Anwendung ist abgelaufen. Sie war nur bis zum '" + strValidUntil + "' gültig. Wenden Sie sich an den Hersteller der Anwendung, um eine neue Lizenz oder unbeschränkte zu erhalten.")
                End If
            Else
                mValidUntil = Date.MinValue
            End If
            CERPTracing.GetInstance.Trace("Lizenz: Die Lizenz wurde erfolgreich geprüft und es wurden die lizensierten Komponenten der Anwendung ermittelt.", CERPTracing.TraceLevels.Verbose1, 1, False)
        Catch mEx As Exception
            CERPTracing.GetInstance.Trace("Lizenz: Bei der Prüfung der Anwendungslizenz ist ein Fehler aufgetreten. Die Anwendungslizenz ist nicht gültig. Die Fehlermeldung der Lizenzprüfung war '" + mEx.Message + "'", CERPTracing.TraceLevels.AppError, 1, False)
            Dim mFrm As New WinLicenseError
            mFrm.txtLicenseError.Text = mEx.Message
            If mEx.InnerException IsNot Nothing Then
                mFrm.txtLicenseError.Text += vbCrLf + vbCrLf + mEx.InnerException.Message
            End If
            mFrm.StartPosition = FormStartPosition.CenterScreen
            ' Clears the selection so the error text is not highlighted when the dialog opens.
            mFrm.txtLicenseError.SelectionLength = 0
            mFrm.ShowDialog()
            Throw mEx
        End Try
    End Sub
End Class

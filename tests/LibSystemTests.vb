Imports System.IO
Imports System.Security.Cryptography
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of part 007 (LibSystem): settings from XML files and registry, licence file signature,
''' tracing and the command line interpreter.
''' </summary>
Public Class LibSystemTests
    Implements IDisposable

    ''' <summary>
    ''' xunit builds a new instance for each test, so each test gets its own temp directory and
    ''' registry key, and Dispose removes both again.
    ''' </summary>
    Private ReadOnly m_dir As String = TempDirs.CreateLocalTempDir()
    ''' <summary>
    ''' A GUID-named key under the user hive keeps each test's registry values apart from other
    ''' tests and from real settings.
    ''' </summary>
    Private ReadOnly m_regkey As String = "Software\CERPLibSystemTests\" & Guid.NewGuid.ToString("N")

    Public Sub New()
        ' Tracing writes into m_dir; the tracing test reads its log file from there.
        CERPTracing.Initialize("libsystemtests", m_dir)
        ' CERPRegistry reads and writes its user values under the test key from here on.
        CERPRegistry.BaseKey_User = m_regkey
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' With False, deleting does not throw when a test never created the key.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(m_regkey, False)
        CERPRegistry.BaseKey_User = ""
        ' m_dir holds no settings file of its own, so this empties the loaded settings again.
        CERPApplicationSettings.GetInstance.LoadXMLSettings(m_dir)
        TempDirs.DeleteLocalTempDir(m_dir)
    End Sub

    <Fact>
    Public Sub Settings_UserSettingFromRegistryWins_OtherSettingsFromFile()
        ' The repository setting is flagged as a user setting; RenderMode is not.
        Dim xmldir As String = Directory.CreateDirectory(Path.Combine(m_dir, "settings")).FullName
        File.WriteAllText(Path.Combine(xmldir, "app.xml"),
            "<settings>" &
            "<setting><key>Paths</key><valuename>repository</valuename><valuetype>sz</valuetype><value>/srv/repo</value><isusersetting>1</isusersetting></setting>" &
            "<setting><key>Rendering</key><valuename>RenderMode</valuename><valuetype>sz</valuetype><value>pdf</value></setting>" &
            "</settings>")
        CERPApplicationSettings.GetInstance.LoadXMLSettings(xmldir)

        ' No registry value exists yet, so the file's value is returned.
        Assert.Equal("/srv/repo", CERPApplicationSettings.GetInstance.GetSettingValue("Paths", "repository", "x"))
        CERPRegistry.SetValue("Paths", "repository", "/home/me/repo", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
        ' RenderMode is not a user setting, so this registry value must not win over the file's
        ' "pdf".
        CERPRegistry.SetValue("Rendering", "RenderMode", "rtf", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
        ' Width exists only in the registry, as a DWord; it comes back as 640 rather than the
        ' default 0.
        CERPRegistry.SetValue("UserInterface", "Width", 640, Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)

        Assert.Equal("/home/me/repo", CERPRegistry.GetValue("Paths", "repository", "x", CERPRegistry.Hives.ApplicationSettings))
        Assert.Equal("pdf", CERPApplicationSettings.GetInstance.GetSettingValue("Rendering", "RenderMode", "x"))
        Assert.Equal(640, CERPApplicationSettings.GetInstance.GetSettingValue("UserInterface", "Width", 0))
        Assert.Equal("none", CERPApplicationSettings.GetInstance.GetSettingValue("UserInterface", "Missing", "none"))
        ' Reading the registry value must not overwrite the file entry: once it is removed, the file value is back.
        Assert.Equal("/home/me/repo", CERPApplicationSettings.GetInstance.GetSettingValue("Paths", "repository", "x"))
        ' Once the user's value is gone, the lookup falls back to the file entry, which must still
        ' be intact.
        CERPRegistry.DeleteValue("Paths", "repository", CERPRegistry.Hives.UsePredefined)
        Assert.Equal("/srv/repo", CERPApplicationSettings.GetInstance.GetSettingValue("Paths", "repository", "x"))
    End Sub

    <Fact>
    Public Sub Licensing_UnsignedLicenceFileIsRefused()
        Dim lic As String = Path.Combine(m_dir, "license.xml")
        File.WriteAllText(lic, "<license><appname>DispoCalc</appname><appedition>Advanced</appedition></license>")
        ' The file carries no signature at all, so verifying it against any fresh 2048-bit key has
        ' to throw.
        Using rsa As New RSACryptoServiceProvider(2048)
            Assert.Throws(Of CERPLicensingException)(Function() CERPLicensingXML.VerifyXmlFile(lic, rsa))
        End Using
    End Sub

    <Fact>
    Public Sub Tracing_WritesMessagesUpToTheTraceLevel()
        ' Messages above the Warning level, such as Verbose3, must not reach the log.
        CERPTracing.GetInstance.SetTraceLevel(CERPTracing.TraceLevels.Warning)
        CERPTracing.GetInstance.Trace("tracing-test warning", CERPTracing.TraceLevels.Warning)
        CERPTracing.GetInstance.Trace("tracing-test verbose", CERPTracing.TraceLevels.Verbose3)

        Dim log As String
        ' FileShare.ReadWrite lets the file be opened for reading while the tracing writer may
        ' still hold it open.
        Using r As New StreamReader(New FileStream(CERPTracing.GetInstance.LogFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            log = r.ReadToEnd
        End Using
        Assert.Contains("tracing-test warning", log)
        Assert.DoesNotContain("tracing-test verbose", log)
    End Sub

    ''' <summary>
    ''' Set by OnCommandExecuted: the command path that was run and its arguments.
    ''' </summary>
    Private m_executed As String
    Private m_args As List(Of String)

    Private Sub OnCommandExecuted(parsedline As String, commandlist As List(Of CERPCommandLineInterpreterCommand), args As List(Of String), ByRef isLineFeed As Boolean)
        m_executed = parsedline
        ' Copied into a new list, so the assertions see the arguments as they were when the event
        ' fired.
        m_args = New List(Of String)(args)
    End Sub

    <Fact>
    Public Sub CommandLineInterpreter_ParsesCommandPathAndArguments()
        Dim cli As New CERPCommandLineInterpreter
        cli.Initialize()
        ' The parent command "db" must exist before "db backup" can be created under it.
        cli.CreateCommand("db", "Datenbank", True)
        cli.CreateCommand("db backup", "Sicherung")
        AddHandler cli.CommandExecuted, AddressOf OnCommandExecuted

        ' The words that match the command path "db backup" select the command; the remaining
        ' words, "full" and "/tmp/x.bak", become the arguments.
        cli.Parse("db backup full /tmp/x.bak")

        Assert.Equal("db backup", m_executed)
        Assert.Equal({"full", "/tmp/x.bak"}, m_args)
        ' Keywords are typed in any case, as the help shows them in upper case.
        m_executed = Nothing
        cli.Parse("DB Backup full")
        Assert.Equal("db backup", m_executed)
        ' A subcommand whose parent "nosuch" was never created is refused.
        Assert.Throws(Of CERPException)(Sub() cli.CreateCommand("nosuch backup"))
    End Sub

    <Fact>
    Public Sub Conv_ReadsGroupedNumbersAndKeepsTheDefault()
        ' 1500 written with the current culture's thousands separator, e.g. "1.500" in de-DE.
        Assert.Equal(1500, Conv.ToInteger((1500).ToString("N0")))
        ' "abc" cannot be read as a number, so the given default 7 comes back.
        Assert.Equal(7D, Conv.ToDecimal("abc", 7D))
    End Sub

    <Fact>
    Public Sub FileHelper_IsWordDocument_TakesAnUpperCaseExtension()
        Assert.True(FileHelper.IsWordDocument("REPORT.DOCX"))
        ' A .dotx template does not count as a Word document.
        Assert.False(FileHelper.IsWordDocument("vorlage.dotx"))
    End Sub

    <Fact>
    Public Sub SimpleAES_KeepsUmlautsThroughEncryptAndDecrypt()
        Dim aes As New SimpleAES
        Assert.Equal("Käse-Passwort", aes.Decrypt(aes.Encrypt("Käse-Passwort", "pass"), "pass"))
    End Sub

    <Fact>
    Public Sub ShowException_CriticalErrorCallsTheEndApplicationCallback()
        Dim ended As Integer = 0
        ' The second overload is called with no owner form.
        Dim owner As System.Windows.Forms.Form = Nothing
        ' ShowException shows a modal dialog; the timer closes every open exception dialog every
        ' 200 ms, so each call returns instead of blocking the test.
        Using t As New System.Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
            AddHandler t.Tick, Sub() System.Windows.Forms.Application.OpenForms.OfType(Of CERPExceptionDialog).ToList.ForEach(Sub(f) f.Close())
            CERPException.ShowException(New InvalidOperationException("Datenbank nicht erreichbar"), True, Sub() ended += 1)
            CERPException.ShowException(New InvalidOperationException("Datenbank nicht erreichbar"), owner, True, Sub() ended += 1)
        End Using
        ' Each of the two calls, with and without the owner argument, must run the end-application
        ' callback once.
        Assert.Equal(2, ended)
    End Sub

End Class

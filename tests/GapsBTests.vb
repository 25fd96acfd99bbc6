Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' Members of 007 and 004 that the callers in 001 use: the exec command built from loose
''' arguments, the text of a customization setting node and the e-mail address check.
''' </summary>
Public Class GapsBTests

    <Fact>
    Public Sub CreateExecCommand_QuotesLooseArgumentsAndArrays()
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("gapsbtests", TempDirs.CreateLocalTempDir())
        Using db As New CERPSqlDatabase()
            Assert.Equal("exec cerp_userconf.xupd_activity_like 5,'O''Neil',NULL", db.CreateExecCommand("exec cerp_userconf.xupd_activity_like", 5, "O'Neil", Nothing))
            Assert.Equal("exec x 1,1", db.CreateExecCommand("exec x", New Object() {1, True}))
        End Using
    End Sub

    <Fact>
    Public Sub GetXmlNodeText_GivesTheTextOrEmptyForAMissingNode()
        Dim x As New Xml.XmlDocument
        x.LoadXml("<customsettings><branding><fixedtheme>Blue</fixedtheme></branding></customsettings>")
        Assert.Equal("Blue", XmlHelper.GetXmlNodeText(x.SelectSingleNode("customsettings/branding/fixedtheme")))
        Assert.Equal("", XmlHelper.GetXmlNodeText(x.SelectSingleNode("customsettings/branding/usefixedtheme")))
    End Sub

    <Fact>
    Public Sub CheckMail_AcceptsOnlyAnAddress()
        Assert.True(UtilEMail.CheckMail("info@example.com"))
        Assert.False(UtilEMail.CheckMail("info.example.com"))
        Assert.False(UtilEMail.CheckMail(""))
    End Sub

End Class

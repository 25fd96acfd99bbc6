' Loads optional branding (product titles, colors, icons, images, splash and dashboard settings,
' and an optional fixed theme) from an XML file in the repository's customization folder, and
' applies the icon and accent color to windows. LoadCustomization finds the file through the
' registry repository path and reads each setting with the GetXML helpers. It writes the results
' into CERPApplication.Instance.Customization, not into the instance it is called on. It also
' pushes some values straight into FrameWork.Options_Dialog and CERPAppearance. [Set] later reads
' MainIcon and AccentColor from whichever instance it is called on, so that instance must be the
' loaded one for the branding to show.
Imports Quavitix.CERP.LibSystem
Imports System.Xml

''' <summary>
''' Anwendungsanpassungen wie Farben, Symbole, Bilder und Produkttitel
''' </summary>
Public Class ApplicationCustomization
    ''' <summary>
    ''' Filled by GetXMLColor from three node names ending in _red, _green and _blue. It stays
    ''' Color.Empty when any of the three is empty. [Set] paints the ribbon backstage menu with this
    ''' color.
    ''' </summary>
    Public Property AccentColor As Color
    ''' <summary>
    ''' Stays Nothing when the configured file does not exist, and [Set] still assigns it to the
    ''' form's Icon in that case.
    ''' </summary>
    Public Property MainIcon As Icon
    Public Property DialogHeaderLogo As Image
    Public Property DialogMandantAccentColor As Color
    Public Property DialogMandantAccentColor2 As Color
    ''' <summary>
    ''' Set True only when the node text is exactly "1"; a missing node or any other text gives
    ''' False.
    ''' </summary>
    Public Property DialogMandantShowIcon As Boolean
    Public Property SplashScreen As Image
    Public Property BackstageImageAccent As Image
    ''' <summary>
    ''' Unlike the other flags, this keeps its default True unless the node showbackstageimageaccent
    ''' is present.
    ''' </summary>
    Public Property ShowBackstageImageAccent As Boolean = True
    Public Property IsOwnColorScheme As Boolean = False
    Public Property ProgressbarBackColor As Color
    Public Property ProgressbarForeColor As Color
    ''' <summary>
    ''' Defaults to True, but a loaded file without the exact text "1" in splashscreen_shadow turns
    ''' it False.
    ''' </summary>
    Public Property SplashScreenShadow As Boolean = True
    ''' <summary>
    ''' Replaced only by a non-blank, trimmed stringtable/splashscreen_subtitle value.
    ''' </summary>
    Public Property SplashScreenSubTitle As String = "Untertitel"
    Public Property ProductTitle As String
    Public Property ProductTitleLong As String
    Public Property ProductHelpSystemName As String

    'the following customization is only placeholders for extensions
    'and is not available in cerp base
    Public Property DashboardAccentColor As Color
    Public Property DashboardAccentColor2 As Color
    Public Property DashboardTileBackColor As Color
    Public Property DashboardTileBannerColor As Color
    ''' <summary>
    ''' Typed Object, but LoadCustomization stores a boxed Color here, which is Color.Empty when the
    ''' components are incomplete.
    ''' </summary>
    Public Property DashboardChartRed As Object = Nothing
    Public Property DashboardChartRedDark As Object = Nothing
    Public Property DashboardChartGreen As Object = Nothing
    ''' <summary>
    ''' LoadCustomization never assigns this property, so it keeps Color.Empty. The node
    ''' dashboard_backcolor goes to DashboardTileBackColor instead.
    ''' </summary>
    Public Property DashboardBackColor As Color = Color.Empty
    Public Property DashboardTitleBackColor As Color = Color.Empty
    Public Property DashboardTitleBackColor2 As Color = Color.Empty
    Public Property DashboardWidgetTitleBackColor As Color = Color.White
    Public Property DashboardShowWidgetShadow As Boolean = True

    ''' <summary>
    ''' Set True only by LoadCustomization, and only after the settings file loads and
    ''' custombranding is exactly "1". It is set before any other value is read, so it is True even
    ''' if a later setting fails.
    ''' </summary>
    Public Property IsCustomized As Boolean = False

    ''' <summary>
    ''' Builds an opaque color from three child nodes named tag &amp; "_red", "_green" and "_blue".
    ''' For example, accentcolor_red=0, _green=120 and _blue=215 give Color.FromArgb(255, 0, 120,
    ''' 215).
    ''' </summary>
    Public Function GetXMLColor(ByVal xsettings As XmlDocument, ByVal tag As String) As Color
        Dim r As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode(tag & "_red"))
        Dim g As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode(tag & "_green"))
        Dim b As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode(tag & "_blue"))
        ' All three parts must be non-empty, otherwise the result is Color.Empty. CInt throws on
        ' text that is not numeric or is outside 0 to 255, and Color.FromArgb throws on
        ' out-of-range values. LoadCustomization's Catch then ends the load.
        If r.Length > 0 And b.Length > 0 And g.Length > 0 Then
            Return Color.FromArgb(255, CInt(r), CInt(g), CInt(b))
        Else
            Return Color.Empty
        End If
    End Function

    ''' <summary>
    ''' The node text is a file name relative to the customization folder. The image is loaded only
    ''' if that combined path exists, otherwise Nothing is returned.
    ''' </summary>
    Public Function GetXMLImage(ByVal xsettings As XmlDocument, ByVal tag As String, _
                                ByVal CustomizationSettingsFolder As String) As Image
        Dim imgn As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode(tag))
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(CustomizationSettingsFolder, imgn)) Then
            Return Image.FromFile(My.Computer.FileSystem.CombinePath(CustomizationSettingsFolder, imgn))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Blank or whitespace-only text falls back to defaulttxt. Any other text is returned
    ''' untrimmed, so " Title " keeps its spaces.
    ''' </summary>
    Public Function GetXMLString(ByVal xsettings As XmlDocument, ByVal tag As String, _
                                 Optional ByVal defaulttxt As String = "") As String
        Dim str As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode(tag))
        If str.Trim().Length = 0 Then str = defaulttxt
        Return str
    End Function

    ''' <summary>
    ''' Same lookup as GetXMLImage, but it builds an Icon from the file.
    ''' </summary>
    Public Function GetXMLIcon(ByVal xsettings As XmlDocument, ByVal tag As String, _
                                ByVal CustomizationSettingsFolder As String) As Icon
        Dim imgn As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode(tag))
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(CustomizationSettingsFolder, imgn)) Then
            Return New Icon(My.Computer.FileSystem.CombinePath(CustomizationSettingsFolder, imgn))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The parameters are the fallback titles and help system name. They are used only when the
    ''' file is found, branding is on and the matching node is blank. Without a settings file
    ''' nothing is changed.
    ''' </summary>
    Public Sub LoadCustomization(ByVal producttitle As String, ByVal producttitlelong As String, ByVal producthelpsystemname As String)

        ' The repository path comes from the application-settings registry hive, with "C:\" as the
        ' fallback. The file is therefore expected at
        ' <repository>\customization\CustomSettings.xml.
        Dim repodir As String = CERPRegistry.GetValue("paths", "repository", _
                                                      "C:\", CERPRegistry.Hives.ApplicationSettings).ToString()
        Dim CustomizationSettingsFolder As String = My.Computer.FileSystem.CombinePath(repodir, "customization")
        Dim SettingsFile As String = My.Computer.FileSystem.CombinePath(CustomizationSettingsFolder, _
                                                                        "CustomSettings.xml")
        If My.Computer.FileSystem.FileExists(SettingsFile) Then
            CERPTracing.GetInstance.Trace("Es wurden Anwendungsanpassungen gefunden. Die Anpassungsdatei wird geladen.", CERPTracing.TraceLevels.Information, 1, False)
            ' Any exception from parsing, conversion or file loading ends the remaining reads and
            ' is only traced. Properties assigned before the failure keep their new values.
            Try
                Dim xsettings As XmlDocument = New XmlDocument()
                xsettings.Load(SettingsFile)

                If xsettings.SelectSingleNode("customsettings/custombranding") IsNot Nothing Then
                    ' Branding is applied only when custombranding is exactly "1". "true" or " 1"
                    ' leave everything unchanged.
                    If xsettings.SelectSingleNode("customsettings/custombranding").InnerText = "1" Then
                        '##########################################################################################################
                        '###### Customsettings-Datei existiert und custombranding ist eingeschaltet
                        CERPApplication.Instance.Customization.IsCustomized = True

                        'Themes einlesen, wenn vorhanden
                        Dim xnode As XmlNode = xsettings.SelectSingleNode("customsettings/themes")
                        If Not xnode Is Nothing Then
                            ' The file's theme definitions are loaded here, before the fixed-theme
                            ' lookup near the end of this block runs.
                            CERPAppearance.LoadThemes(xnode.OuterXml)
                        End If

                        CERPApplication.Instance.Customization.ProductTitle = GetXMLString(xsettings, _
                                                                                           "customsettings/product_title", _
                                                                                           producttitle)
                        CERPApplication.Instance.Customization.ProductTitleLong = GetXMLString(xsettings, _
                                                                                              "customsettings/product_title_long", _
                                                                                              producttitlelong)
                        CERPApplication.Instance.Customization.ProductHelpSystemName = GetXMLString(xsettings, _
                                                                                                    "customsettings/product_helpsystemname", _
                                                                                                    producthelpsystemname)
                        CERPApplication.Instance.Customization.AccentColor = GetXMLColor(xsettings, _
                                                                                         "customsettings/branding/accentcolor")
                        CERPApplication.Instance.Customization.MainIcon = GetXMLIcon(xsettings, _
                                                                                     "customsettings/branding/icon_main", _
                                                                                     CustomizationSettingsFolder)
                        CERPApplication.Instance.Customization.DialogHeaderLogo = GetXMLImage(xsettings, _
                                                                                              "customsettings/branding/img_dialog_header_logo", _
                                                                                              CustomizationSettingsFolder)
                        ' The options dialog logo is replaced only when an image was actually
                        ' loaded, so a missing file keeps the dialog's existing logo.
                        If CERPApplication.Instance.Customization.DialogHeaderLogo IsNot Nothing Then FrameWork.Options_Dialog.HeaderLogo = CERPApplication.Instance.Customization.DialogHeaderLogo
                        ' Unlike the header logo, this is always overwritten. A missing node sets
                        ' SuppressCaptionAreaIcon to False.
                        If XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/dialog_suppresscaptionareaicon")) = "1" Then
                            FrameWork.Options_Dialog.SuppressCaptionAreaIcon = True
                        Else
                            FrameWork.Options_Dialog.SuppressCaptionAreaIcon = False
                        End If

                        CERPApplication.Instance.Customization.DialogMandantAccentColor = GetXMLColor(xsettings, _
                                                                                                      "customsettings/branding/dialog_mandant_accentcolor")

                        CERPApplication.Instance.Customization.DialogMandantAccentColor2 = GetXMLColor(xsettings, _
                                                                                                       "customsettings/branding/dialog_mandant_accentcolor2")

                        If XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/dialog_mandant_showicon")) = "1" Then
                            CERPApplication.Instance.Customization.DialogMandantShowIcon = True
                        Else
                            CERPApplication.Instance.Customization.DialogMandantShowIcon = False
                        End If

                        ' Both fixed-theme values are read here but applied only after all other
                        ' settings are stored.
                        Dim _fixedtheme As String = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/fixedtheme"))
                        Dim _usefixedtheme As Boolean = Conv.ToBool(XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/usefixedtheme")), False)

                        'Die Dashboard spezifischen Farben sind aktuell nur Platzhalter, die in der Dashboard-Erweiterung verwendet werden
                        CERPApplication.Instance.Customization.DashboardAccentColor = GetXMLColor(xsettings, _
                                                                                                  "customsettings/branding/dashboard_accentcolor")

                        CERPApplication.Instance.Customization.DashboardAccentColor2 = GetXMLColor(xsettings, _
                                                                                                   "customsettings/branding/dashboard_accentcolor2")

                        CERPApplication.Instance.Customization.DashboardTitleBackColor = GetXMLColor(xsettings, _
                                                                                                     "customsettings/branding/dashboard_titlebackcolor")

                        CERPApplication.Instance.Customization.DashboardTitleBackColor2 = GetXMLColor(xsettings, _
                                                                                                         "customsettings/branding/dashboard_titlebackcolor2")

                        ' The node name dashboard_backcolor feeds the tile back color, not
                        ' DashboardBackColor.
                        CERPApplication.Instance.Customization.DashboardTileBackColor = GetXMLColor(xsettings, _
                                                                                                    "customsettings/branding/dashboard_backcolor")

                        CERPApplication.Instance.Customization.DashboardTileBannerColor = GetXMLColor(xsettings, _
                                                                                                      "customsettings/branding/dashboard_bannercolor")

                        ' GetXMLColor returns a Color, which is stored boxed in this Object
                        ' property.
                        CERPApplication.Instance.Customization.DashboardChartRed = GetXMLColor(xsettings, _
                                                                                                "customsettings/branding/dashboard_chart_r")

                        CERPApplication.Instance.Customization.DashboardChartRedDark = GetXMLColor(xsettings, _
                                                                                                "customsettings/branding/dashboard_chart_dr")


                        CERPApplication.Instance.Customization.DashboardChartGreen = GetXMLColor(xsettings, _
                                                                                                "customsettings/branding/dashboard_chart_g")

                        CERPApplication.Instance.Customization.ProgressbarBackColor = GetXMLColor(xsettings, _
                                                                                                  "customsettings/branding/prg_bg")

                        CERPApplication.Instance.Customization.ProgressbarForeColor = GetXMLColor(xsettings, _
                                                                                                  "customsettings/branding/prg_fg")

                        If XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/splashscreen_shadow")) = "1" Then
                            CERPApplication.Instance.Customization.SplashScreenShadow = True
                        Else
                            CERPApplication.Instance.Customization.SplashScreenShadow = False
                        End If

                        ' The node is read twice: once to test for non-blank text and once to
                        ' store the trimmed value. Blank text keeps the previous subtitle.
                        If XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/stringtable/splashscreen_subtitle")).Trim().Length > 0 Then
                            CERPApplication.Instance.Customization.SplashScreenSubTitle = XmlHelper.GetXmlNodeText(xsettings.SelectSingleNode("customsettings/branding/stringtable/splashscreen_subtitle")).Trim()
                        End If

                        CERPApplication.Instance.Customization.BackstageImageAccent = GetXMLImage(xsettings, _
                                                                                                  "customsettings/branding/img_backstage1", _
                                                                                                  CustomizationSettingsFolder)

                        'ShowBackstageImageAccent
                        If xsettings.SelectSingleNode("customsettings/branding/showbackstageimageaccent") IsNot Nothing Then
                            ' Conv.ToBool gets True as its fallback, matching the property's
                            ' default.
                            CERPApplication.Instance.Customization.ShowBackstageImageAccent = Conv.ToBool(xsettings.SelectSingleNode("customsettings/branding/showbackstageimageaccent").InnerText, True)
                        End If

                        CERPApplication.Instance.Customization.SplashScreen = GetXMLImage(xsettings, _
                                                                                         "customsettings/branding/img_splashscreen", _
                                                                                         CustomizationSettingsFolder)

                        ' A fixed theme needs usefixedtheme to convert to True (with False as the
                        ' fallback) and a non-blank fixedtheme name. The name is used untrimmed as
                        ' the key into CERPAppearance.Themes.
                        If _usefixedtheme AndAlso _fixedtheme.Trim().Length > 0 Then
                            ' The looked-up theme becomes the default, is marked as fixed, and is
                            ' then applied right away.
                            CERPAppearance.DefaultTheme = CERPAppearance.Themes(_fixedtheme)
                            CERPAppearance.IsFixedTheme = True
                            CERPAppearance.SetTheme(CERPAppearance.DefaultTheme)

                        End If

                    End If
                End If
            Catch ex As Exception
                ' The failure is traced at Error level with the exception message. Execution then
                ' continues after the If, so the caller gets no exception.
                CERPTracing.GetInstance.Trace("Beim Einlesen der Anwendungs-Anpassungsdatei ist ein Fehler aufgetreten. Es wurden evtl. nicht alle Anpassungen eingelesen. Fehlernachricht: " & ex.Message, CERPTracing.TraceLevels.Error, 1, False)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Setzt das Anwendungs-Anpassungs-Icon eines Formulars und die Akzentfarbe des Ribbon-Backstage-Menüs
    ''' </summary>
    ''' <param name="ctl">Das anzupassende Steuerelement</param>
    Public Sub [Set](ByVal ctl As Windows.Forms.Control)
        'MainIcon
        If TypeOf ctl Is Form Then
            ' Assigned even when MainIcon is Nothing.
            CType(ctl, Form).Icon = MainIcon
        End If

        'Ribbon Backstage Color
        If TypeOf ctl Is CERPWindowOffice2016Ribbon Then
            ' A control that is a CERPWindowOffice2016Ribbon may also be a Form, in which case
            ' both the icon and the color are applied.
            CType(ctl, CERPWindowOffice2016Ribbon).Ribbon.BackstageMenu.BackColor = AccentColor
            'The number of pixels adjacent to the bottom edge of the RibbonBackstageMenu.Right vertical edge that are not covered by the backstage menu.
            Dim pad As Integer = 0
            ' Only BackstageTab commands are changed; other backstage commands are skipped. Each
            ' tab page gets a bottom padding of pad and zero on the other sides.
            For Each cmd As Janus.Windows.Ribbon.CommandBase In CType(ctl, CERPWindowOffice2016Ribbon).Ribbon.BackstageMenu.Commands
                If TypeOf cmd Is Janus.Windows.Ribbon.BackstageTab Then
                    ' With pad at 0, every BackstageTab page's padding is set to all zeros.
                    CType(cmd, Janus.Windows.Ribbon.BackstageTab).TabPage.Padding = New Windows.Forms.Padding(0, 0, 0, pad)
                End If
            Next
        End If
    End Sub
End Class

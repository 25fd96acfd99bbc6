''' <summary>
''' Ein Singleton-Objekt, über das Benutzer- und Anwendungseinstellungen abrufbar sind.
''' CERPApplicationSettings.GetInstance.yyy
''' </summary>

Public Class CERPApplicationSettings

    ''' <summary>
    ''' The shared instance is created on the first read of GetInstance and reused after that.
    ''' </summary>
    Private Shared myInstance As CERPApplicationSettings

    Private m_reg_basekey As String
    ''' <summary>
    ''' Holds the settings read from XML, keyed as key + "\" + valuename, so key "Software\App" with
    ''' valuename "Lang" becomes "Software\App\Lang"; GetSetting builds the same string to look
    ''' entries up.
    ''' </summary>
    Private m_xmlsettings As Dictionary(Of String, CERPApplicationSetting)

    Sub New()
        ' The dictionary exists from construction, so GetSetting works, falling back to the
        ' registry, before any XML has been loaded.
        m_xmlsettings = New Dictionary(Of String, CERPApplicationSetting)
    End Sub

    ''' <summary>
    ''' Gibt die Instanz des Singleton-Objekts zurück.
    ''' </summary>

    Public Shared ReadOnly Property GetInstance As CERPApplicationSettings
        Get
            If myInstance Is Nothing Then
                myInstance = New CERPApplicationSettings
            End If
            Return myInstance
        End Get
    End Property
    Public Property RegBaseKey As String
        Get
            Return m_reg_basekey
        End Get
        Set(value As String)
            m_reg_basekey = value
            ' Each assignment also hands the value to CERPRegistry.BaseKey_User.
            CERPRegistry.BaseKey_User = value
        End Set
    End Property
    Public ReadOnly Property XMLSettings As Dictionary(Of String, CERPApplicationSetting)
        Get
            ' Returns the live dictionary rather than a copy, so changes made by callers show up
            ' in later GetSetting calls.
            Return m_xmlsettings
        End Get
    End Property
    Public Sub LoadXMLSettings(path As String)

        ' Clearing first means a reload replaces everything loaded earlier.
        Me.m_xmlsettings.Clear()

        ' Only .xml files directly in the folder are read, not subfolders; an exception from
        ' GetFiles itself is outside the Try and is not caught here.
        For Each file As String In My.Computer.FileSystem.GetFiles(path, FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
            Try
                Dim myDoc As New Xml.XmlDocument()
                ' With no resolver, Load does not fetch external resources such as DTDs or
                ' external entities.
                myDoc.XmlResolver = Nothing

                myDoc.Load(file)

                ' Each /settings/setting element becomes one entry; if a key, valuename, valuetype
                ' or value child is missing, InnerText on Nothing throws, the rest of that file is
                ' skipped, and entries already added stay.
                For Each myNode As Xml.XmlNode In myDoc.SelectNodes("/settings/setting")
                    Dim newSetting As New CERPApplicationSetting

                    newSetting.Key = myNode.SelectSingleNode("key").InnerText
                    newSetting.Valuename = myNode.SelectSingleNode("valuename").InnerText
                    ' The match ignores case: "SZ" or "Dword" map to their enum values, and any
                    ' other text gives UNKNOWN.
                    Select Case myNode.SelectSingleNode("valuetype").InnerText.ToLower
                        Case "sz"
                            newSetting.ValueType = CERPApplicationSetting.ValueTypes.SZ
                        Case "dword"
                            newSetting.ValueType = CERPApplicationSetting.ValueTypes.DWORD
                        Case Else
                            newSetting.ValueType = CERPApplicationSetting.ValueTypes.UNKNOWN
                    End Select
                    ' The value is stored as the element's text even for DWORD settings; XMLValue
                    ' receives the same string.
                    newSetting.Value = myNode.SelectSingleNode("value").InnerText
                    newSetting.XMLValue = newSetting.Value
                    newSetting.SettingsSource = CERPApplicationSetting.SettingsSources.XMLAppSettings
                    If Not myNode.SelectSingleNode("isusersetting") Is Nothing Then
                        ' The text is compared numerically with 1, so "1" marks a user setting and
                        ' "0" does not; a missing element means not a user setting.
                        newSetting.IsUserSetting = myNode.SelectSingleNode("isusersetting").InnerText = 1
                    Else
                        newSetting.IsUserSetting = False
                    End If

                    ' Add throws on a key already present from this or an earlier file, so the
                    ' first occurrence wins and the rest of that file is skipped.
                    Me.m_xmlsettings.Add(myNode.SelectSingleNode("key").InnerText + "\" + myNode.SelectSingleNode("valuename").InnerText, newSetting)

                    ' This trace is written once per setting, not once per file.
                    CERPTracing.GetInstance.Trace("AppSettings: Die XML-Einstellungsdatei '" + file + "' wurde eingelesen.", CERPTracing.TraceLevels.Verbose1, 1, False)
                Next

            Catch ex As Exception
                ' Only a warning is traced, and loading goes on with the next file.
                CERPTracing.GetInstance.Trace("AppSettings: Die XML-Einstellungsdatei '" + file + "' kann nicht gelesen werden. Die Fehlermeldung war '" + ex.Message + "'. Eventuell wurden nicht alle Einstellungen dieser Datei übernommen.", CERPTracing.TraceLevels.Warning, 1, False)
            End Try
        Next

    End Sub
    Public Function GetSettingValue(key As String, valuename As String, Optional defaultvalue As Object = Nothing) As Object
        'Gibt den Wert einer anwendungsweiten Einstellung zurück.
        'Der Wert wird für die Anwendung aus der angegebenen Registry-Stelle bzw. - soweit
        'Einstellungen unterhalb von HKCU\Software abgerufen werden - aus der Anwendungs-
        'konfig-Datei ausgelesen.

        Return GetSetting(key, valuename, defaultvalue).Value

    End Function
    Public Function GetSetting(key As String, valuename As String, Optional defaultvalue As Object = Nothing) As CERPApplicationSetting

        ' Same key format as the XML dictionary.
        Dim mastervalue As String = key + "\" + valuename
        Dim uservalue As Object = Nothing
        Dim outputsetting As New CERPApplicationSetting

        If Me.m_xmlsettings.ContainsKey(mastervalue) Then
            ' XML settings flagged as user settings let a registry value override the file value.
            If Me.m_xmlsettings(mastervalue).IsUserSetting Then
                ' Nothing is passed as the default, so a Nothing result means no value is stored
                ' in the registry.
                uservalue = CERPRegistry.GetValue(key, valuename, Nothing, CERPRegistry.Hives.UsePredefined)
                If uservalue Is Nothing Then
                    'Im User-Bereich ist kein Wert hinterlegt. Evtl. will der Benutzer aber ja einen
                    'bestimmten Standardwert verwenden. Dann trifft die Überlegung, dass Benutzereinstellungen
                    'immer gewinnen, nicht mehr generell zu. 
                    outputsetting = Me.m_xmlsettings(mastervalue)
                Else
                    ' A new object is filled so that the cached XML entry keeps its own value and
                    ' source; only the returned copy carries the registry value.
                    Dim xmlsetting As CERPApplicationSetting = Me.m_xmlsettings(mastervalue)
                    outputsetting.Key = xmlsetting.Key
                    outputsetting.Valuename = xmlsetting.Valuename
                    outputsetting.ValueType = xmlsetting.ValueType
                    outputsetting.IsUserSetting = xmlsetting.IsUserSetting
                    outputsetting.XMLValue = xmlsetting.XMLValue
                    outputsetting.Value = uservalue
                    outputsetting.SettingsSource = CERPApplicationSetting.SettingsSources.Registry
                End If
            Else
                ' Returned without consulting the registry. As in the user branch with no registry
                ' value, this is the cached object itself, so changes to it alter later results.
                outputsetting = Me.m_xmlsettings(mastervalue)
            End If
        Else
            ' Without an XML entry, the registry is the only source; defaultvalue is used only on
            ' this path and is ignored whenever an XML entry exists.
            uservalue = CERPRegistry.GetValue(key, valuename, Nothing, CERPRegistry.Hives.UsePredefined)
            If uservalue Is Nothing Then
                'Hier können wir nur kurzfristig den Default-Wert verwenden.
                outputsetting.Key = key
                outputsetting.Valuename = valuename
                outputsetting.ValueType = CERPApplicationSetting.ValueTypes.UNKNOWN
                ' For example, key "Software\App", valuename "Lang", default "de", with no XML
                ' entry and no registry value gives Value "de", source Unknown, and marks it as a
                ' user setting.
                outputsetting.IsUserSetting = True
                outputsetting.Value = defaultvalue
                outputsetting.XMLValue = Nothing
                outputsetting.SettingsSource = CERPApplicationSetting.SettingsSources.Unknown
            Else
                outputsetting.Key = key
                outputsetting.Valuename = valuename
                outputsetting.ValueType = CERPApplicationSetting.ValueTypes.UNKNOWN
                outputsetting.IsUserSetting = True
                ' A registry hit is returned with type UNKNOWN and no XML value.
                outputsetting.Value = uservalue
                outputsetting.XMLValue = Nothing
                outputsetting.SettingsSource = CERPApplicationSetting.SettingsSources.Registry
            End If
        End If

        Return outputsetting
    End Function
End Class

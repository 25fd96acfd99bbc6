Imports Microsoft.Win32

''' <summary>
''' Zugriff auf die Registry der Anwendung. Schlüssel werden relativ zu BaseKey_User angegeben,
''' z. B. GetValue("UserInterface", "Theme", ...) liest HKCU\&lt;BaseKey_User&gt;\UserInterface\Theme.
''' Unter Mono liegt die Registry in Dateien (~/.mono/registry).
''' </summary>
Public Class CERPRegistry

    ''' <summary>
    ''' UsePredefined and HiveCurrentUser read and write the current user's hive, LocalMachine the
    ''' machine's. ApplicationSettings reads through CERPApplicationSettings (XML files first).
    ''' </summary>
    Public Enum Hives
        UsePredefined = 0
        CurrentUser = 1
        LocalMachine = 2
        ApplicationSettings = 3
        HiveCurrentUser = CurrentUser
    End Enum

    ''' <summary>
    ''' Base path of all keys, e.g. "Software\Quavitix\DispoCalc". Empty means the hive root.
    ''' </summary>
    Public Shared Property BaseKey_User As String = ""

    Private Shared Function OpenKey(key As String, hive As Hives, writable As Boolean) As RegistryKey
        Dim root As RegistryKey = If(hive = Hives.LocalMachine, Registry.LocalMachine, Registry.CurrentUser)
        Dim path As String = String.Join("\", {Conv.ToString(BaseKey_User, ""), Conv.ToString(key, "")}.Where(Function(p) p.Trim("\"c).Length > 0).Select(Function(p) p.Trim("\"c)))
        If path.Length = 0 Then Return root
        Return If(writable, root.CreateSubKey(path), root.OpenSubKey(path))
    End Function

    Public Shared Function GetValue(key As String, valuename As String, Optional defaultvalue As Object = Nothing, Optional hive As Hives = Hives.UsePredefined) As Object
        If hive = Hives.ApplicationSettings Then Return CERPApplicationSettings.GetInstance.GetSettingValue(key, valuename, defaultvalue)
        Using rk As RegistryKey = OpenKey(key, hive, False)
            If rk Is Nothing Then Return defaultvalue
            Return rk.GetValue(valuename, defaultvalue)
        End Using
    End Function

    Public Shared Sub SetValue(key As String, valuename As String, value As Object, Optional kind As RegistryValueKind = RegistryValueKind.String, Optional hive As Hives = Hives.UsePredefined)
        If kind = RegistryValueKind.String Then value = Conv.ToString(value, "")
        If kind = RegistryValueKind.DWord Then value = Conv.ToInteger(value, 0)
        Using rk As RegistryKey = OpenKey(key, hive, True)
            rk.SetValue(valuename, value, kind)
        End Using
    End Sub

    Public Shared Function GetBoolValue(key As String, valuename As String, Optional defaultvalue As Boolean = False, Optional hive As Hives = Hives.UsePredefined) As Boolean
        Return Conv.ToBool(GetValue(key, valuename, defaultvalue, hive), defaultvalue)
    End Function

    Public Shared Function GetStringValue(key As String, valuename As String, Optional defaultvalue As String = "", Optional hive As Hives = Hives.UsePredefined) As String
        Return Conv.ToString(GetValue(key, valuename, defaultvalue, hive), defaultvalue)
    End Function

    ''' <summary>
    ''' Nothing when the value is not there.
    ''' </summary>
    Public Shared Function GetMemoryStream(key As String, valuename As String, Optional hive As Hives = Hives.UsePredefined) As IO.MemoryStream
        Dim data As Byte() = TryCast(GetValue(key, valuename, Nothing, hive), Byte())
        If data Is Nothing Then Return Nothing
        Return New IO.MemoryStream(data)
    End Function

    Public Shared Sub SetMemoryStream(key As String, valuename As String, value As IO.MemoryStream, Optional hive As Hives = Hives.UsePredefined)
        SetValue(key, valuename, value.ToArray, RegistryValueKind.Binary, hive)
    End Sub

    ''' <summary>
    ''' RegistryValueKind.Unknown when the value is not there.
    ''' </summary>
    Public Shared Function GetValueDataType(key As String, valuename As String, Optional hive As Hives = Hives.UsePredefined) As RegistryValueKind
        Using rk As RegistryKey = OpenKey(key, hive, False)
            If rk Is Nothing OrElse rk.GetValue(valuename) Is Nothing Then Return RegistryValueKind.Unknown
            Return rk.GetValueKind(valuename)
        End Using
    End Function

    Public Shared Sub DeleteValue(key As String, valuename As String, Optional hive As Hives = Hives.UsePredefined)
        Using rk As RegistryKey = OpenKey(key, hive, True)
            rk.DeleteValue(valuename, False)
        End Using
    End Sub

End Class

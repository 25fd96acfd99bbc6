Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Microsoft.Win32

Namespace ApplicationSettings
    ''' <summary>
    ''' Application Setting Object
    ''' </summary>
    Public Class ApplicationSettingObject

        Public Enum SettingSources
            ''' <summary>
            ''' Unknown source
            ''' </summary>
            Unknown = 0
            ''' <summary>
            ''' Global application settings
            ''' </summary>
            AppGlobalSettings = 1
            ''' <summary>
            ''' User specific settings (used if no current value found at setting level)
            ''' </summary>
            AppUserSettings = 2
            ''' <summary>
            ''' User specific settings found in registry
            ''' </summary>
            RegistryUserSettings = 3
            ''' <summary>
            ''' Error indicator
            ''' </summary>
            [Error] = 4
        End Enum


        ''' <summary>
        ''' DatabaseAndRegistry equals Database Or Registry. LoadSetting tests each bit on its own.
        ''' </summary>
        <Flags()> Public Enum SettingCheckSources As Integer
            ''' <summary>
            ''' Database check on setting
            ''' </summary>
            Database = 1
            ''' <summary>
            ''' Registry check on setting
            ''' </summary>
            Registry = 2
            ''' <summary>
            ''' Database and registry check
            ''' </summary>
            DatabaseAndRegistry = 3
        End Enum


        Public Enum SettingDataTypes
            ''' <summary>
            ''' Could not set a datatype (error or predefined setting)
            ''' </summary>
            Unknown
            ''' <summary>
            ''' Text type setting
            ''' </summary>
            Text
            ''' <summary>
            ''' Bigint type setting
            ''' </summary>
            Bigint
            ''' <summary>
            ''' Float type setting
            ''' </summary>
            [Float]
            ''' <summary>
            ''' Date type setting
            ''' </summary>
            [Date]
        End Enum


        ''' <summary>
        ''' UseRegistry is set together with CanRead and CanWrite whenever the registry step runs.
        ''' </summary>
        <Flags()> Public Enum SettingRights As Integer
            ''' <summary>
            ''' No access to setting defined
            ''' </summary>
            None = 0
            ''' <summary>
            ''' Setting may be read
            ''' </summary>
            CanRead = 1
            ''' <summary>
            ''' Setting may be written
            ''' </summary>
            CanWrite = 2
            ''' <summary>
            ''' Allows the setting to be written as a user specific setting (no rights check)
            ''' </summary>
            UseRegistry = 4
        End Enum


        Public Enum LockModes
            ''' <summary>
            ''' Setting not locked
            ''' </summary>
            None
            ''' <summary>
            ''' Setting locked with warning to change value
            ''' </summary>
            Warn
        End Enum

        ''' <summary>
        ''' Object Datatype
        ''' </summary>
        Protected m_datatype As SettingDataTypes
        ''' <summary>
        ''' Path of application setting (e.g: LibDatabase.Core)
        ''' </summary>
        Protected m_path As String
        ''' <summary>
        ''' Key of application setting (e.g. ApplyJournalNumber)
        ''' </summary>
        Protected m_key As String
        ''' <summary>
        ''' Current value of application setting
        ''' </summary>
        Protected m_currentvalue As Object
        ''' <summary>
        ''' New value of application setting
        ''' </summary>
        Protected m_newvalue As Object
        ''' <summary>
        ''' Default value of application setting
        ''' </summary>
        Protected m_defaultvalue As Object
        ''' <summary>
        ''' May setting be read or written as user setting in registry
        ''' </summary>
        Protected m_canuseregistry As Integer = 1
        ''' <summary>
        ''' Source of current value
        ''' </summary>
        Protected m_source As SettingSources
        ''' <summary>
        ''' Registry location of the source
        ''' </summary>
        Protected m_source_regpath As String
        ''' <summary>
        ''' Database source of setting
        ''' </summary>
        Protected m_source_database As Sql.CERPSqlDatabase
        ''' <summary>
        ''' Reply on questions
        ''' </summary>
        Protected m_request_answers As New List(Of String)
        ''' <summary>
        ''' Rights on the application setting
        ''' </summary>
        Protected m_rights As SettingRights
        ''' <summary>
        ''' I/o error has occured
        ''' </summary>
        Protected m_error As Boolean
        ''' <summary>
        ''' Mode of lock
        ''' </summary>
        Protected m_lockedmode As LockModes
        ''' <summary>
        ''' Current value has been changed
        ''' </summary>
        Protected m_ischanged As Boolean
        ''' <summary>
        ''' Lock message 
        ''' </summary>
        Protected m_lockedmsg As String = ""

        ''' <summary>
        ''' May value be saved?
        ''' </summary>
        Public ReadOnly Property CanSave As Boolean
            Get
                ' The "<> Unknown" test means that a setting whose data_source was neither
                ' master nor user can never be saved.
                Return m_source <> SettingSources.Error And m_source <> SettingSources.Unknown And (m_rights And SettingRights.CanWrite) <> 0
            End Get
        End Property

        ''' <summary>
        ''' default value of setting
        ''' </summary>
        Public ReadOnly Property DefaultValue As Object
            Get
                Return m_defaultvalue
            End Get
        End Property

        ''' <summary>
        ''' Current value of setting
        ''' </summary>
        Public ReadOnly Property CurrentValue As Object
            Get
                Return m_currentvalue
            End Get
        End Property

        ''' <summary>
        ''' mode of lock
        ''' </summary>
        Public ReadOnly Property LockedMode As LockModes
            Get
                Return m_lockedmode
            End Get
        End Property

        ''' <summary>
        ''' message shown on lock
        ''' </summary>
        Public ReadOnly Property LockedMsg As String
            Get
                ' Stored messages mark line breaks with the two characters \n. E.g. "Locked\nAsk
                ' admin" is returned as two lines.
                Return m_lockedmsg.Replace("\n", vbCrLf)
            End Get
        End Property

        ''' <summary>
        ''' New value for setting
        ''' </summary>
        Public Property NewValue As Object
            Get
                ' Until a value is assigned, NewValue mirrors CurrentValue. Any assignment marks
                ' the setting changed, even if the value equals the current one.
                If m_ischanged Then
                    Return m_newvalue
                Else
                    Return m_currentvalue
                End If
            End Get
            Set(ByVal value As Object)
                m_newvalue = value
                m_ischanged = True
            End Set
        End Property

        ''' <summary>
        ''' value found at source
        ''' </summary>
        Public ReadOnly Property Source As SettingSources
            Get
                Return m_source
            End Get
        End Property

        ''' <summary>
        ''' Rights on setting
        ''' </summary>
        Public ReadOnly Property Rights As SettingRights
            Get
                Return m_rights
            End Get
        End Property

        ''' <summary>
        ''' Setting key name
        ''' </summary>
        Public ReadOnly Property Key As String
            Get
                Return m_key
            End Get
        End Property

        ''' <summary>
        ''' Setting key path
        ''' </summary>
        Public ReadOnly Property Path As String
            Get
                ' m_path keeps a trailing dot so PathAndKey is plain concatenation; this property
                ' strips it. E.g. "LibDatabase.Core." returns "LibDatabase.Core".
                If m_path.EndsWith(".") Then
                    Return m_path.Substring(0, m_path.Length - 1)
                Else
                    Return m_path
                End If
            End Get
        End Property

        ''' <summary>
        ''' Complete path to object
        ''' </summary>
        Public ReadOnly Property PathAndKey As String
            Get
                ' E.g. "LibDatabase.Core." & "ApplyJournalNumber" gives
                ' "LibDatabase.Core.ApplyJournalNumber", the name passed to GetSetting and
                ' SaveSetting.
                Return m_path & m_key
            End Get
        End Property

        ''' <summary>
        ''' Current value has been changed
        ''' </summary>
        Public ReadOnly Property IsChanged As Boolean
            Get
                Return m_ischanged
            End Get
        End Property

        ''' <summary>
        ''' Datatype of application setting
        ''' </summary>
        Public Property DataType As SettingDataTypes
            Get
                Return m_datatype
            End Get
            Set(ByVal value As SettingDataTypes)
                m_datatype = value
            End Set
        End Property

        ''' <summary>
        ''' Class constructor
        ''' </summary>
        Public Sub New(ByVal path As String, Optional ByVal allowsources As SettingCheckSources = SettingCheckSources.Database, Optional ByVal defaultvalue As Object = Nothing, Optional ByVal source_database As Sql.CERPSqlDatabase = Nothing, Optional ByVal sc As SharedConnection = Nothing)
            ' Separators "/" and "\" become "." and the last segment is the key. E.g.
            ' "LibDatabase/Core/ApplyJournalNumber" gives path "LibDatabase.Core." and key
            ' "ApplyJournalNumber". Without a separator the whole string is the key and the path
            ' is empty.
            Dim key = path
            path = path.Replace("/", ".")
            path = path.Replace("\", ".")
            If path.Length > 0 Then
                If path.Contains(".") Then
                    key = path.Substring(path.LastIndexOf(".") + 1)
                    path = path.Substring(0, path.LastIndexOf(".") + 1)
                Else
                    key = path
                    path = ""
                End If
            End If
            m_path = path
            m_key = key
            m_defaultvalue = defaultvalue
            m_currentvalue = defaultvalue
            m_datatype = SettingDataTypes.Unknown
            m_source_database = source_database
            ' The registry path keeps the dotted form with its trailing dot; dots are turned into
            ' backslashes at each registry access.
            m_source_regpath = path.Replace("/", "\")
            m_source = SettingSources.Unknown
            m_rights = SettingRights.None
            LoadSetting(allowsources, sc)
        End Sub

        ''' <summary>
        ''' Class constructor
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal key As String, Optional ByVal allowsources As SettingCheckSources = SettingCheckSources.Database, Optional ByVal defaultvalue As Object = Nothing, Optional ByVal source_database As Sql.CERPSqlDatabase = Nothing, Optional ByVal sc As SharedConnection = Nothing)
            m_path = path.Replace("/", ".")
            m_path = m_path.Replace("\", ".")
            ' The trailing dot is added only for a non-empty path, so PathAndKey has the same form
            ' as from the single-string constructor.
            If m_path.Length > 0 Then m_path &= "."
            m_key = key
            m_defaultvalue = defaultvalue
            m_currentvalue = defaultvalue
            m_datatype = SettingDataTypes.Unknown
            m_source_database = source_database
            ' Built from the raw argument: "\" stays, "/" becomes "\", and no trailing dot is
            ' added.
            m_source_regpath = path.Replace("/", "\")
            m_source = SettingSources.Unknown
            m_rights = SettingRights.None
            LoadSetting(allowsources, sc)
        End Sub

        ''' <summary>
        ''' Save new value of application setting
        ''' </summary>
        Public Function Save(Optional ByVal sc As SharedConnection = Nothing) As Boolean
            ' Saving needs a writable, non-error source and a pending change. Otherwise nothing is
            ' written and False is returned; an unchanged value is never written.
            If CanSave And IsChanged Then
                Select Case m_source
                    Case SettingSources.Error
                        Return False
                    Case SettingSources.AppGlobalSettings, SettingSources.AppUserSettings
                        Using dat = m_source_database.SaveSetting(m_path & m_key, m_newvalue, sc)
                            ' The result must hold at least one row with return_code. Only "250"
                            ' makes the new value current. On any other code the change flag stays
                            ' set, so the pending value remains available.
                            Dim return_code = CStr(dat.Dataset.Tables(0).Rows(0).Item("return_code"))
                            If return_code = "250" Then
                                m_currentvalue = m_newvalue
                                m_ischanged = False
                                Return True
                            Else
                                Return False
                            End If
                        End Using
                    Case SettingSources.RegistryUserSettings
                        Dim path = m_source_regpath
                        If path.EndsWith(".") Then path = path.Substring(0, path.Length - 1)
                        Select Case m_datatype
                            Case SettingDataTypes.Bigint
                                ' Bigint is written as DWord, matching the load side, which reads
                                ' DWord back as Bigint. All other types are stored as strings.
                                CERPRegistry.SetValue(path.Replace(".", "\"), m_key, CLng(m_newvalue), RegistryValueKind.DWord)
                            Case Else
                                CERPRegistry.SetValue(path.Replace(".", "\"), m_key, m_newvalue, RegistryValueKind.String)
                        End Select
                        ' After the registry write the pending value becomes current and the
                        ' change flag clears.
                        m_currentvalue = m_newvalue
                        m_ischanged = False
                        Return True
                End Select
            End If
            Return False
        End Function

        ''' <summary>
        ''' Reset new value
        ''' </summary>
        Public Sub Reset()
            ' Discards the pending edit; NewValue then reads the current value again.
            m_newvalue = m_currentvalue
            m_ischanged = False
        End Sub


        ''' <summary>
        ''' Load application setting
        ''' </summary>
        Private Sub LoadSetting(ByVal allowsources As SettingCheckSources, ByVal sc As SharedConnection)
            ' The database is queried only when allowed and a database object was given. Otherwise
            ' the source stays Unknown unless the registry step sets it.
            If (allowsources And SettingCheckSources.Database) <> 0 AndAlso m_source_database IsNot Nothing Then
                ' Every branch below overwrites this source.
                m_source = SettingSources.AppGlobalSettings
                Try
                    Using dat = m_source_database.GetSetting(m_path & m_key, sc)
                        If dat IsNot Nothing AndAlso dat.Dataset.Tables.Count > 0 AndAlso dat.Dataset.Tables(0).Rows.Count > 0 Then
                            Dim return_code = dat.Dataset.Tables(0).Rows(0).Item("return_code").ToString
                            Dim return_msg = dat.Dataset.Tables(0).Rows(0).Item("return_msg").ToString
                            ' "250" is the success code. Any other code marks the source as Error,
                            ' which makes CanSave false.
                            If return_code = "250" Then
                                ' Every outcome of the database read appends one entry here: code
                                ' and message, or the exception text.
                                m_request_answers.Add(return_code & " " & return_msg)
                                Dim data_type = dat.Dataset.Tables(0).Rows(0).Item("data_type").ToString
                                Dim data_value = dat.Dataset.Tables(0).Rows(0).Item("data_value").ToString
                                Dim data_source = dat.Dataset.Tables(0).Rows(0).Item("data_source").ToString
                                ' A DBNull rights column counts as 0, i.e. no right. Any positive
                                ' number grants the right.
                                Dim data_canread As Integer = CInt(If(IsDBNull(dat.Dataset.Tables(0).Rows(0).Item("data_canread")), 0, dat.Dataset.Tables(0).Rows(0).Item("data_canread")))
                                Dim data_canwrite As Integer = CInt(If(IsDBNull(dat.Dataset.Tables(0).Rows(0).Item("data_canwrite")), 0, dat.Dataset.Tables(0).Rows(0).Item("data_canwrite")))
                                Dim data_useregistry As Integer = CInt(If(IsDBNull(dat.Dataset.Tables(0).Rows(0).Item("data_useregistry")), 0, dat.Dataset.Tables(0).Rows(0).Item("data_useregistry")))
                                ' A null lock mode becomes "0" and so maps to None. Only "warn",
                                ' in any case, sets Warn.
                                Dim data_lockedmode = CStr(If(IsDBNull(dat.Dataset.Tables(0).Rows(0).Item("data_lockedmode")), 0, dat.Dataset.Tables(0).Rows(0).Item("data_lockedmode")))
                                Dim data_lockedmsg = CStr(If(IsDBNull(dat.Dataset.Tables(0).Rows(0).Item("data_lockedmsg")), "", dat.Dataset.Tables(0).Rows(0).Item("data_lockedmsg")))
                                ' Compared case-insensitively. Anything besides master or user
                                ' gives Unknown, which blocks saving.
                                Select Case data_source.ToLower
                                    Case "master" : m_source = SettingSources.AppGlobalSettings
                                    Case "user" : m_source = SettingSources.AppUserSettings
                                    Case Else : m_source = SettingSources.Unknown
                                End Select
                                Select Case data_lockedmode.ToLower
                                    Case "warn" : m_lockedmode = LockModes.Warn
                                    Case Else : m_lockedmode = LockModes.None
                                End Select
                                m_lockedmsg = data_lockedmsg
                                ' A value that does not convert to its declared type (e.g. "abc"
                                ' declared bigint) becomes Text holding the raw string, so bad
                                ' data never fails the load. An unrecognised data_type leaves the
                                ' datatype Unknown and CurrentValue at the default.
                                Try
                                    Select Case data_type
                                        Case "text"
                                            m_datatype = SettingDataTypes.Text
                                            m_currentvalue = data_value
                                        Case "bigint"
                                            m_datatype = SettingDataTypes.Bigint
                                            ' CInt gives a 32-bit integer; values outside the
                                            ' Int32 range throw and land in the Text fallback
                                            ' below.
                                            m_currentvalue = CInt(data_value)
                                        Case "float"
                                            m_datatype = SettingDataTypes.Float
                                            m_currentvalue = CDbl(data_value)
                                        Case "date"
                                            m_datatype = SettingDataTypes.Date
                                            m_currentvalue = CDate(data_value)
                                    End Select
                                Catch ex As Exception
                                    m_datatype = SettingDataTypes.Text
                                    m_currentvalue = data_value
                                End Try
                                If data_canread > 0 Then m_rights = m_rights Or SettingRights.CanRead
                                If data_canwrite > 0 Then m_rights = m_rights Or SettingRights.CanWrite
                                If data_useregistry > 0 Then m_rights = m_rights Or SettingRights.UseRegistry
                            Else
                                m_request_answers.Add(return_code & " " & return_msg)
                                m_error = True
                                m_source = SettingSources.Error
                            End If
                        Else
                            m_request_answers.Add("500 No answer from server")
                            m_error = True
                            m_source = SettingSources.Error
                        End If
                    End Using
                Catch ex As SqlClient.SqlException
                    m_request_answers.Add(ex.Message)
                    m_error = True
                    m_source = SettingSources.Error
                End Try
            End If
            Try
                ' This step runs after the database step and overrides its source. When Registry
                ' is allowed, the source becomes RegistryUserSettings and full rights are granted,
                ' even if the database already supplied a value. If the registry read yields
                ' Nothing, CurrentValue keeps the database value or default, but Save then writes
                ' to the registry.
                If (allowsources And SettingCheckSources.Registry) <> 0 Or (m_rights And SettingRights.UseRegistry) <> 0 Then
                    m_source = SettingSources.RegistryUserSettings
                    m_rights = m_rights Or SettingRights.UseRegistry
                    m_rights = m_rights Or SettingRights.CanRead
                    m_rights = m_rights Or SettingRights.CanWrite
                    Dim path = m_source_regpath
                    If path.EndsWith(".") Then path = path.Substring(0, path.Length - 1)
                    Dim obj = CERPRegistry.GetValue(path.Replace(".", "\"), m_key)
                    If obj IsNot Nothing Then
                        ' A datatype set by the database wins. The registry value kind only
                        ' decides the type when none is known yet: DWord maps to Bigint, every
                        ' other kind to Text.
                        If m_datatype = SettingDataTypes.Unknown Then
                            Dim objtype = CERPRegistry.GetValueDataType(path.Replace(".", "\"), m_key)
                            Select Case objtype
                                Case RegistryValueKind.DWord
                                    m_datatype = SettingDataTypes.Bigint
                                Case Else
                                    m_datatype = SettingDataTypes.Text
                            End Select
                        End If
                        Try
                            Select Case m_datatype
                                Case SettingDataTypes.Bigint
                                    m_currentvalue = CInt(obj)
                                Case SettingDataTypes.Date
                                    m_currentvalue = CDate(obj)
                                Case SettingDataTypes.Float
                                    m_currentvalue = CDbl(obj)
                                Case SettingDataTypes.Text
                                    m_currentvalue = CStr(obj)
                                Case Else
                                    m_datatype = SettingDataTypes.Text
                                    m_currentvalue = CStr(obj)
                            End Select
                        Catch ex As Exception
                            m_datatype = SettingDataTypes.Text
                            m_currentvalue = CStr(obj)
                        End Try
                    End If
                End If
            Catch ex As Exception
                ' Registry failures go to CERPException.ShowException instead of being rethrown,
                ' so construction completes with whatever was loaded before the failure.
                CERPException.ShowException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Get value of application setting. Applicatio  setting will be looked up first in the database and
        ''' if no setting exists, next in the registry. if nothing is found, the DefaultValue object is returned.
        ''' </summary>
        ''' <param name="Path">
        ''' Path of setting
        ''' </param>
        ''' <param name="allowSource">
        ''' Check origin
        ''' </param>
        ''' <param name="DefaultValue">
        ''' Value returned if nothing is found at origin
        ''' </param>
        Public Shared Function GetValue(ByVal Path As String, Optional ByVal allowSource As SettingCheckSources = SettingCheckSources.Database, Optional ByVal DefaultValue As Object = Nothing, Optional ByVal sourceDB As CERPSqlDatabase = Nothing, Optional ByVal sc As SharedConnection = Nothing) As Object
            ' Each call builds a new object and queries storage again. CurrentValue starts as
            ' DefaultValue and is replaced only when a source supplies a value.
            Dim p As New ApplicationSettingObject(Path, allowSource, DefaultValue, sourceDB, sc)
            Return p.CurrentValue
        End Function

        ''' <summary>
        ''' Get value of application setting. Applicatio  setting will be looked up first in the database and
        ''' if no setting exists, next in the registry. if nothing is found, the DefaultValue object is returned.
        ''' </summary>
        ''' <param name="Path">
        ''' Path of setting
        ''' </param>
        ''' <param name="allowSource">
        ''' Check origin
        ''' </param>
        ''' <param name="DefaultValue">
        ''' Value returned if nothing is found at origin
        ''' </param>
        Public Shared Function GetValue(ByVal Path As String, ByVal key As String, Optional ByVal allowSource As SettingCheckSources = SettingCheckSources.Database, Optional ByVal DefaultValue As Object = Nothing, Optional ByVal sourceDB As CERPSqlDatabase = Nothing, Optional ByVal sc As SharedConnection = Nothing) As Object
            Dim p As New ApplicationSettingObject(Path, key, allowSource, DefaultValue, sourceDB, sc)
            Return p.CurrentValue
        End Function

    End Class

End Namespace

' Holds one per-user setting that is read from and written to the database, and keeps the loaded
' value apart from a pending edit. Load fetches the row for SettingKey, converts the stored text
' by its declared type into CurrentValue, and either grants rights or records an error. NewValue
' then collects an edit, which Save writes back and promotes to CurrentValue, while Reset drops
' it. Database must be set before Load or Save, and Save refuses to write once Load has set the
' error flag.
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql

Public Class CERPDatabaseUserSetting


    Public Enum SettingDataTypes
        Unknown = 0
        Text = 1
        Bigint = 2
        Float = 3
        [Date] = 4
    End Enum
    Public Enum LockModes
        None = 0
        Warn = 1
    End Enum
    <[Flags]>
    Public Enum SettingRights
        None = 0
        CanRead = 1
        CanWrite = 2
    End Enum


    ''' <summary>
    ''' The value as last loaded or last saved successfully; m_newvalue holds the pending edit and
    ''' counts only while m_ischanged is True.
    ''' </summary>
    Protected m_currentvalue As Object
    Protected m_newvalue As Object
    Protected m_datatype As SettingDataTypes
    Protected m_ischanged As Boolean
    ''' <summary>
    ''' Starts as None and is raised only by a successful Load, so a setting that never loaded stays
    ''' unsavable.
    ''' </summary>
    Protected m_rights As SettingRights

    Protected m_iserror As Boolean
    Protected m_errormsg As String = ""

    Protected m_settingdefaultvalue As Object

    Public Property SettingKey As String = ""
    Public Property Database As CERPSqlDatabase = Nothing
    Public Property DatabaseConnection As SharedConnection = Nothing

    Public Property Value As Object

    Public Property SettingDefaultValue() As Object
        Get
            Return m_settingdefaultvalue
        End Get
        Set(value As Object)
            m_settingdefaultvalue = value
        End Set
    End Property


    Public ReadOnly Property DataType() As SettingDataTypes
        Get
            Return m_datatype
        End Get
    End Property
    Public ReadOnly Property CurrentValue() As Object
        Get
            Return m_currentvalue
        End Get
    End Property
    Public ReadOnly Property Rights As SettingRights
        Get
            Return m_rights
        End Get
    End Property
    Public ReadOnly Property IsError() As Boolean
        Get
            Return m_iserror
        End Get
    End Property
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return m_errormsg
        End Get
    End Property

    ''' <summary>
    ''' Falls back to the loaded value until something is assigned: after Load gives 5, NewValue
    ''' reads 5; assigning 7 makes it 7 and sets IsChanged, and assigning 5 again would also count
    ''' as a change.
    ''' </summary>
    Public Property NewValue As Object
        Get
            If m_ischanged = True Then
                Return m_newvalue
            Else
                Return m_currentvalue
            End If
        End Get
        Set(value As Object)
            m_newvalue = value
            m_ischanged = True
        End Set
    End Property
    Public ReadOnly Property CanSave As Boolean
        Get
            Return (m_rights And SettingRights.CanWrite) <> 0
        End Get
    End Property
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return m_ischanged
        End Get
    End Property

    ''' <summary>
    ''' Errors never escape this method: a missing database, an exception from the query or an
    ''' unusable result all end in IsError and ErrorMsg, which callers must check. The default value
    ''' is sent to the server along with the key.
    ''' </summary>
    Public Sub Load()
        Try
            If Database Is Nothing Then Throw New InvalidOperationException("Keine Verbindung zur Datenbank")

            Using ds As CERPSqlDataObject = Database.GetUserSetting(Me.SettingKey, Me.SettingDefaultValue, Me.DatabaseConnection)

                ' A missing or empty result is reported as no reply, which is distinct from a
                ' server-side error code.
                If Not ds Is Nothing AndAlso ds.Dataset.Tables.Count > 0 AndAlso ds.Dataset.Tables(0).Rows.Count > 0 Then

                    Dim ret_code As String = ds.Dataset.Tables(0).Rows(0)("return_code").ToString()
                    Dim ret_msg As String = ds.Dataset.Tables(0).Rows(0)("return_msg").ToString()

                    ' "250" is the only code taken as success; any other code, with the server's
                    ' message, becomes the error message.
                    If ret_code = "250" Then

                        'Einstellung existiert

                        Dim data_type As String = ds.Dataset.Tables(0).Rows(0)("data_type").ToString()
                        Dim data_value As String = ds.Dataset.Tables(0).Rows(0)("data_value").ToString()

                        ' A failed conversion, such as "abc" stored as bigint, keeps the raw
                        ' string and switches the type to Text instead of failing the load. Type
                        ' names outside these four cases leave DataType and CurrentValue as they
                        ' were.
                        Try
                            Select Case data_type 'bitmask|text|link|date|bigint|float|item_reference
                                Case "text"
                                    m_datatype = SettingDataTypes.Text
                                    m_currentvalue = data_value
                                Case "bigint"
                                    m_datatype = SettingDataTypes.Bigint
                                    ' A value outside the Long range throws here and is kept as
                                    ' text below.
                                    m_currentvalue = CType(data_value, Long)
                                ' CType on a String parses float and date text with the current
                                ' culture, so the same stored text can convert differently on
                                ' differently configured machines.
                                Case "float"
                                    m_datatype = SettingDataTypes.Float
                                    m_currentvalue = CType(data_value, Double)
                                Case "date"
                                    m_datatype = SettingDataTypes.Date
                                    m_currentvalue = CType(data_value, Date)
                            End Select
                        Catch ex As Exception
                            m_datatype = SettingDataTypes.Text
                            m_currentvalue = data_value
                        End Try

                        ' Success grants both rights at once; no path here grants read without
                        ' write.
                        m_rights = m_rights Or SettingRights.CanRead
                        m_rights = m_rights Or SettingRights.CanWrite

                    Else
                        m_iserror = True
                        ' For example, code "500" with message "x" yields "500: x", and an empty
                        ' message leaves just the code.
                        m_errormsg = If(String.IsNullOrEmpty(ret_msg), ret_code, ret_code & ": " & ret_msg)
                    End If

                Else
                    m_iserror = True
                    m_errormsg = "Keine Rückmeldung vom Datenbankserver"
                End If
            End Using
        Catch ex As Exception
            m_iserror = True
            m_errormsg = ex.Message & If(ex.InnerException Is Nothing, "", ", " & ex.InnerException.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes only when the setting is both writable and edited. With nothing pending, or without
    ''' write rights, it returns Save_OK without touching the database.
    ''' </summary>
    Public Function Save(Optional c As SqlClient.SqlConnection = Nothing) As ApplicationSettingsTypes.SaveResult

        If Me.CanSave = True And Me.IsChanged = True Then
            If m_iserror = True Then Return ApplicationSettingsTypes.SaveResult.Save_Error

            Using ds As CERPSqlDataObject = Database.SaveUserSetting(Me.SettingKey, m_newvalue, Me.DatabaseConnection)

                If ds Is Nothing OrElse ds.Dataset.Tables.Count = 0 OrElse ds.Dataset.Tables(0).Rows.Count = 0 Then
                    Return ApplicationSettingsTypes.SaveResult.Save_Error
                End If

                Dim ret_code As String = ds.Dataset.Tables(0).Rows(0).Item("return_code")

                ' Any code other than "250" leaves the edit pending and IsChanged set, so a later
                ' Save retries it.
                If ret_code = "250" Then
                    m_currentvalue = m_newvalue
                    m_ischanged = False
                    Return ApplicationSettingsTypes.SaveResult.Save_OK
                End If
                Return ApplicationSettingsTypes.SaveResult.Save_Error
            End Using

        End If
        Return ApplicationSettingsTypes.SaveResult.Save_OK
    End Function
    ''' <summary>
    ''' Drops the pending edit so NewValue reads the loaded value again; no database call is made.
    ''' </summary>
    Public Sub Reset()
        m_newvalue = m_currentvalue
        m_ischanged = False
    End Sub


End Class

' Holds one application setting named by SettingKey. Load fills its data type, typed value,
' rights, lock state and preload flag, either from a row of a settings table the caller already
' fetched or from its own database query. NewValue holds an edit, Save writes that edit back, and
' Reset discards it. The caller sets SettingKey, Database and DatabaseConnection before calling
' Load or Save. Load reports a missing or refused row through IsError and ErrorMsg rather than an
' exception, and Save then reads that state. A return code of "250" means success for both loading
' and saving.
Imports System.Data.SqlClient
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Public Class CERPDatabaseSetting


#Region "Enumerationen"
    ''' <summary>
    ''' Load sets Warn only when data_lockedmode reads "warn" in any letter case. Every other value,
    ''' including a null column, gives None.
    ''' </summary>
    Public Enum LockModes
        ''' <summary>
        ''' Einstellung ist nicht gesperrt
        ''' </summary>
        None = 0
        '''<summary>
        ''' Einstellung kann nicht geändert werden
        ''' </summary>
        Warn = 1
    End Enum
    ''' <summary>
    ''' The field starts at Unknown and keeps it until Load recognises one of the four type names.
    ''' </summary>
    Public Enum SettingDataTypes
        Unknown = 0
        Text = 1
        Bigint = 2
        Float = 3
        [Date] = 4
    End Enum
    ''' <summary>
    ''' Load can OR both bits together, so a writable, readable setting holds 3.
    ''' </summary>
    <Flags()> Public Enum SettingRights
        None = 0
        CanRead = 1
        CanWrite = 2
    End Enum
    ' The names the settings controls use for the rights bits.
    Public Const RIGHT_READ As SettingRights = SettingRights.CanRead
    Public Const RIGHT_WRITE As SettingRights = SettingRights.CanWrite
#End Region

#Region "Steuerungs-Eigenschaften (Werden von Caller definiert)"
    ''' <summary>
    ''' Load uses this key to find its row, both in a supplied table and in the database query, and
    ''' Save uses it to address the stored value.
    ''' </summary>
    Public Property SettingKey As String = ""
    ''' <summary>
    ''' The query path of Load and every Save that reaches the database need this to be set.
    ''' DatabaseConnection is passed through to its calls unchanged.
    ''' </summary>
    Public Property Database As CERPSqlDatabase = Nothing
    Public Property DatabaseConnection As SharedConnection = Nothing
    Public Property Value As Object
#End Region

#Region "Einstellungswerte (Sind dem Database-Wert gleich, sofern nicht IsChanged=True ist)"
    Protected m_lockedmode As LockModes = LockModes.None       ' Sperr-Status
    Public ReadOnly Property LockedMode As LockModes
        Get
            Return m_lockedmode
        End Get
    End Property
    Protected m_lockedmsg As String = ""        ' Text, der angezeigt wird, wenn der Wert geändert werden soll, aber das Flag gesetzt ist
    Public ReadOnly Property LockedMsg As String
        Get
            Return m_lockedmsg
        End Get
    End Property
    Protected m_datatype As SettingDataTypes            ' Datentyp
    Public ReadOnly Property DataType As SettingDataTypes
        Get
            Return m_datatype
        End Get
    End Property
    ''' <summary>
    ''' The runtime type follows DataType: String for Text, Long for Bigint, Double for Float and
    ''' Date for Date.
    ''' </summary>
    Protected m_currentvalue As Object              ' Wert aus Datenbank (=CurrentValue)
    Public ReadOnly Property CurrentValue As Object
        Get
            Return m_currentvalue
        End Get
    End Property
    Protected m_rights As SettingRights                 ' Zugriffsrechte
    Public ReadOnly Property Rights As SettingRights
        Get
            Return m_rights
        End Get
    End Property
    Protected m_preload As Boolean                      ' Ladung der Werte von Server?
    Public ReadOnly Property IsPreload As Boolean
        Get
            Return m_preload
        End Get
    End Property
    Protected m_iserror As Boolean
    ''' <summary>
    ''' Gibt an, ob ein Lade-Fehler aufgetreten ist
    ''' </summary>
    Public ReadOnly Property IsError As Boolean
        Get
            Return m_iserror
        End Get
    End Property
    Protected m_errormsg As String = ""
    ''' <summary>
    ''' Enthält Fehler-Meldungen, sofern IsError=True ist
    ''' </summary>
    Public ReadOnly Property ErrorMsg As String
        Get
            Return m_errormsg
        End Get
    End Property

    Protected m_newvalue As Object  ' Neuer Wert
    ''' <summary>
    ''' Reading gives CurrentValue until something is assigned. Any assignment, even of the current
    ''' value, sets IsChanged.
    ''' </summary>
    Public Property NewValue As Object
        Get
            If m_ischanged Then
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
    ''' <summary>
    ''' The masked enum converts to Boolean, so any nonzero CanWrite bit gives True. For example,
    ''' data_canread=1 and data_canwrite=0 give Rights=CanRead and CanSave=False.
    ''' </summary>
    Public ReadOnly Property CanSave As Boolean
        Get
            Return (m_rights And SettingRights.CanWrite)
        End Get
    End Property
    Protected m_ischanged As Boolean                    ' Gibt an, ob ein Wert geändert wurde
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return m_ischanged
        End Get
    End Property
#End Region

#Region "Laden und Speichern und Resetten"
    ''' <summary>
    ''' With a table, Load reads the matching row locally and makes no query. Without one, it asks
    ''' Database for the setting. Both paths run the same lock, type and rights steps, so a change
    ''' to one path usually needs the same change in the other.
    ''' </summary>
    Public Sub Load(Optional settingstable As CERPSqlDataObject = Nothing)
        m_iserror = False
        m_errormsg = ""
        If settingstable IsNot Nothing Then
            ' GetFirstTableRow gets a filter expression matching data_key against SettingKey. When
            ' several rows match, only the first is used.
            Dim drow As DataRow = settingstable.GetFirstTableRow("data_key='" & SettingKey & "'")
            ' A missing row and a row whose return_code is not "250" both go to the error branch.
            If drow IsNot Nothing AndAlso Conv.ToString(drow("return_code"), "") = "250" Then
                ' Werte setzen
                Dim datatype As String = drow("data_type").ToString
                Dim datavalue As String = drow("data_value").ToString
                Dim datasource As String = drow("data_source").ToString
                ' Null rights and registry columns count as 0, which grants no right.
                Dim dcanread As Integer = If(IsDBNull(drow("data_canread")), 0, drow("data_canread"))
                Dim dcanwrite As Integer = If(IsDBNull(drow("data_canwrite")), 0, drow("data_canwrite"))
                Dim dvreg As Integer = If(IsDBNull(drow("data_useregistry")), 0, drow("data_useregistry"))
                ' A null lock mode becomes 0, which reads as the string "0" and so selects None.
                Dim dlockmode As String = If(IsDBNull(drow("data_lockedmode")), 0, drow("data_lockedmode"))
                Dim dlockmsg As String = If(IsDBNull(drow("data_lockedmsg")), "", drow("data_lockedmsg"))
                ' A null or unreadable preload flag gives False.
                Dim dpreload As Boolean = Conv.ToBool(drow("data_preload"), False)

                ' Bei Lock
                Select Case dlockmode.ToLower
                    Case "warn"
                        m_lockedmode = LockModes.Warn
                    Case Else
                        m_lockedmode = LockModes.None
                End Select
                m_lockedmsg = dlockmsg
                m_preload = dpreload

                ' Datentypenumwandlung
                ' m_lockedmode, m_datatype, m_currentvalue, m_rights
                Try
                    ' The type names are matched case-sensitively. An unlisted type leaves
                    ' DataType and CurrentValue as they were, which is Unknown and Nothing on a
                    ' first load. If a conversion fails, the type drops back to Text and keeps the
                    ' raw string. CDbl and CDate parse with the current culture, and CLng rounds
                    ' to even, so "2.5" gives 2.
                    Select Case datatype
                        Case "text"
                            Me.m_datatype = SettingDataTypes.Text
                            Me.m_currentvalue = datavalue
                        Case "bigint"
                            Me.m_datatype = SettingDataTypes.Bigint
                            Me.m_currentvalue = CLng(datavalue)
                        Case "float"
                            Me.m_datatype = SettingDataTypes.Float
                            Me.m_currentvalue = CDbl(datavalue)
                        Case "date"
                            Me.m_datatype = SettingDataTypes.Date
                            Me.m_currentvalue = CDate(datavalue)
                    End Select
                Catch ex As Exception
                    ' Fallback
                    Me.m_datatype = SettingDataTypes.Text
                    Me.m_currentvalue = datavalue
                End Try

                ' Rechte
                If dcanread > 0 Then m_rights = m_rights Or SettingRights.CanRead
                If dcanwrite > 0 Then m_rights = m_rights Or SettingRights.CanWrite

            Else
                m_iserror = True
                ' With no matching row the message is "500". Otherwise it is the row's own return
                ' code, such as "404".
                m_errormsg = If(drow IsNot Nothing, Conv.ToString(drow("return_code"), ""), "500")

            End If
        Else
            Try
                ' The Catch block of this Try catches this exception, so a missing Database ends
                ' as IsError=True with this text as ErrorMsg.
                If Database Is Nothing Then Throw New InvalidOperationException("Keine Verbindung zur Datenbank")

                ' DB-Zugriff notwendig
                Using dt As CERPSqlDataObject = Database.GetSetting(SettingKey, DatabaseConnection)
                    ' A null result, an empty dataset or a first table with no rows all count as
                    ' no answer from the server.
                    If dt IsNot Nothing AndAlso dt.Dataset.Tables.Count > 0 AndAlso dt.Dataset.Tables(0).Rows.Count > 0 Then
                        ' Status (wird für Fehlerbehandlung benötigt)
                        Dim dreturncode As String = dt.Dataset.Tables(0).Rows(0)("return_code").ToString
                        Dim dreturnmsg As String = dt.Dataset.Tables(0).Rows(0)("return_msg").ToString

                        ' Only the first row of the first table is read. Its return_msg is used
                        ' only to build an error message.
                        If dreturncode = "250" Then
                            ' Werte
                            Dim datatype As String = dt.Dataset.Tables(0).Rows(0)("data_type").ToString
                            Dim datavalue As String = dt.Dataset.Tables(0).Rows(0)("data_value").ToString
                            Dim datasource As String = dt.Dataset.Tables(0).Rows(0)("data_source").ToString
                            Dim dcanread As Integer = If(IsDBNull(dt.Dataset.Tables(0).Rows(0)("data_canread")), 0, dt.Dataset.Tables(0).Rows(0)("data_canread"))
                            Dim dcanwrite As Integer = If(IsDBNull(dt.Dataset.Tables(0).Rows(0)("data_canwrite")), 0, dt.Dataset.Tables(0).Rows(0)("data_canwrite"))
                            Dim dvreg As Integer = If(IsDBNull(dt.Dataset.Tables(0).Rows(0)("data_useregistry")), 0, dt.Dataset.Tables(0).Rows(0)("data_useregistry"))
                            Dim dlockmode As String = If(IsDBNull(dt.Dataset.Tables(0).Rows(0)("data_lockedmode")), 0, dt.Dataset.Tables(0).Rows(0)("data_lockedmode"))
                            Dim dlockmsg As String = If(IsDBNull(dt.Dataset.Tables(0).Rows(0)("data_lockedmsg")), "", dt.Dataset.Tables(0).Rows(0)("data_lockedmsg"))
                            Dim dpreload As Boolean = Conv.ToBool(dt.Dataset.Tables(0).Rows(0)("data_preload"), False)

                            ' Bei Lock
                            Select Case dlockmode.ToLower
                                Case "warn"
                                    m_lockedmode = LockModes.Warn
                                Case Else
                                    m_lockedmode = LockModes.None
                            End Select
                            m_lockedmsg = dlockmsg
                            m_preload = dpreload

                            ' Datentypenumwandlung
                            ' m_lockedmode, m_datatype, m_currentvalue, m_rights
                            Try
                                Select Case datatype
                                    Case "text"
                                        Me.m_datatype = SettingDataTypes.Text
                                        Me.m_currentvalue = datavalue
                                    Case "bigint"
                                        Me.m_datatype = SettingDataTypes.Bigint
                                        Me.m_currentvalue = CLng(datavalue)
                                    Case "float"
                                        Me.m_datatype = SettingDataTypes.Float
                                        Me.m_currentvalue = CDbl(datavalue)
                                    Case "date"
                                        Me.m_datatype = SettingDataTypes.Date
                                        Me.m_currentvalue = CDate(datavalue)
                                End Select
                            Catch ex As Exception
                                ' Fallback
                                Me.m_datatype = SettingDataTypes.Text
                                Me.m_currentvalue = datavalue
                            End Try

                            ' Rechte
                            If dcanread > 0 Then m_rights = m_rights Or SettingRights.CanRead
                            If dcanwrite > 0 Then m_rights = m_rights Or SettingRights.CanWrite

                        Else
                            m_iserror = True
                            ' For example, code "404" with message "not found" gives "404: not
                            ' found". An empty message leaves just "404".
                            m_errormsg = If(String.IsNullOrEmpty(dreturnmsg), dreturncode, dreturncode & ": " & dreturnmsg)

                        End If
                    Else
                        m_iserror = True
                        m_errormsg = "Keine Rückmeldung vom Datenbankserver"

                    End If
                End Using
            Catch ex As Exception
                m_iserror = True
                ' The inner exception's message is appended after a comma when there is one, so
                ' ErrorMsg keeps both the wrapper text and its cause.
                m_errormsg = ex.Message & If(ex.InnerException IsNot Nothing, ", " & ex.InnerException.Message, "")

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Save writes m_newvalue through Database.SaveSetting with DatabaseConnection. It returns
    ''' Save_Error when there is no usable answer or the code is not "250".
    ''' </summary>
    Public Function Save(Optional c As SqlConnection = Nothing) As ApplicationSettingsTypes.SaveResult
        If CanSave And IsChanged Then
            ' IsError reflects the most recent Load, so after a failed Load every
            ' changed save returns Save_Error.
            If m_iserror Then
                Return ApplicationSettingsTypes.SaveResult.Save_Error

            Else
                ' Nothing is sent unless the setting is writable, changed and loaded without
                ' error.
                Using result As CERPSqlDataObject = Database.SaveSetting(SettingKey, m_newvalue, DatabaseConnection)
                    If result Is Nothing OrElse result.Dataset.Tables.Count = 0 OrElse result.Dataset.Tables(0).Rows.Count = 0 Then
                        Return ApplicationSettingsTypes.SaveResult.Save_Error
                    End If
                    ' The code is compared as a string, so "250" must match exactly.
                    Dim save_result_code As String = result.Dataset.Tables(0).Rows(0)("return_code")

                    Select Case save_result_code
                        Case "250" ' Daten erfolgreich gespeichert
                            ' On success the saved value becomes the current one and the pending
                            ' flag clears, so NewValue reads the same value from then on.
                            m_currentvalue = m_newvalue
                            m_ischanged = False

                            If m_preload Then
                                ' Wert ist verzögert aktiv
                                Return ApplicationSettingsTypes.SaveResult.Save_OK_Preload
                            Else
                                ' Wert ist sofort aktiv
                                Return ApplicationSettingsTypes.SaveResult.Save_OK
                            End If

                        Case Else ' Fehler beim Speichern
                            Return ApplicationSettingsTypes.SaveResult.Save_Error
                    End Select
                End Using
            End If
        Else
            ' A setting that is unchanged, or lacks the write right, reports Save_OK without
            ' contacting the database, and any pending NewValue stays pending.
            Return ApplicationSettingsTypes.SaveResult.Save_OK
        End If
    End Function
    ''' <summary>
    ''' Drops a pending edit: NewValue reads CurrentValue again and IsChanged is False. The stored
    ''' value is not touched.
    ''' </summary>
    Public Sub Reset()
        m_newvalue = m_currentvalue
        m_ischanged = False
    End Sub
#End Region

End Class

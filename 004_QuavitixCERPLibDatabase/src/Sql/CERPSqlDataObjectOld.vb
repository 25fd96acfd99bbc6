Imports System.Data.SqlClient
Imports Quavitix.CERP
Namespace Sql

    ''' ----------------------------------------------------------------------------
    ''' Project		: Quavitix.CERP.LibDatabase.Sql
    ''' Class		: CERPSqlDataObjectOld
    ''' 
    ''' ----------------------------------------------------------------------------
    ''' <remarks>
    ''' </remarks>
    Public Class CERPSqlDataObjectOld
        Implements IDisposable

        ' Spezifikation:
        ' ----------------------------------------------
        ' Stellt einen Datensatz zur Verfügung,
        ' Daten/Änderungen gehen ohne Commit auf die Datenbank in den Speicher (Dataset),
        ' Fehler und Ausnahmen werden abgefangen: => CerpExceptions
        ' Am Ende der Transaktion (selbst zu entscheiden) muß ein Commit an die DB erfolgen
        ' besonders zu behandelnde Ereignisse:
        ' - Update*
        ' - Behandlung von Identitätsspalten beim Insert
        '
        ' Events*
        ' - Primary Key generiert (benötigt als Parameter: Dataset, PK generierend,   Dataset bei Einzeleinsatz als Rückgabewert)
        '                       => kann direkt ans DataGrid gebunden werden
        ' - Lock Syntax: Objekt wird zurückgegeben, Inhalt (Lock: 1 User) im DataSet

        'Lokale private Klassenvariablen

        Private WithEvents m_DataSet As DataSet
        Private m_CommandBuilder As SqlCommandBuilder
        Private WithEvents m_Connection As SqlClient.SqlConnection
        Private m_ConnectionString As String
        Private m_SelectCommandText As String
        Private m_IsUpdatable As Boolean
        Private m_IsLockable As Boolean
        Private m_IsPreviousLocked As Boolean
        Private m_IsPreviousLockedBy As String
        Private m_TableNameMappings As String()

        'Aktuelle Struktur-/Statusvariablen
        Private m_IsLocked As Boolean
        Private m_IsLockedBy As String
        Private m_IsNew As Boolean

        'Aktuelle Connection Parameter
        Private m_ObjectType As String
        Private m_ReadOnly As Boolean
        Private m_ObjectID As Integer
        Private WithEvents m_DataAdapter As SqlClient.SqlDataAdapter

        ' Aktuelle Transaktion
        Private m_CurrentTransaction As SqlTransaction

        ' Parent Objekt
        Private m_Database As CERPSqlDatabase

        Private m_IsExternalConnection As Boolean


        ''' <summary>
        ''' Zeigt die Sperrung eines Objekts durch einen Benutzer in der selben Domäne an.
        ''' </summary>
        ''' <param name="objecttype">Der Objekttyp/-bezeichner des gesperrten Objekts</param>
        ''' <param name="lockedby">Der Benutzername (in der domain \ lokalname Form) des Benutzers, der das Objekt momentan gesperrt hält.</param>
        ''' <remarks>
        ''' Der gesperrte Benutzer kann mittels ByRef action einen automatischen Lock-Schema durchsetzen. [siehe auch unter LockaActionTypes]
        ''' </remarks>
        Public Event ObjectIsLocked(ByVal objecttype As String, ByVal lockedby As String, ByRef action As LockActionTypes)

        ''' <summary>
        ''' Teilt mit, daß dem Datensatz eine Reihe hinzugefügt wurde.
        ''' </summary>
        ''' <param name="e">Die Aktualisierungs-Eventargs Objekt</param>
        ''' <param name="oldid">Wenn vorhanden, idR 0; der eingefügte Datensatz erhält in der Tabelle die neu generierte </param>
        ''' <param name="newid">ID, um mit den Server Datenspeichern konsistent zu bleiben. Oldid ist dabei aktuellen Max-Wert. </param>
        ''' <remarks>
        ''' </remarks>
        Public Event RowAdded(ByVal e As SqlClient.SqlRowUpdatedEventArgs, ByVal oldid As Integer, ByVal newid As Integer)

        ''' <summary>
        ''' A handler of ObjectIsLocked chooses one of these through the ByRef action argument.
        ''' </summary>
        Public Enum LockActionTypes
            OpenReadOnly = 1
            OpenLocked = 2
        End Enum

        ''' <summary>
        ''' Der verwaltete Tabellendatenbestand
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property Tables() As DataTableCollection
            Get
                ' Returns the live collection, so changes made by callers to the first result set's
                ' table are part of the next Update.
                Return m_DataSet.Tables
            End Get
        End Property

        ''' <summary>
        ''' Ist der Datensatz geändert?
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property HasChanges() As Boolean
            Get
                Return m_DataSet.HasChanges
            End Get
        End Property

        Public ReadOnly Property HasErrors() As Boolean
            Get
                Return m_DataSet.HasErrors
            End Get
        End Property

        Public Property SelectCommand() As SqlCommand
            Get
                ' Reads and writes the adapter's commands directly. Update replaces the update,
                ' insert and delete commands each time it runs.
                Return m_DataAdapter.SelectCommand
            End Get
            Set(ByVal Value As SqlCommand)
                m_DataAdapter.SelectCommand = Value
            End Set
        End Property

        Public ReadOnly Property DataAdapter() As SqlDataAdapter
            Get
                Return m_DataAdapter
            End Get
        End Property

        Public Property UpdateCommand() As SqlCommand
            Get
                Return m_DataAdapter.UpdateCommand
            End Get
            Set(ByVal Value As SqlCommand)
                m_DataAdapter.UpdateCommand = Value
            End Set
        End Property

        Public Property InsertCommand() As SqlCommand
            Get
                Return m_DataAdapter.InsertCommand
            End Get
            Set(ByVal Value As SqlCommand)
                m_DataAdapter.InsertCommand = Value
            End Set
        End Property

        Public Property DeleteCommand() As SqlCommand
            Get
                Return m_DataAdapter.DeleteCommand
            End Get

            Set(ByVal Value As SqlCommand)
                m_DataAdapter.DeleteCommand = Value
            End Set
        End Property

        Public ReadOnly Property IsPreviousLocked() As Boolean
            Get
                Return m_IsPreviousLocked
            End Get
        End Property

        Public ReadOnly Property IsPreviousLockedBy() As String
            Get
                Return m_IsPreviousLockedBy
            End Get
        End Property

        Public ReadOnly Property IsLockable() As Boolean
            Get
                Return m_IsLockable
            End Get
        End Property

        Public ReadOnly Property IsUpdatable() As Boolean
            Get
                Return m_IsUpdatable
            End Get
        End Property

        Public ReadOnly Property Dataset() As DataSet
            Get
                Return m_DataSet
            End Get
        End Property

        Public ReadOnly Property IsReadOnly() As Boolean
            Get
                Return m_ReadOnly
            End Get
        End Property

        Sub New(ByVal ConnectionString As String, ByVal SelectCommandText As String, Optional ByVal name As String = "DataSet", Optional ByVal TableNameMappings As String() = Nothing, Optional ByVal database As CERPSqlDatabase = Nothing)
            m_ConnectionString = ConnectionString
            m_TableNameMappings = TableNameMappings
            m_SelectCommandText = SelectCommandText
            m_Connection = New SqlConnection
            m_Connection.ConnectionString = m_ConnectionString
            m_DataAdapter = New SqlDataAdapter(m_SelectCommandText, m_Connection)
            m_DataSet = New DataSet
            m_CommandBuilder = New SqlCommandBuilder(m_DataAdapter)
            m_Database = database
            ' Registers this object with the monitor. Without a database, no monitoring takes
            ' place.
            If m_Database IsNot Nothing Then m_Database.DatabaseMonitor.ChangeCounterDataObjects(1)
        End Sub

        Public Sub SetOpenConnection(ByVal connection As SqlClient.SqlConnection)
            ' Because m_Connection is WithEvents, assigning it moves the InfoMessage and
            ' StateChange handlers to the new connection.
            m_Connection = connection
            m_DataAdapter.SelectCommand.Connection = connection
            m_IsExternalConnection = True
        End Sub

        Public Sub Open()
            LibSystem.CERPTracing.GetInstance.IsTracingSQLPerformance = True
            If Not Me.m_TableNameMappings Is Nothing Then
                ' Mappen
                Dim count As Integer = 0
                Dim tablename As String = "Table"
                Try
                    ' Result sets are named "Table", "Table1", "Table2"… in order. Example:
                    ' {"Orders", "Lines"} maps Table to Orders and Table1 to Lines. Calling Open
                    ' again tries to add the same source names a second time, and the catch then
                    ' ends the mapping.
                    While m_TableNameMappings.GetUpperBound(0) >= count
                        m_DataAdapter.TableMappings.Add(tablename, m_TableNameMappings(count))
                        count += 1
                        tablename = "Table" & count.ToString
                    End While
                Catch ex As Exception
                    ' fertig
                End Try
            End If
            Try
                Try
                    ' The first failure is retried once on the same adapter. Only the second
                    ' failure is wrapped, and the outer catch wraps it again with the command
                    ' text, object ID and object type.
                    If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()
                    m_DataAdapter.Fill(m_DataSet)
                Catch ex As Exception
                    ' Trennversuch idR. durch Idlezeit
                    Try
                        If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()
                        m_DataSet.Clear()
                        m_DataAdapter.Fill(m_DataSet)
                    Catch ex2 As Exception
                        Throw New LibSystem.CERPException(0, "Bei der Kommunikation mit der Datenbank ist ein Fehler aufgetreten. Eine Anfrage kann nicht bearbeitet werden.", ex2, False)
                    End Try
                End Try
                If IsLockable Then
                End If

            Catch ex As Exception
                Dim cerpex As New LibSystem.CERPException(0, "Ein Datenbankobjekt konnte nicht ausgeführt/geöffnet werden. Die Datenanfrage ist unvollständig.", ex, False)
                cerpex.Data.Add("SQL CommandText", m_SelectCommandText)
                cerpex.Data.Add("SQL DataObject ID", m_ObjectID)
                cerpex.Data.Add("SQL ObjectType", m_ObjectType)
                Throw cerpex
            Finally
                ' A connection supplied through SetOpenConnection is never closed here; the caller
                ' owns it.
                If m_Connection.State = ConnectionState.Open And Me.m_IsExternalConnection = False Then m_Connection.Close()
            End Try

        End Sub

        Public Sub Close()

            If IsReadOnly = False Then
            End If

            If m_IsExternalConnection = False Then
                m_Connection.Close()
            End If

            ' The lock state is cleared whether or not the connection was closed.
            m_IsLocked = False
            m_IsLockedBy = Nothing

        End Sub

        ''' <summary>
        ''' Enthält alle bis zum aktuellen Zustand vorgegebenen transformierten Daten.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Update()
            ' Returns without a message when the server never sent SQL002, so nothing is written
            ' then.
            If m_ReadOnly = True Then Exit Sub
            If m_IsUpdatable = False Then Exit Sub
            If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()

            Try
            m_CurrentTransaction = m_Connection.BeginTransaction

            Dim dt As DataTable
            Dim TableName As String
            'Declare stand-alone counter variables
            Dim I, StartIndex, EndIndex As Integer
            For Each dt In m_DataSet.Tables
                TableName = dt.TableName
                If m_DataSet.Tables(TableName).Rows.Count > 0 Then
                    I = 0
                    StartIndex = 0
                    EndIndex = m_DataSet.Tables(TableName).Rows.Count - 1
                    For I = StartIndex To EndIndex
                        ' Commits edits still pending on each row. Without this, the proposed
                        ' values keep their old row state and Update does not write them.
                        m_DataSet.Tables(TableName).Rows(I).EndEdit()
                    Next
                End If
            Next

            ' With OverwriteChanges, the generated UPDATE and DELETE match rows by key only, so
            ' the last writer wins. The select needs a primary or unique key, or the Get*Command
            ' calls throw.
            Me.m_CommandBuilder.ConflictOption = ConflictOption.OverwriteChanges

            ' This must come before the Get*Command calls. The command builder reads schema
            ' through the select command, and while a transaction is pending, any command without
            ' it throws InvalidOperationException.
            Me.m_DataAdapter.SelectCommand.Transaction = m_CurrentTransaction

            ' The commands are rebuilt on every call so that each one can be bound to the current
            ' transaction.
            m_DataAdapter.UpdateCommand = m_CommandBuilder.GetUpdateCommand
            m_DataAdapter.UpdateCommand.Transaction = m_CurrentTransaction
            m_DataAdapter.InsertCommand = m_CommandBuilder.GetInsertCommand
            m_DataAdapter.InsertCommand.Transaction = m_CurrentTransaction
            m_DataAdapter.DeleteCommand = m_CommandBuilder.GetDeleteCommand
            m_DataAdapter.DeleteCommand.Transaction = m_CurrentTransaction
                ' The commands fit only the select's first result set, so only its table is saved.
                ' Changes in the other tables are not written and stay pending.
                m_DataAdapter.Update(m_DataSet)
                ' Reached only if that table saved without an exception. A DBConcurrencyException
                ' (a statement that affected no rows) shows the message, rolls back and propagates.
                ' Other exceptions roll back and propagate.
                m_CurrentTransaction.Commit()
            Catch ex As DBConcurrencyException
                If m_CurrentTransaction.Connection IsNot Nothing Then m_CurrentTransaction.Rollback()
                MsgBox("Ein oder mehrere Updates konnten aufgrund einer konkurierenden Änderungsanforderung nicht durchgeführt werden.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datenbank-Update")
                Throw
            Catch ex As Exception
                If m_CurrentTransaction IsNot Nothing AndAlso m_CurrentTransaction.Connection IsNot Nothing Then m_CurrentTransaction.Rollback()
                Throw
            Finally
                If m_Connection.State = ConnectionState.Open And Me.m_IsExternalConnection = False Then m_Connection.Close()
            End Try

        End Sub

        ''' <summary>
        ''' Runs after each row is sent. The row's state is still Added here because changes are
        ''' accepted only afterwards. The row must have an "ID" column, or indexing it throws.
        ''' Example: a row inserted with ID -1 whose server identity is 4711 raises RowAdded(e, -1,
        ''' 4711).
        ''' </summary>
        Private Sub OnRowUpdated(ByVal sender As Object, ByVal e As SqlClient.SqlRowUpdatedEventArgs) Handles m_DataAdapter.RowUpdated
            ' Der besondere Fall
            ' Wenn eine Reihe eingefügt wird, werden die entsprechenden IDs nachgepflegt
            If e.Row.RowState = DataRowState.Added Then
                Dim oldid As Integer
                Dim newid As Object
                Dim cmd As SqlCommand

                ' Die Spalte "ID" wird bei den Insert-Befehlen nicht mehr selbst eingesetzt.
                ' 1. Alter Wert ermitteln
                If IsDBNull(e.Row("ID")) = False Then
                    oldid = CType(e.Row("ID"), Integer)
                Else
                    oldid = 0
                End If
                ' 2. Neues Value holen
                cmd = New SqlCommand("select @@identity", Me.m_Connection)
                cmd.Transaction = m_CurrentTransaction
                ' Runs on the same connection and transaction as the INSERT, so @@identity sees
                ' the value that statement generated. The server returns it as a decimal, and
                ' CType converts it to Integer below.
                newid = cmd.ExecuteScalar
                e.Row("ID") = newid

                ' 3. Event auslösen
                If newid Is System.DBNull.Value = False Then
                    RaiseEvent RowAdded(e, oldid, CType(newid, Integer))
                Else
                    MsgBox("Beim Speichern eines Datensatzes ist ein Fehler aufgetreten. Vom Server konnte keine ID für das automatische Einfügen des Datensatzes erhalten werden. Der Speichervorgang ist eventuell unvollständig.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Speichern")
                End If
            End If

        End Sub

        ''' <summary>
        ''' Info messages arrive while the select runs. These flags are only ever set here and never
        ''' cleared, so they keep their value for the life of the object.
        ''' </summary>
        Private Sub Connection_InfoMessage(ByVal sender As Object, ByVal e As SqlClient.SqlInfoMessageEventArgs) Handles m_Connection.InfoMessage
            Dim message As String = e.Message
            ' The header is the first six characters, compared case-insensitively. The payload
            ' starts at index 7, after one separator character.
            Dim header As String = Left(message, 6).ToUpper
            Select Case header
                Case "SQL000"
                    ' Object = DataObject, ["Objecttype"]
                    m_ObjectType = message.Substring(7)
                Case "SQL010"
                    ' CInt throws if the payload is not numeric. The exception is raised inside
                    ' the event, during the fill.
                    m_ObjectID = CInt(message.Substring(7))
                Case "SQL001"
                    m_IsLockable = True
                Case "SQL002"
                    m_IsUpdatable = True
                Case "SQL003"
                    m_IsPreviousLocked = True
                    ' Takes everything from after the first "[" up to, but not including, the last
                    ' character. Example: "SQL003 [X]" has length 10 and "[" at index 7, so it
                    ' yields Substring(8, 1) = "X".
                    m_IsPreviousLockedBy = message.Substring(message.IndexOf("[") + 1, message.Length - message.IndexOf("[") - 2)
                Case "SQL005"
                    RemoveHandler m_DataAdapter.RowUpdated, AddressOf OnRowUpdated
                    AddHandler m_DataAdapter.RowUpdated, AddressOf OnRowUpdated
                Case Else
            End Select
        End Sub

        ''' <summary>
        ''' Stellt fest, ob eine Übereinstimmung mit dem Muster in irgendeiner Zelle vorliegt.
        ''' </summary>
        ''' <param name="column">Die Spalte, die geprüft werden soll.</param>
        ''' <param name="value">Das zu findende Muster.</param>
        ''' <param name="table">Die Tabelle, in der der Wert vorzufinden war.</param>
        ''' <returns>True, wenn ein Treffer gefunden wurde.</returns>
        ''' <remarks></remarks>
        Public Function Contains(ByVal column As String, ByVal value As String, Optional ByVal table As String = "") As Boolean
            Dim dt As DataTable
            Dim dr As DataRow
            Dim s As String
            For Each dt In m_DataSet.Tables
                ' An empty table argument searches every table. Each searched table must contain
                ' the column, or indexing it throws.
                If table = "" Or table = dt.TableName Then
                    For Each dr In dt.Rows
                        If Not IsDBNull(dr(column)) Then
                            s = dr(column).ToString
                            ' This is an ordinal, case-sensitive substring test. An empty value
                            ' matches any non-null cell, and DBNull cells are skipped.
                            If s.Contains(value) Then
                                ' Treffer
                                Return True
                            End If
                        End If
                    Next dr
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Handler für Zustandsänderungen in der Datenbankverbindung. Hier mit implementiert der Abbau
        ''' von nicht mehr benötigten Verbindungen.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub Connection_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles m_Connection.StateChange
            ' Only the transition into Open is counted as database activity. Closing the
            ' connection changes no counter.
            If e.OriginalState <> ConnectionState.Open And e.CurrentState = ConnectionState.Open Then
                If Me.m_Database IsNot Nothing Then Me.m_Database.DatabaseMonitor.ChangeCounterDatabaseActivity(1)
            ElseIf e.OriginalState <> ConnectionState.Closed And e.CurrentState = ConnectionState.Closed Then

            End If
        End Sub

#Region " IDisposable Support "
        Private disposedValue As Boolean = False        ' Redundante Aufrufe ermitteln

        ' Dispose wird aufgerufen, wenn Dispose() vom Entwickler explizit aufgerufen wird
        Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        End Sub

        ' Visual Basic hinzugefügt, um dieses Dispose-Muster richtig zu 
        ' implementieren.
        Public Overloads Sub Dispose() Implements IDisposable.Dispose
            ' Ändern Sie diesen Code nicht.  Platzieren Sie Bereinigungscode in 
            ' Dispose(ByVal disposing As Boolean).
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class

End Namespace

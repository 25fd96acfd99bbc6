Imports Quavitix.CERP.LibSystem

Namespace Sql

    ''' <summary>
    ''' Ein CERP Datenobjekt stellt sämtliche Funktionen zur Verfügung, die 
    ''' benötigt werden, um auf Daten der Datenbank zuzugreifen. Datenobjekte
    ''' können geöffnet, aktualisiert, geschlossen werden sowie die einzelnen
    ''' Daten abgerufen oder geändert werden.
    ''' </summary>
    ''' <remarks>
    ''' Diese Klasse unterstützt die IDisposable Schnittstelle. Um die Tabellen
    ''' für die automatische .Net Speicherbereinigung (GC=Garbage Collection) freizugeben,
    ''' muß die Dispose-Methode aufgerufen werden, nachdem das Datenobjekt nicht
    ''' mehr benötigt wird. Am einfachsten ist dies sichergestellt, wenn Sie
    ''' das Datenobjekt innerhalb einer Using-Deklaration einsetzen. Dann wird 
    ''' die Dispose-Methode immer automatisch ausgeführt.
    ''' </remarks>
    <ClassVersion("CERP Data Object", 6, 0, 0, "", "", "")> _
    Public Class CERPSqlDataObject
        Implements IDisposable

        ''' <summary>Eindeutige Kennung dieses Datenobjektes</summary>
        Private m_guid As Guid

        ''' <summary>Name des Datenobjektes. Dieser Name dient dem Programmierer
        ''' zum leichteren Identifizieren des Datenobjektes</summary>
        Private m_name As String

        ''' <summary>Eine externe Datenbankverbindung, die verwendet wird, wenn 
        ''' diese eingesetzt wurde. Das Datenobjekt verwendet in diesem Fall diese
        ''' Verbindung statt eine eigene Verbindung zu instanzieren.</summary>
        Private m_externalconnection As SqlClient.SqlConnection

        ''' <summary>Die Transaktion, die andere Programmelemente für Datenzugriffe
        ''' starten</summary>
        Private m_externaltransaction As SqlClient.SqlTransaction

        ''' <summary>Verbindungszeichenkette zum Zugriff auf die SQL-Datenbank</summary>
        Private m_connectionstring As String

        ''' <summary>Name der letzten Indexspalte der Datenadapter</summary>
        Private m_currentidcol As String = ""

        ''' <summary>Interner Zwischenspeicher für Daten.</summary>
        Private m_dataset As New DataSet

        ''' <summary>Zeigt an, ob das CERPSqlDataObject bereits über die 
        ''' Dispose-Methode freigegeben wurde. Freigegebene Datenobjekte dürfen 
        ''' nicht mehr verwendet werden.
        ''' </summary>
        Private m_isdisposed As Boolean

        ''' <summary>Interner Zwischenspeicher der Datenstruktur der über die Datenadapter
        ''' geladenen Tabellen</summary>
        Private m_datasetschema As New DataSet

        ''' <summary>Hauptdatenbankobjekt, das als Steuerinstanz dient und die Daten-
        ''' bank kapselt</summary>
        Private m_database As CERPSqlDatabase

        ''' <summary>Indiziert, ob die Datenbankverbindung fehlgeschlagen ist. 
        ''' Datenobjekte, die keine Verbindung initiieren können, sind unverbunden
        ''' </summary>
        Private m_isnotconnected As Boolean = False

        ''' <summary>Interner Zwischenspeicher zur Modifikation von Daten, die über
        ''' die Funktionen zur Datenaktualisierung in die Datenbank geschrieben
        ''' werden</summary>
        Private m_savedataset As DataSet

        ''' <summary>Der Verbindungsmodus des Datenobjektes <seealso cref="CERPSqlDatabase.ConnectionModes"></seealso></summary>
        Private m_connectionmode As CERPSqlDatabase.ConnectionModes

        ''' <summary>Aufstellung der Tabellen, die bei der Ermittlung der Datenobjektgröße
        ''' ignoriert werden, da es sich um Zwischenergebnisse handelt.</summary>
        Private m_excludetablesfromsize As New List(Of String)

        ''' <summary>Datenadapter werden als Lader für Datenobjekte verwendet. Die 
        ''' Ladevorgänge werden addiert, d.h. beim Laden der Daten werden nacheinander
        ''' sämtliche über AddQuery zugefügten Datenadapter verwendet, um Daten zu laden.
        ''' </summary>
        Private m_sqldataadapters As New ObjectModel.Collection(Of SqlDataAdapterConfig)

        ''' <summary>Wenn der Datenadapter IgnoreAccessDeniedError auf False gesetzt
        ''' hat, wird bei Entdeckung eines fehlenden Berechtigungsnachweises ein
        ''' entsprechender Fehler geworfen. Über diesen Wert kann bei Initialisierung
        ''' des CERPSqlDataObjekt das Ignorieren auch für alle Datenadapter dieses
        ''' Datenobjekts festgelegt werden.</summary>
        Private m_ignoreaccessdeniederror As Boolean = False

        ''' <summary>Registrierte Transformationsspalten je Tabelle</summary>
        Private m_transformcolumns As New SortedList(Of String, SortedList(Of String, TransformedDataColumn))

        ''' <summary>Wird auf True festgelegt wenn die Update-Methode ausgeführt
        ''' wird. Verhindert Doppelausführung des Updates</summary>
        Private m_isupdating As Boolean = False

        ''' <summary>
        ''' Ereignis, das ausgelöst wird, wenn die Datenbank eine Info-Botschaft
        ''' zurückgegeben hat.
        ''' </summary>
        Public Event InfoMessage(ByVal dt As DateTime, ByVal msg As String, ByVal name As String)

        ''' <summary>
        ''' Ereignis, das ausgelöst wird, bevor die Änderungen zum 
        ''' Datenserver (SQL) übertragen werden. Übergibt die verwendete Verbindung
        ''' und Transaktion.
        ''' </summary>
        Public Event OnUpdate(ByVal c As SqlClient.SqlConnection, ByVal transaction As SqlClient.SqlTransaction)

        ''' <summary>
        ''' Ereignis, das ausgelöst wird, wenn die Übertragung zum 
        ''' Datenserver abgeschlossen wurde, bevor die Transaktion bestätigt wird.
        ''' </summary>
        Public Event OnUpdated(ByVal c As SqlClient.SqlConnection, ByVal transaction As SqlClient.SqlTransaction)

        ''' <summary>Ereignis, das für hinzugefügte Datensätze jeweils nach dem Speichern
        ''' in der Datenbank ausgelöst wird. Zweck des Ereignisses ist, dem aufrufenden Programm die
        ''' Anpassung von Kind-Datensätzen zu ermöglichen, die bereits vor dem Anlegen
        ''' der Datenbankzeile vorhanden waren. Es übermittelt die ursprüngliche ID
        ''' der gerade gespeicherten Datenzeile und die neue ID, die von der Datenbank
        ''' vergeben wurde.</summary>
        ''' <param name="saveDataSet">Interner Zwischenspeicher zur Modifikation von Daten, die über
        ''' die Funktionen zur Datenaktualisierung in die Datenbank geschrieben
        ''' werden</param>
        Public Event RowAdded(ByVal saveDataSet As DataSet, ByVal e As SqlClient.SqlRowUpdatedEventArgs, ByVal olidid As Integer, ByVal newid As Integer)

        ''' <summary>
        ''' Ereignis, das beim Warten auf Datenbankfreigabe ausgelöst wird.
        ''' </summary>
        Public Event WaitForDatabase(ByVal state As CERPSqlDatabase.WaitForDatabaseStates)

        ''' <summary>
        ''' Ereignis, das beim Transformieren für jede Tabellenzeile ausgelöst wird.
        ''' </summary>
        Public Event TransformRow(ByVal tablename As String, ByVal row As DataRow)

        ''' <summary>
        ''' Eine Liste der Datenadapter, die in diesem Datenobjekt hinzugefügt
        ''' wurden.
        ''' </summary>
        Public ReadOnly Property DataAdapters As ObjectModel.Collection(Of SqlDataAdapterConfig)
            Get
                Return m_sqldataadapters
            End Get
        End Property

        ''' <summary>Das DataSet, das das CERPSqlDataObject kapselt und die aus der 
        ''' Datenbank geladenen Daten im Speicher hält.</summary>
        ''' <remarks>Wenn Sie dort Daten ändern, gehen diese Änderungen verloren, 
        ''' wenn das Datenobjekt geschlossen wird, ohne vorher Update aufzurufen.</remarks>
        Public ReadOnly Property Dataset() As DataSet
            Get
                Return m_dataset
            End Get
        End Property

        ''' <summary>Das DataSet DatasetSchema enthält das Datenbankschema des aktuell
        ''' eingerichteten Datenobjekts.</summary>
        Public ReadOnly Property DatasetSchema() As DataSet
            Get
                Return m_datasetschema
            End Get
        End Property

        ''' <summary>Gibt zurück, ob die Verbindung zur Datenbank nicht hergestellt werden konnte.
        ''' </summary>
        Public ReadOnly Property IsNotConnected As Boolean
            Get
                Return m_isnotconnected
            End Get
        End Property

        ''' <summary>
        ''' Zeigt die aktuelle Liste der als in das interne Dataset transformierten Tabellenspalten an.
        ''' </summary>
        ''' <param name="tablename">Der Name der Tabelle in der die Spalten transformiert werden.</param>
        Default Public ReadOnly Property TransformedColumns(ByVal tablename As String) As SortedList(Of String, TransformedDataColumn)
            Get
                Return m_transformcolumns(tablename)
            End Get
        End Property

        ''' <summary>
        ''' Eine Liste der SELECT-Kommandos der Datenadapter, die ausgeführt 
        ''' werden um die in diesem Datenobjekt beherbergten Daten zu laden.
        ''' </summary>
        Public ReadOnly Property DataAdapterCommands As List(Of String)
            Get
                Dim l As New List(Of String)
                For Each s As SqlDataAdapterConfig In DataAdapters
                    l.Add(s.SelectCommand)
                Next
                Return l
            End Get
        End Property

        ''' <summary>
        ''' Liefert das SELECT-Kommando des ersten Datenadapters. Wurden noch keine
        ''' Kommandos hinzugefügt, wird eine leere Zeichenkette geliefert.
        ''' </summary>
        Public ReadOnly Property DataAdapterFirstCommand() As String
            Get
                Dim l As List(Of String) = DataAdapterCommands
                If l.Count > 0 Then
                    Return l(0)
                End If
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Definiert einen Konstruktor, der ein Datenobjekt erzeugt.
        ''' </summary>
        ''' <param name="db">Das Datenbankhauptobjekt, das als Steuerinstanz für
        ''' die Datenobjekte dient.</param>
        ''' <param name="connectionstring">Die Verbindungszeichenkette zur Datenbank</param>
        ''' <param name="name">Der Name des Datenobjektes. Der Name dient dem Programmierer
        ''' zum leichteren Identifizieren des Datenobjektes.</param>
        ''' <param name="mode">Der Modus, in dem das Datenobjekt arbeiten soll</param>
        Public Sub New(ByVal db As CERPSqlDatabase, ByVal connectionstring As String, Optional ByVal name As String = "unknown", _
                       Optional ByVal mode As CERPSqlDatabase.ConnectionModes = CERPSqlDatabase.ConnectionModes.Standard, _
                       Optional isignoreaccessdeniederror As Boolean = False)
            MyBase.New()
            m_database = db
            m_name = name
            m_guid = Guid.NewGuid
            m_connectionmode = mode
            m_connectionstring = connectionstring
            m_ignoreaccessdeniederror = isignoreaccessdeniederror
            m_database.DatabaseMonitor.ChangeDataObjectCreated(m_name)
            m_database.DatabaseMonitor.ChangeCounterDataObjects(1)
            m_database.DatabaseMonitor.RegisterDataObject(m_guid, m_name)
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Ein Datenobjekt mit dem Namen '" & m_name & "' wurde erzeugt und initialisiert.", CERPTracing.TraceLevels.Low, 1, mode = CERPSqlDatabase.ConnectionModes.NoLogging)

        End Sub

        ''' <summary>
        ''' Interne Methode zum Auffangen von Info-Messages der Datenbank
        ''' </summary>
        Private Sub InternalConnection_InfoMessage(ByVal sender As Object, ByVal e As SqlClient.SqlInfoMessageEventArgs)
            RaiseEvent InfoMessage(DateTime.Now, e.Message, m_name)
        End Sub

        ''' <summary>
        ''' Setzt die aktuelle externe Verbindung und Transaktion. Wird diese gesetzt, 
        ''' verwenden Open und Update die von außen gelieferte Verbindung und Transaktion.
        ''' </summary>
        Public Sub SetExternalConnection(ByVal c As SqlClient.SqlConnection, ByVal ctrans As SqlClient.SqlTransaction)
            m_externalconnection = c
            m_externaltransaction = ctrans
        End Sub

        ''' <summary>
        ''' Setzt die aktuelle externe Verbindung und Transaktion. Wird diese gesetzt, 
        ''' verwenden Open und Update die von außen gelieferte Verbindung und Transaktion.
        ''' </summary>
        Public Sub SetExternalConnection(ByVal sc As SharedConnection)
            m_externalconnection = sc?.Connection
            m_externaltransaction = sc?.Transaction
        End Sub

        ''' <summary>
        ''' Setzt die externe Verbindung und Transaktion zurück.
        ''' </summary>
        Public Sub ResetExternalConnection()
            m_externalconnection = Nothing
            m_externaltransaction = Nothing
        End Sub

        ''' <summary>
        ''' Stellt fest, ob der Datenadapter für einen gewählten Tabellennamen 
        ''' updatefähig ist, d.h. ob die Tabelle bei einer Synchronisierung zurück
        ''' auf den Datenbankserver aktualisiert werden kann.
        ''' </summary>
        Public Function IsUpdatable(ByVal tablename As String) As Boolean
            For Each da As SqlDataAdapterConfig In m_sqldataadapters
                If da.TableMappings Is Nothing Then Continue For
                For Each s As String In da.TableMappings
                    If s.ToLower.Trim = tablename.ToLower.Trim Then
                        Return da.IsUpdateable
                    End If
                Next
            Next
            Return False
        End Function

        ''' <summary>
        ''' Ermittelt die ungefähre Größe der Daten im Datenobjekt. Dabei addieren 
        ''' sich die Längen der Feldwerte aller Tabellenzeilen. Tabellen, die als
        ''' Zwischenergebnisse ausgeschlossen wurden, werden nicht berücksichtigt.
        ''' </summary>
        Public Function GetSize() As Long
            Dim t As DataTable
            Dim l As Long = 0
            For Each t In m_dataset.Tables
                If m_excludetablesfromsize.Contains(t.TableName.ToLower.Trim) Then
                    Continue For
                End If
                For Each r As DataRow In t.Rows
                    Dim o() As Object = r.ItemArray
                    Dim obj As Object
                    For Each obj In o
                        If IsDBNull(obj) Then
                            Continue For
                        End If
                        If TypeOf (obj) Is Byte() Then
                            l += CType(obj, Byte()).Length
                        Else
                            l += CType(obj, String).Length
                        End If
                    Next
                Next
            Next
            Return l
        End Function

        ''' <summary>
        ''' Fügt einen Datenadapter hinzu, der eine gespeicherte Prozedur aufruft. Ist
        ''' der Datenadapter updatefähig, werden aus dem Namen einer Prozedur mit der
        ''' Endung _select die Namen der Prozeduren für Einfügen, Aktualisieren und 
        ''' Löschen abgeleitet.
        ''' </summary>
        Public Sub AddCustomQuery(ByVal sp As String, _
                                  ByVal params() As Object, _
                                  Optional ByVal idxCol As String = "", _
                                  Optional ByVal tablemappings() As String = Nothing, _
                                  Optional ByVal name As String = "DataAdapter", _
                                  Optional ByVal IsUpdateable As Boolean = False, _
                                  Optional ByVal NoPrimaryKey As Boolean = False)
            Dim selectcommand As String = GetExecString(sp, params)
            Dim da As New SqlDataAdapterConfig
            Dim idxinfo As String = ""
            With da
                .SelectCommand = selectcommand
                .IdxCol = idxCol
                .NoPrimaryKey = NoPrimaryKey
                .Name = name
                .TableMappings = tablemappings
                .IsUpdateable = IsUpdateable
            End With
            If idxCol <> "" Then idxinfo = " (IDX " & idxCol & ")"
            If IsUpdateable Then
                Dim insertsp As String = sp.Trim
                Dim updatesp As String = sp.Trim
                Dim deletesp As String = sp.Trim
                If insertsp.ToLower.EndsWith("_select") Then insertsp = insertsp.Substring(0, insertsp.LastIndexOf("_")) & "_insert"
                If updatesp.ToLower.EndsWith("_select") Then updatesp = updatesp.Substring(0, updatesp.LastIndexOf("_")) & "_update"
                If deletesp.ToLower.EndsWith("_select") Then deletesp = deletesp.Substring(0, deletesp.LastIndexOf("_")) & "_delete"
                da.CustomInsertCommand = insertsp
                da.CustomUpdateCommand = updatesp
                da.CustomDeleteCommand = deletesp
            End If
            m_sqldataadapters.Add(da)
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Ein Datenadapter wurde für das Datenobjekt '" & m_name & "' registriert. Der SQL-Befehl für diesen Datenadapter ist '" & selectcommand & "'" & idxinfo & ".", CERPTracing.TraceLevels.Detail, 1, _
                                          (m_connectionmode And CERPSqlDatabase.ConnectionModes.NoLogging) = CERPSqlDatabase.ConnectionModes.NoLogging)
        End Sub

        ''' <summary>
        ''' Fügt eine Datenzeile in die Tabelle table ein.
        ''' </summary>
        Public Sub AddRow(ByVal table As String, ByVal row As DataRow)
            If m_dataset.Tables.Contains(table) = False Then
                Throw New CERPDatabaseException(404, "Die Tabelle '" & table & "' ist nicht vorhanden.", Nothing)
            End If
            row.EndEdit()
            m_dataset.Tables(table).Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Fügt eine Datenzeile in die Tabelle mit dem Index tableindex ein.
        ''' </summary>
        Public Sub AddRow(ByVal tableindex As Integer, ByVal row As DataRow)
            If m_dataset.Tables.Count - 1 < tableindex Then
                Throw New CERPDatabaseException(404, "Die Tabelle mit Index '" & tableindex & "' ist nicht vorhanden.", Nothing)
            End If
            row.EndEdit()
            m_dataset.Tables(tableindex).Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Fügt einen Datenadapter hinzu, der eine gespeicherte Prozedur mit den
        ''' angegebenen Parametern aufruft.
        ''' </summary>
        Public Function AddQuery(ByVal sp As String, _
                                 ByVal params() As Object, _
                                 Optional ByVal tablemappings() As String = Nothing, _
                                 Optional ByVal name As String = "DataAdapter", _
                                 Optional ByVal IsUpdateable As Boolean = False, _
                                 Optional ByVal IsIgnoreErrors As Boolean = False, _
                                 Optional ByVal ismappingschemawithkey As Boolean = False, _
                                 Optional ByVal isignoreaccessdeniederror As Boolean = False, _
                                 Optional ByVal isschemadata As Boolean = False) As SqlDataAdapterConfig
            Dim selectcommand As String = GetExecString(sp, params)
            Dim da As New SqlDataAdapterConfig
            Dim idxinfo As String = ""
            With da
                .SelectCommand = selectcommand
                .IdxCol = ""
                .Name = name
                .TableMappings = tablemappings
                .IsUpdateable = IsUpdateable
                .IsIgnoreAccessDeniedError = If(m_ignoreaccessdeniederror, True, isignoreaccessdeniederror)
                .IsMappingSchemaWithKey = ismappingschemawithkey
                .IsSchemaData = isschemadata
            End With
            m_sqldataadapters.Add(da)
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Ein Datenadapter wurde für das Datenobjekt '" & m_name & "' registriert. Der SQL-Befehl für diesen Datenadapter ist '" & selectcommand & "'" & idxinfo & ".", CERPTracing.TraceLevels.Detail, 1, _
                                          m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)
            Return da
        End Function

        ''' <summary>
        ''' Fügt einen Datenadapter für eine gespeicherte Prozedur hinzu, die zusätzlich
        ''' eine Rechtetabelle liefert. Diese wird unter dem Namen der ersten Tabelle
        ''' mit der Endung _rights abgelegt.
        ''' </summary>
        Public Function AddQueryWithRights(ByVal sp As String, _
                                           ByVal params() As Object, _
                                           Optional ByVal tablemappings() As String = Nothing, _
                                           Optional ByVal name As String = "DataAdapter", _
                                           Optional ByVal IsUpdateable As Boolean = False, _
                                           Optional ByVal IsIgnoreErrors As Boolean = False, _
                                           Optional ByVal ismappingschemawithkey As Boolean = False, _
                                           Optional ByVal isignoreaccessdeniederror As Boolean = False, _
                                           Optional ByVal isschemadata As Boolean = False) As SqlDataAdapterConfig
            If tablemappings IsNot Nothing AndAlso tablemappings.Length > 0 Then
                Dim tl As New List(Of String)
                Dim firsttable As String = tablemappings(0)
                Dim rightstable As String = firsttable & "_rights"
                For Each tm As String In tablemappings
                    tl.Add(tm)
                Next
                tl.Add(rightstable)
                tablemappings = tl.ToArray
            End If
            Return AddQuery(sp, params, tablemappings, name, IsUpdateable, IsIgnoreErrors, ismappingschemawithkey, isignoreaccessdeniederror, isschemadata)
        End Function

        ''' <summary>
        ''' Fügt einen Datenadapter mit dem angegebenen SELECT-Kommando hinzu.
        ''' </summary>
        Public Function AddQuery(ByVal selectcommand As String, _
                                 Optional ByVal idxCol As String = "", _
                                 Optional ByVal tablemappings() As String = Nothing, _
                                 Optional ByVal name As String = "DataAdapter", _
                                 Optional ByVal IsUpdateable As Boolean = False, _
                                 Optional ByVal IsLockable As Boolean = False, _
                                 Optional ByVal ismappingschemawithkey As Boolean = False, _
                                 Optional ByVal isignoreaccessdeniederror As Boolean = False, _
                                 Optional ByVal isschemadata As Boolean = False) As SqlDataAdapterConfig
            Dim da As New SqlDataAdapterConfig
            Dim idxinfo As String = ""
            With da
                .SelectCommand = selectcommand
                .IdxCol = idxCol
                .Name = name
                .TableMappings = tablemappings
                .IsUpdateable = IsUpdateable
                .IsLockable = IsLockable
                .IsIgnoreAccessDeniedError = If(m_ignoreaccessdeniederror, True, isignoreaccessdeniederror)
                .IsMappingSchemaWithKey = ismappingschemawithkey
                .IsSchemaData = isschemadata
            End With
            If idxCol <> "" Then idxinfo = " (IDX " & idxCol & ")"
            m_sqldataadapters.Add(da)
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Ein Datenadapter wurde für das Datenobjekt '" & m_name & "' registriert. Der SQL-Befehl für diesen Datenadapter ist '" & selectcommand & "'" & idxinfo & ".", CERPTracing.TraceLevels.Detail, 1, _
                                          m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)
            Return da
        End Function

        ''' <summary>
        ''' Fügt einen Datenadapter mit dem angegebenen SELECT-Kommando hinzu, der
        ''' zusätzlich eine Rechtetabelle liefert. Diese wird unter dem Namen der 
        ''' ersten Tabelle mit der Endung _rights abgelegt.
        ''' </summary>
        Public Function AddQueryWithRights(ByVal selectcommand As String, _
                                           Optional ByVal idxCol As String = "", _
                                           Optional ByVal tablemappings() As String = Nothing, _
                                           Optional ByVal name As String = "DataAdapter", _
                                           Optional ByVal IsUpdateable As Boolean = False, _
                                           Optional ByVal IsLockable As Boolean = False, _
                                           Optional ByVal ismappingschemawithkey As Boolean = False, _
                                           Optional ByVal isignoreaccessdeniederror As Boolean = False, _
                                           Optional ByVal isschemadata As Boolean = False) As SqlDataAdapterConfig
            If tablemappings IsNot Nothing AndAlso tablemappings.Length > 0 Then
                Dim tl As New List(Of String)
                Dim firsttable As String = tablemappings(0)
                Dim rightstable As String = firsttable & "_rights"
                For Each tm As String In tablemappings
                    tl.Add(tm)
                Next
                tl.Add(rightstable)
                tablemappings = tl.ToArray
            End If
            Return AddQuery(selectcommand, idxCol, tablemappings, name, IsUpdateable, IsLockable, ismappingschemawithkey, isignoreaccessdeniederror, isschemadata)
        End Function

        ''' <summary>
        ''' Aggregiert eine Tabelle aus dem DataSet des Datenobjektes. Eine Aggregation
        ''' bedeutet, dass Tabellenzeilen regroupiert werden und dabei als Zeilenfelder
        ''' Textstrings auftreten, in denen die Werte aller Zeilen konkateniert sind.
        ''' </summary>
        ''' <param name="sourcetable">Tabelle, die die originalen Daten enthält, die
        ''' aggregiert werden sollen.</param>
        ''' <param name="targettable">Zieltabelle, in die die aggregierten Daten gelangen.
        ''' Nach dem Aufruf der Funktion haben die Originaldaten denselben Namen, 
        ''' während die aggregierten Daten mit String-Werten in targettable zur Verfügung
        ''' stehen.</param>
        ''' <param name="idxcol">Indexspalte, über die die Originaldaten zueinander 
        ''' in Bezug stehen.</param>
        ''' <param name="aggregate">Liste der Spaltennamen, die aggregiert werden sollen. 
        ''' Nur die in der Liste aufgeführten Spalten werden aggregiert, während die 
        ''' sonstigen Spalten unverändert bleiben. Von jeder Indexspalte bleibt also 
        ''' nur eine Zeile erhalten; Sekundärzeilen werden nicht übernommen, sondern 
        ''' deren aggregierte Spalten in die Primärzeile eingefügt.</param>
        ''' <param name="delimiter">Trennzeichen zwischen den aggregierten Werten</param>
        Public Sub Aggregate(ByVal sourcetable As String, _
                             ByVal targettable As String, _
                             ByVal idxcol As String, _
                             ByVal aggregate As List(Of String), _
                             Optional delimiter As String = ", ")
            Dim ds As DataTable
            Try
                ' Targettable löschen und kopieren
                If m_dataset.Tables.Contains(targettable) Then
                    m_dataset.Tables.Remove(targettable)
                End If
                ds = m_dataset.Tables(sourcetable).Copy()
                ' Neue Spaltentypen ermitteln und alle Zeilen löschen
                ds.TableName = targettable
                ds.Clear()
            Catch ex As System.Exception
                Dim cerpex As New CERPDatabaseException(1032, _
                    "Bei der Erstellung eines Aggregats ist ein Fehler aufgetreten. " & _
                    "Die Aggregatstabelle konnte nicht erstellt werden.", ex)
                cerpex.Data.Add("SourceTable", sourcetable)
                cerpex.Data.Add("TargetTable", targettable)
                cerpex.Data.Add("IndexColumn", idxcol)
                Throw cerpex
            End Try
            Try
                Dim c As String

                Dim x As DataColumn
                Dim dsrec As DataRow = Nothing
                Dim lastid As Integer = -99999999
                For Each r As DataRow In m_dataset.Tables(sourcetable).Rows
                    If lastid <> Conv.ToInteger(r(idxcol), 0) Then
                        dsrec = ds.NewRow
                        For Each x In dsrec.Table.Columns
                            dsrec(x.Caption) = r(x.Caption)
                        Next
                        ds.Rows.Add(dsrec)
                        lastid = Conv.ToInteger(r(idxcol), -1)
                    Else
                        If Not aggregate Is Nothing Then
                            For Each c In aggregate
                                If IsDBNull(dsrec(c)) And Not IsDBNull(r(c)) Then
                                    dsrec(c) = Trim(r(c))
                                Else
                                    If r(c).ToString.Trim <> "" Then
                                        If Trim(dsrec(c)) <> "" Then
                                            dsrec(c) = Trim(dsrec(c)) & delimiter
                                        End If
                                        dsrec(c) = dsrec(c).ToString & Trim(r(c))
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
                m_dataset.Tables.Add(ds)
                m_excludetablesfromsize.Add(sourcetable.ToLower.Trim)
            Catch ex As System.Exception
                Dim cerpex As New CERPDatabaseException(1033, "Bei der Erstellung eines Aggregats ist ein Fehler aufgetreten. Die neue Aggregattabelle konnte nicht erfolgreich mit den Daten der Quelltabelle gefüllt werden.", ex)
                cerpex.Data.Add("SourceTable", sourcetable)
                cerpex.Data.Add("TargetTable", targettable)
                cerpex.Data.Add("IndexColumn", idxcol)
                Throw cerpex
            End Try
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Die Datentabelle '" & sourcetable & "' wurde in die String-Aggregatstabelle '" & targettable & "' konvertiert. Das Datenobjekt ist '" & m_name & "'", CERPTracing.TraceLevels.Detail, 1, _
                                                                  m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)
        End Sub

        ''' <summary>
        ''' Aggregiert eine Tabelle aus dem DataSet des Datenobjektes. Eine Aggregation
        ''' bedeutet, dass Tabellenzeilen regroupiert werden und dabei als Zeilenfelder
        ''' Textstrings auftreten, in denen die Werte aller Zeilen konkateniert sind.
        ''' Die Zeilen der Quelltabelle werden dabei nach der Indexspalte sortiert.
        ''' </summary>
        ''' <param name="sourcetable">Tabelle, die die originalen Daten enthält, die
        ''' aggregiert werden sollen.</param>
        ''' <param name="targettable">Zieltabelle, in die die aggregierten Daten gelangen.
        ''' Nach dem Aufruf der Funktion haben die Originaldaten denselben Namen, 
        ''' während die aggregierten Daten mit String-Werten in targettable zur Verfügung
        ''' stehen.</param>
        ''' <param name="idxcol">Indexspalte, über die die Originaldaten zueinander 
        ''' in Bezug stehen.</param>
        ''' <param name="aggregate">Liste der Spalten, die aggregiert werden sollen. 
        ''' Für jede Spalte kann festgelegt werden, ob bereits enthaltene Werte
        ''' nicht erneut angefügt werden.</param>
        ''' <param name="delimiter">Trennzeichen zwischen den aggregierten Werten</param>
        Public Sub AggregateEx(ByVal sourcetable As String, _
                     ByVal targettable As String, _
                     ByVal idxcol As String, _
                     ByVal aggregate As List(Of AggregateColumn), _
                     Optional delimiter As String = ", ")
            Dim ds As DataTable
            Try
                ' Targettable löschen und kopieren
                If m_dataset.Tables.Contains(targettable) Then
                    m_dataset.Tables.Remove(targettable)
                End If
                ds = m_dataset.Tables(sourcetable).Copy()
                ' Neue Spaltentypen ermitteln und alle Zeilen löschen
                ds.TableName = targettable
                ds.Clear()
            Catch ex As System.Exception
                Dim cerpex As New CERPDatabaseException(1032, _
                    "Bei der Erstellung eines Aggregats ist ein Fehler aufgetreten. " & _
                    "Die Aggregatstabelle konnte nicht erstellt werden.", ex)
                cerpex.Data.Add("SourceTable", sourcetable)
                cerpex.Data.Add("TargetTable", targettable)
                cerpex.Data.Add("IndexColumn", idxcol)
                Throw cerpex
            End Try
            Try
                Dim c As AggregateColumn
                Dim ck As String = ""

                Dim removeduplicates As Boolean = False

                Dim dsrec As DataRow = Nothing
                Dim lastId As Integer = -99999999
                For Each r As DataRow In m_dataset.Tables(sourcetable).Select("", idxcol)
                    If lastId <> Conv.ToInteger(r(idxcol), 0) Then
                        dsrec = ds.NewRow
                        Dim x As DataColumn
                        For Each x In dsrec.Table.Columns
                            dsrec(x.Caption) = r(x.Caption)
                        Next
                        ds.Rows.Add(dsrec)
                        lastId = Conv.ToInteger(r(idxcol), -1)
                    Else
                        If Not aggregate Is Nothing Then
                            For Each c In aggregate
                                ck = c.ColumnKey
                                removeduplicates = c.RemoveDuplicates
                                If IsDBNull(dsrec(ck)) And Not IsDBNull(r(ck)) Then
                                    dsrec(ck) = Trim(r(ck))
                                Else
                                    If r(ck).ToString.Trim <> "" Then
                                        If removeduplicates AndAlso _
                                            dsrec(ck).ToString.ToLower.Contains(r(ck).ToString.ToLower) Then
                                            ' Bereits enthaltene Werte werden nicht erneut angefügt
                                        Else
                                            If Trim(dsrec(ck)) <> "" Then
                                                dsrec(ck) = Trim(dsrec(ck)) & delimiter
                                            End If
                                            dsrec(ck) = dsrec(ck).ToString & Trim(r(ck))
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
                m_dataset.Tables.Add(ds)
            Catch ex As System.Exception
                Dim cerpex As New CERPDatabaseException(1033, _
                    "Bei der Erstellung eines Aggregats ist ein Fehler " & _
                    "aufgetreten. Die neue Aggregattabelle konnte nicht erfolgreich " & _
                    "mit den Daten der Quelltabelle gefüllt werden.", ex)
                cerpex.Data.Add("SourceTable", sourcetable)
                cerpex.Data.Add("TargetTable", targettable)
                cerpex.Data.Add("IndexColumn", idxcol)
                Throw cerpex
            End Try
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Die Datentabelle '" & sourcetable & "' wurde in die String-Aggregatstabelle '" & targettable & "' konvertiert. Das Datenobjekt ist '" & m_name & "'", CERPTracing.TraceLevels.Detail, 1, _
                                                                  m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)
        End Sub

        ''' <summary>
        ''' Registriert eine Tabellenspalte, deren Werte entsprechend des gewählten 
        ''' Typs in eine Zielspalte transformiert werden.
        ''' </summary>
        ''' <param name="tablename">Name der Tabelle</param>
        ''' <param name="sourcecolumndatamember">Name der Quellspalte</param>
        ''' <param name="targetcolumndatamember">Name der Zielspalte</param>
        ''' <param name="targetcolumntype">Datentyp der Zielspalte</param>
        ''' <param name="transformtype">Art der Transformation</param>
        ''' <param name="vl">Werteliste für die Transformation ValueListLookup</param>
        ''' <param name="vl_valuecolumn">Wertespalte der Werteliste</param>
        ''' <param name="vl_displaycolumn">Anzeigespalte der Werteliste</param>
        ''' <param name="vl_formatstring">Formatierung des Anzeigewertes</param>
        Sub TransformColumn(ByVal tablename As String, _
                            ByVal sourcecolumndatamember As String, _
                            ByVal targetcolumndatamember As String, _
                            ByVal targetcolumntype As System.Type, _
                            Optional ByVal transformtype As TransformTypes = TransformTypes.Manual, _
                            Optional ByVal vl As DataTable = Nothing, _
                            Optional ByVal vl_valuecolumn As String = Nothing, _
                            Optional ByVal vl_displaycolumn As String = Nothing, _
                            Optional ByVal vl_formatstring As String = "")
            If Not m_transformcolumns.ContainsKey(tablename) Then
                m_transformcolumns.Add(tablename, New SortedList(Of String, TransformedDataColumn))
            End If
            If Not m_transformcolumns(tablename).ContainsKey(sourcecolumndatamember) Then
                Dim d As New TransformedDataColumn
                d.SourceColumnDataMember = sourcecolumndatamember
                d.TargetColumnDataMember = targetcolumndatamember
                d.ColumnType = targetcolumntype
                d.TransformType = transformtype
                d.ValueList = vl
                d.ValueListValueColumn = vl_valuecolumn
                d.ValueListDisplayColumn = vl_displaycolumn
                d.ValueListFormatString = vl_formatstring
                m_transformcolumns(tablename).Add(sourcecolumndatamember, d)
            Else
                Throw New System.ArgumentOutOfRangeException("sourcecolumndatamember", "Die Quelldatenspalte '" & sourcecolumndatamember & "' wurde bereits für diese Tabelle als Transformierungsspalte registriert")
            End If
        End Sub

        ''' <summary>
        ''' Transformiert die registrierten Spalten in der Tabelle tablename.
        ''' </summary>
        ''' <param name="tablename">Name der Tabelle, die transformiert werden soll</param>
        Sub TransformColumns(ByVal tablename As String)
            If Not Dataset.Tables.Contains(tablename) Then
                Throw New InvalidOperationException("Die Tabelle '" & tablename & "' ist nicht vorhanden")
            End If
            For Each c As String In m_transformcolumns(tablename).Keys
                Dim trgtdm As String = m_transformcolumns(tablename).Item(c).TargetColumnDataMember
                Dim [ctype] As Type = m_transformcolumns(tablename).Item(c).ColumnType
                Dataset.Tables(tablename).Columns.Add(New DataColumn(trgtdm, [ctype]))
            Next
            For Each r As DataRow In Dataset.Tables(tablename).Select
                r.BeginEdit()
                For Each c As String In m_transformcolumns(tablename).Keys
                    Dim trgtdm As String = m_transformcolumns(tablename).Item(c).TargetColumnDataMember
                    Select Case m_transformcolumns(tablename).Item(c).TransformType
                        Case TransformTypes.Manual
                        Case TransformTypes.IsDateShort
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), My.Application.Culture.DateTimeFormat.ShortDatePattern)
                            End If
                        Case TransformTypes.IsTimeShort
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), My.Application.Culture.DateTimeFormat.ShortTimePattern)
                            End If
                        Case TransformTypes.IsDateLong
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), My.Application.Culture.DateTimeFormat.LongDatePattern)
                            End If
                        Case TransformTypes.IsTimeLong
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), My.Application.Culture.DateTimeFormat.LongTimePattern)
                            End If
                        Case TransformTypes.IsDateShortTimeShort
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), _
                                    My.Application.Culture.DateTimeFormat.ShortDatePattern & " " & _
                                    My.Application.Culture.DateTimeFormat.ShortTimePattern)
                            End If
                        Case TransformTypes.IsDateShortTimeLong
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), _
                                    My.Application.Culture.DateTimeFormat.ShortDatePattern & " " & _
                                    My.Application.Culture.DateTimeFormat.LongTimePattern)
                            End If
                        Case TransformTypes.IsDateLongTimeShort
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), _
                                    My.Application.Culture.DateTimeFormat.LongDatePattern & " " & _
                                    My.Application.Culture.DateTimeFormat.ShortTimePattern)
                            End If
                        Case TransformTypes.IsDateLongTimeLong
                            If Not IsDBNull(r(c)) Then
                                r(trgtdm) = Format(r(c), _
                                    My.Application.Culture.DateTimeFormat.LongDatePattern & " " & _
                                    My.Application.Culture.DateTimeFormat.LongTimePattern)
                            End If
                        Case TransformTypes.ValueListLookup
                            Dim vl As DataTable = m_transformcolumns(tablename).Item(c).ValueList
                            Dim alf As String = m_transformcolumns(tablename).Item(c).ValueListValueColumn
                            Dim aln As String = m_transformcolumns(tablename).Item(c).ValueListDisplayColumn
                            Dim alfs As String = m_transformcolumns(tablename).Item(c).ValueListFormatString
                            If vl Is Nothing = False Then
                                Dim val As Object = r(c)
                                Dim s As String = alf
                                If IsDBNull(val) Then
                                    s &= " IS NULL"
                                Else
                                    s &= "='" & CERPSqlDatabase.QuoteString(r(c)) & "'"
                                End If
                                Dim alr() As DataRow = vl.Select(s)
                                If alr.Length > 0 Then
                                    If alfs.Length > 0 Then
                                        r(trgtdm) = Format(alr(0)(aln), alfs)
                                    Else
                                        r(trgtdm) = alr(0)(aln)
                                    End If
                                End If
                            End If
                        Case TransformTypes.YesNo
                            If Conv.ToBool(r(c), False) Then
                                r(trgtdm) = My.Resources.GlobalStrings.yes
                            Else
                                r(trgtdm) = My.Resources.GlobalStrings.no
                            End If
                    End Select
                Next
                RaiseEvent TransformRow(tablename, r)
                r.EndEdit()
            Next
        End Sub

        ''' <summary>
        ''' Erzeugt eine neue Datenzeile für die Tabelle table, die noch keinen Index 
        ''' enthält.
        ''' </summary>
        ''' <param name="table">Der Name der Tabelle, in der eine Zeile erzeugt werden 
        ''' soll</param>
        ''' <param name="isedit">True, wenn die Zeile in den Bearbeitungsmodus versetzt werden soll</param>
        ''' <returns>Die neu erzeugte, noch nicht angehängte Datenzeile</returns>
        Public Function CreateRow(ByVal table As String, Optional ByVal isedit As Boolean = True) As DataRow
            If m_dataset.Tables.Contains(table) = False Then
                Throw New CERPDatabaseException(404, "Die Tabelle '" & table & "' ist nicht vorhanden.", Nothing)
            End If
            CreateRow = m_dataset.Tables(table).NewRow
            If isedit Then CreateRow.BeginEdit()
        End Function

        ''' <summary>
        ''' Erzeugt eine neue Datenzeile für die Tabelle mit dem Index tableindex, die 
        ''' noch keinen Index enthält.
        ''' </summary>
        ''' <param name="tableIndex">Der Index der Tabelle, in der eine Zeile erzeugt werden 
        ''' soll</param>
        ''' <param name="isedit">True, wenn die Zeile in den Bearbeitungsmodus versetzt werden soll</param>
        ''' <returns>Die neu erzeugte, noch nicht angehängte Datenzeile</returns>
        Public Function CreateRow(ByVal tableIndex As Integer, Optional ByVal isedit As Boolean = True) As DataRow
            If m_dataset.Tables.Count - 1 < tableIndex Then
                Throw New CERPDatabaseException(404, "Die Tabelle mit Index '" & tableIndex & "' ist nicht vorhanden.", Nothing)
            End If
            CreateRow = m_dataset.Tables(tableIndex).NewRow
            If isedit Then CreateRow.BeginEdit()
        End Function

        ''' <summary>
        ''' Gibt die im Datenobjekt belegten Ressourcen frei. Dabei wird das interne
        ''' Dataset freigegeben.
        ''' </summary>
        Public Overloads Sub Dispose(ByVal disposing As Boolean)
            If Not Me.m_isdisposed Then
                If disposing Then
                    ' Dataset freigeben
                    If Not m_dataset Is Nothing Then
                        m_dataset.Dispose()
                    End If

                    ' Abmeldung beim Datenbankmonitor
                    m_database.DatabaseMonitor.ChangeCounterDataObjects(-1)
                    m_database.DatabaseMonitor.UnRegisterDataObject(m_guid)
                    m_database.DatabaseMonitor.ChangeDataObjectDisposed(m_name)

                    CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Das Datenobjekt '" & m_name & "' wurde explizit für die Garbage Collection freigegeben.", CERPTracing.TraceLevels.Low, 1, m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)

                End If

                Me.m_isdisposed = True
            End If
        End Sub

        ''' <summary>
        ''' Gibt die im Datenobjekt belegten Ressourcen frei. Dabei wird das interne
        ''' Dataset freigegeben.
        ''' </summary>
        Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub


        ''' <summary>Liefert die in der Reihenfolge erste Datenzeile der ersten Tabelle 
        ''' zurück, die dem Filterausdruck entspricht. Gibt Nothing zurück, wenn keine 
        ''' Zeile gefunden wurde.
        ''' </summary>
        ''' <param name="filterexpression">Filterausdruck, mit dem bestimmte Datenzeilen gefiltert werden.</param>
        ''' <returns>Eine DataRow mit den Informationen der ersten gefundenen Zeile.</returns>
        Public Function GetFirstTableRow(Optional ByVal filterexpression As String = "") As DataRow
            Dim ar() As DataRow = m_dataset.Tables(0).Select(filterexpression)
            If ar.Length > 0 Then
                Return ar(0)
            End If
            Return Nothing
        End Function

        ''' <summary>Liefert die in der Reihenfolge letzte Datenzeile der ersten Tabelle 
        ''' zurück, die dem Filterausdruck entspricht. Gibt Nothing zurück, wenn keine 
        ''' Zeile gefunden wurde.
        ''' </summary>
        ''' <param name="filterexpression">Filterausdruck, mit dem bestimmte Datenzeilen gefiltert werden.</param>
        ''' <returns>Eine DataRow mit den Informationen der letzten gefundenen Zeile.</returns>
        Public Function GetLastTableRow(Optional ByVal filterexpression As String = "") As DataRow
            Dim ar() As DataRow = m_dataset.Tables(0).Select(filterexpression)
            If ar.Length > 0 Then
                Return ar(ar.Length - 1)
            End If
            Return Nothing
        End Function

        ''' <summary>Liefert die erste Datenzeile der ersten Tabelle 
        ''' zurück. Gibt Nothing zurück, wenn keine Zeile gefunden
        ''' wurde.</summary>
        Public Function GetFirstTableRow() As DataRow
            Dim r As DataRow = Nothing
            If m_dataset.Tables.Count > 0 Then
                If m_dataset.Tables(0).Rows.Count > 0 Then
                    r = m_dataset.Tables(0).Rows(0)
                End If
            End If
            Return r
        End Function

        ''' <summary>Liefert die Zeilen der ersten Tabelle, die dem Filterausdruck 
        ''' entsprechen, in der angegebenen Sortierung. Gibt Nothing zurück, wenn 
        ''' keine Tabelle vorhanden ist.</summary>
        ''' <param name="query">Der Filterausdruck, nach dem gesucht werden soll.</param>
        ''' <param name="sort">Eine Sortierung, um das Ergebnis zu beeinflussen.</param>
        ''' <returns>Eine Liste mit gefundenen Datenzeilen in definierter Reihenfolge.</returns>
        Public Function GetFirstTableSelect(Optional ByVal query As String = "", Optional ByVal sort As String = "") As DataRow()
            If m_dataset.Tables.Count > 0 Then
                Return GetTableSelect(0, query, sort)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>Gibt den Wert einer Spalte der angegebenen Zeile der ersten 
        ''' Tabelle zurück.</summary>
        ''' <param name="rowpos">Die Position der Datenzeile.</param>
        ''' <param name="column">Der Name der Spalte.</param>
        ''' <returns>Wert der angegebenen Spalte oder Nothing bei Fehlern.</returns>
        Public Function GetFirstTableValue(ByVal rowpos As Integer, ByVal column As String) As Object
            Return GetTableValue(0, rowpos, column)
        End Function

        ''' <summary>Gibt den Wert einer Spalte der angegebenen Zeile der ersten 
        ''' Tabelle als String zurück.</summary>
        ''' <param name="rowpos">Die Position der Datenzeile.</param>
        ''' <param name="column">Der Name der Spalte.</param>
        Public Function GetFirstTableValueAsString(ByVal rowpos As Integer, ByVal column As String) As String
            Return Conv.ToString(GetFirstTableValue(rowpos, column), "")
        End Function

        ''' <summary>Gibt den Wert einer Spalte der angegebenen Zeile der ersten 
        ''' Tabelle zurück. Ist der Wert DBNull, gibt die Funktion den mit NullValue 
        ''' übergebenen Wert zurück.
        ''' </summary>
        ''' <param name="rowpos">Die Position der Datenzeile.</param>
        ''' <param name="column">Der Name der Spalte.</param>
        ''' <param name="nullvalue">Der Rückgabewert für DBNull.</param>
        Public Function GetFirstTableValue(ByVal rowpos As Integer, ByVal column As String, ByVal nullvalue As Object) As Object
            Dim val As Object = GetFirstTableValue(rowpos, column)
            If IsDBNull(val) Then
                Return nullvalue
            Else
                Return val
            End If
        End Function

        ''' <summary>
        ''' Diese Funktion versucht einen Wert aus der ersten Datentabelle über
        ''' einen Filterausdruck zu ermitteln. Wird keine Zeile oder ein DBNull-Wert
        ''' gefunden, gibt die Funktion den mit NullValue übergebenen Wert zurück.
        ''' </summary>
        ''' <param name="query">Der Filterausdruck.</param>
        ''' <param name="column">Der Name der Spalte.</param>
        ''' <param name="nullvalue">Der Rückgabewert für fehlende Zeilen oder DBNull.</param>
        Public Function GetFirstTableValue(ByVal query As String, ByVal column As String, ByVal nullvalue As Object) As Object
            Dim r() As DataRow = GetFirstTableSelect(query)
            If r.Length > 0 Then
                If IsDBNull(r(0).Item(column)) Then
                    Return nullvalue
                Else
                    Return r(0).Item(column)
                End If
            Else
                Return nullvalue
            End If
        End Function


        ''' <summary>Die Funktion versucht einen Wert aus der angegebenen Tabelle über
        ''' einen Filterausdruck auszulesen. Wird keine Zeile oder ein DBNull-Wert 
        ''' gefunden, gibt die Funktion den mit <c>NullValue</c> übergebenen Wert zurück.</summary>
        ''' <param name="tablename">Der Name der Datentabelle.</param>
        ''' <param name="query">Der Filterausdruck.</param>
        ''' <param name="column">Der Name der Spalte.</param>
        ''' <param name="nullvalue">Der Rückgabewert für fehlende Zeilen oder DBNull.</param>
        Public Function GetTableValue(ByVal tablename As String, ByVal query As String, ByVal column As String, ByVal nullvalue As Object) As Object
            Dim r() As DataRow = GetTableSelect(tablename, query)
            If r.Length > 0 Then
                If IsDBNull(r(0).Item(column)) Then
                    Return nullvalue
                Else
                    Return r(0).Item(column)
                End If
            Else
                Return nullvalue
            End If
        End Function

        ''' <summary>
        ''' Gibt den Wert der Spalte in der ersten Zeile der ersten Tabelle zurück.
        ''' </summary>
        ''' <param name="column">Der Name der Spalte.</param>
        Public Function GetFirstTableValue(ByVal column As String) As Object
            Return GetFirstTableValue(0, column)
        End Function

        Public Function GetFirstTableValue(ByVal column As String, _
                                      ByVal nullvalue As Object) As Object
            Return GetFirstTableValue(0, column, nullvalue)
        End Function

        ''' <summary>Gibt den Wert einer Spalte der angegebenen Zeile der ersten 
        ''' Tabelle zurück. Ist der Wert DBNull, gibt die Funktion den mit NullValue 
        ''' übergebenen Wert zurück.</summary>
        ''' <param name="rowpos">Die Tabellenzeile, die zu ermitteln ist</param>
        ''' <param name="column">Der Spaltenname, der zu ermitteln ist</param>
        ''' <param name="Nullvalue">Der Rückgabewert für DBNull.</param>
        Public Function GetFTValue(ByVal rowpos As Integer, _
                                      ByVal column As String, _
                                      ByVal nullvalue As Object) As Object
            ' Entgegennehmen des Wertes
            Dim val As Object = GetTableValue(m_dataset.Tables(0).TableName, rowpos, column)
            ' prüfen ob DBNull
            If IsDBNull(val) = True Then
                Return nullvalue
            Else
                Return val
            End If
        End Function


        Public Function GetFTValue(ByVal column As String, _
                                      ByVal nullvalue As Object) As Object
            Return GetFTValue(0, column, nullvalue)
        End Function

        ''' <summary>Gibt die erste Datenzeile der Tabelle zurück, die dem Filterausdruck entspricht.</summary>
        ''' <param name="table">Der Name der Datentabelle</param>
        ''' <param name="filterexpression">Ein Filterausdruck, um bestimmte Zeilen abzufragen.</param>
        ''' <returns>Eine Datenzeile oder Nothing bei keinem Treffer.</returns>
        Public Function GetRow(ByVal table As String, _
                               ByVal filterexpression As String) As DataRow
            ' Auslesen der Datensätze
            If m_dataset.Tables(table).Select(filterexpression).Length > 0 Then
                Return m_dataset.Tables(table).Select(filterexpression)(0)
            End If
            Return Nothing
        End Function

        ''' <summary>Gibt die erste Datenzeile der Tabelle zurück, die dem Filterausdruck entspricht.</summary>
        ''' <param name="tableid">Der Index der Datentabelle.</param>
        ''' <param name="filterexpression">Ein Filterausdruck, um bestimmte Zeilen abzufragen.</param>
        ''' <returns>Eine Datenzeile oder Nothing bei keinem Treffer.</returns>
        Public Function GetRow(ByVal tableid As Integer, _
                               ByVal filterexpression As String) As DataRow
            ' Auslesen der Datensätze
            If m_dataset.Tables(tableid).Select(filterexpression).Length > 0 Then
                Return m_dataset.Tables(tableid).Select(filterexpression)(0)
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Gibt die erste Datenzeile der Tabelle zurück, die dem Filterausdruck entspricht.
        ''' </summary>
        ''' <param name="table">Der Name der Datentabelle.</param>
        ''' <param name="filterexpression">Ein Filterausdruck, um bestimmte Zeilen abzufragen.</param>
        ''' <returns>Eine Datenzeile oder Nothing bei keinem Treffer.</returns>
        Public Function GetTableRow(ByVal table As String, _
                               ByVal filterexpression As String) As DataRow
            ' Auslesen der Datensätze
            If m_dataset.Tables(table).Select(filterexpression).Length > 0 Then
                Return m_dataset.Tables(table).Select(filterexpression)(0)
            End If
            Return Nothing
        End Function

        ''' <summary>Gibt die erste Datenzeile der Tabelle zurück, die dem Filterausdruck entspricht.</summary>
        ''' <param name="tableid">Der Index der Datentabelle.</param>
        ''' <param name="filterexpression">Ein Filterausdruck, um bestimmte Zeilen abzufragen.</param>
        ''' <returns>Eine Datenzeile oder Nothing bei keinem Treffer.</returns>
        Public Function GetTableRow(ByVal tableid As Integer, _
                               ByVal filterexpression As String) As DataRow
            ' Auslesen der Datensätze
            If m_dataset.Tables(tableid).Select(filterexpression).Length > 0 Then
                Return m_dataset.Tables(tableid).Select(filterexpression)(0)
            End If
            Return Nothing
        End Function


        ''' <summary>Gibt die Datenzeilen einer Datentabelle zurück, die dem 
        ''' Filterausdruck entsprechen.</summary>
        ''' <param name="tableId">Der Index der Tabelle.</param>
        ''' <param name="filterExpression">Der Filterausdruck.</param>
        ''' <param name="sort">Eine Sortierbedingung.</param>
        ''' <returns>Eine Liste mit 0 oder mehr DataRows.</returns>
        Public Function GetTableSelect(ByVal tableId As Integer, _
                                       Optional ByVal filterExpression As String = "", _
                                       Optional ByVal sort As String = "") As DataRow()
            ' Auslesen der Records
            If tableId > m_dataset.Tables.Count - 1 Then
                Throw New CERPDatabaseException(404, "An der Position " & tableId.ToString & " ist keine Tabelle vorhanden.", Nothing)
            Else
                Return GetTableSelect(m_dataset.Tables(tableId).TableName, filterExpression, sort)
            End If
        End Function

        ''' <summary>Gibt die Datenzeilen einer Datentabelle zurück, die dem 
        ''' Filterausdruck entsprechen.</summary>
        ''' <param name="table">Der Name der Tabelle.</param>
        ''' <param name="filterExpression">Der Filterausdruck.</param>
        ''' <param name="sort">Eine Sortierbedingung.</param>
        ''' <returns>Eine Liste mit 0 oder mehr DataRows.</returns>
        Public Function GetTableSelect(table As String, _
                              Optional ByVal filterExpression As String = "", _
                              Optional ByVal sort As String = "") As DataRow()
            ' Auslesen der Records
            If m_dataset.Tables.Contains(table) = False Then
                Throw New CERPDatabaseException(404, "Die Tabelle '" & table & "' ist nicht vorhanden.", Nothing)
            End If
            Return m_dataset.Tables(table).Select(filterExpression, sort)
        End Function

        ''' <summary>Gibt einen Wert der Datentabelle an der angegebenen Zeile 
        ''' und Spalte zurück.</summary>
        ''' <param name="tableid">Der Index der Datentabelle.</param>
        ''' <param name="rowpos">Die Tabellenzeile, die zu ermitteln ist</param>
        ''' <param name="column">Der Spaltenname, der zu ermitteln ist</param>
        ''' <returns>Ein Object mit dem Datenwert der Tabelle an der Stelle tableid, rowpos 
        ''' und column oder Nothing bei Fehlern.</returns>
        Public Function GetTableValue(ByVal tableid As Integer, _
                                    ByVal rowpos As Integer, _
                                    ByVal column As String) As Object
            Try
                Dim table As String
                If tableid > m_dataset.Tables.Count - 1 Then
                    Throw New CERPDatabaseException(404, "An der Position " & tableid.ToString & " ist keine Tabelle vorhanden.", Nothing)
                Else
                    table = m_dataset.Tables(tableid).TableName
                    Return GetTableValue(table, rowpos, column)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Liefert den Wert als String zurück.
        ''' </summary>
        Public Function GetTableValueAsString(ByVal tableid As Integer, _
                                    ByVal rowpos As Integer, _
                                    ByVal column As String) As String
            Return Conv.ToString(GetTableValue(tableid, rowpos, column), "")
        End Function

        ''' <summary>
        ''' Liefert den Wert als Integerwert zurück.
        ''' </summary>
        Public Function GetTableValueAsInteger(ByVal tableid As Integer, _
                                    ByVal rowpos As Integer, _
                                    ByVal column As String) As Integer
            Return Conv.ToInteger(GetTableValue(tableid, rowpos, column), 0)
        End Function

        ''' <summary>
        ''' Liefert den Wert als Decimal zurück
        ''' </summary>
        Public Function GetTableValueAsDecimal(ByVal tableid As Integer, _
                                    ByVal rowpos As Integer, _
                                    ByVal column As String) As Decimal
            Return Conv.ToDecimal(GetTableValue(tableid, rowpos, column), 0D, 16)
        End Function

        ''' <summary>
        ''' Liefert den Wert als Boolean zurück.
        ''' </summary>
        Public Function GetTableValueAsBoolean(ByVal tableid As Integer, _
                                    ByVal rowpos As Integer, _
                                    ByVal column As String) As Boolean
            Return Conv.ToBool(GetTableValue(tableid, rowpos, column), False)
        End Function

        ''' <summary>
        ''' Gibt den Wert an der angegebenen Zeile und Spalte zurück. Ist der Wert
        ''' DBNull, wird nullvalue zurückgegeben.
        ''' </summary>
        Public Function GetTableValue(ByVal table As String, _
                                      ByVal rowpos As Integer, _
                                      ByVal column As String, _
                                      ByVal nullvalue As Object) As Object
            Dim val As Object = GetTableValue(table, rowpos, column)
            If IsDBNull(val) Then
                Return nullvalue
            Else
                Return val
            End If
        End Function

        Public Function GetTableValueAsString(ByVal table As String, _
                                              ByVal rowpos As Integer, _
                                              ByVal column As String, _
                                              ByVal nullvalue As Object) As String
            Return Conv.ToString(GetTableValue(table, rowpos, column, nullvalue), "")
        End Function

        Public Function GetTableValueAsInteger(ByVal table As String, _
                                               ByVal rowpos As Integer, _
                                               ByVal column As String, _
                                               ByVal nullvalue As Object) As Integer
            Return Conv.ToInteger(GetTableValue(table, rowpos, column, nullvalue), 0)
        End Function

        Public Function GetTableValueAsDecimal(ByVal table As String, _
                                               ByVal rowpos As Integer, _
                                               ByVal column As String, _
                                               ByVal nullvalue As Object) As Decimal
            Return Conv.ToDecimal(GetTableValue(table, rowpos, column, nullvalue), 0D, 16)
        End Function

        Public Function GetTableValueAsBoolean(ByVal table As String, _
                                               ByVal rowpos As Integer, _
                                               ByVal column As String, _
                                               ByVal nullvalue As Object) As Boolean
            Return Conv.ToBool(GetTableValue(table, rowpos, column, nullvalue), False)
        End Function

        ''' <summary>
        ''' Gibt den Wert an der angegebenen Zeile und Spalte der Tabelle mit dem 
        ''' Index tableid zurück. Ist der Wert DBNull, wird nullvalue zurückgegeben.
        ''' </summary>
        Public Function GetTableValue(ByVal tableid As Integer, _
                                      ByVal rowpos As Integer, _
                                      ByVal column As String, _
                                      ByVal nullvalue As Object) As Object
            Dim val As Object = GetTableValue(tableid, rowpos, column)
            If IsDBNull(val) Then
                Return nullvalue
            Else
                Return val
            End If
        End Function

        Public Function GetTableValueAsString(ByVal tableid As Integer, _
                                              ByVal rowpos As Integer, _
                                              ByVal column As String, _
                                              ByVal nullvalue As Object) As String
            Return Conv.ToString(GetTableValue(tableid, rowpos, column, nullvalue), "")
        End Function

        Public Function GetTableValueAsInteger(ByVal tableid As Integer, _
                                               ByVal rowpos As Integer, _
                                               ByVal column As String, _
                                               ByVal nullvalue As Object) As Integer
            Return Conv.ToInteger(GetTableValue(tableid, rowpos, column, nullvalue), 0)
        End Function

        Public Function GetTableValueAsDecimal(ByVal tableid As Integer, _
                                               ByVal rowpos As Integer, _
                                               ByVal column As String, _
                                               ByVal nullvalue As Object) As Decimal
            Return Conv.ToDecimal(GetTableValue(tableid, rowpos, column, nullvalue), 0D, 16)
        End Function

        Public Function GetTableValueAsBoolean(ByVal tableid As Integer, _
                                               ByVal rowpos As Integer, _
                                               ByVal column As String, _
                                               ByVal nullvalue As Object) As Boolean
            Return Conv.ToBool(GetTableValue(tableid, rowpos, column, nullvalue), False)
        End Function

        ''' <summary>Gibt den Wert der Datentabelle an der angegebenen Position 
        ''' und Spalte zurück.</summary>
        ''' <param name="table">Der Name der Datentabelle</param>
        ''' <param name="rowpos">Die Position der Tabellenzeile</param>
        ''' <param name="column">Der Name der Spalte.</param>
        ''' <returns>Ein Object mit dem Datenwert der Tabelle an der Stelle table, rowpos 
        ''' und column.</returns>
        Public Function GetTableValue(ByVal table As String, _
                                ByVal rowpos As Integer, _
                                ByVal column As String) As Object
            ' Auslesen der Werte
            If m_dataset.Tables.Contains(table) = False Then
                Throw New CERPDatabaseException(404, "Die Tabelle '" & table & "' ist nicht vorhanden.", Nothing)
            Else
                If m_dataset.Tables(table).Rows.Count - 1 < rowpos Then
                    Throw New CERPDatabaseException(404, "Der Datensatz Nummer " & rowpos & " ist in der Tabelle '" & table & "' nicht vorhanden.", Nothing)
                Else
                    If m_dataset.Tables(table).Columns.Contains(column) = True And CBool(m_dataset.Tables(table).Rows.Count > 0) = True Then
                        Return m_dataset.Tables(table).Rows(rowpos).Item(column)
                    Else
                        Throw New CERPDatabaseException(404, "Die Spalte '" & column & "' ist in der Tabelle '" & table & "' nicht vorhanden.", Nothing)
                    End If
                End If
            End If
        End Function

        <Obsolete("This function is deprecated. Use GetTableValue better.")>
        Public Function GetValue(ByVal table As String, _
                                       ByVal rowpos As Integer, _
                                       ByVal column As String, _
                                       Optional ByVal nullvalue As Object = Nothing) As Object
            Dim val As Object = GetTableValue(table, rowpos, column)
            If IsDBNull(val) = True Then
                If Not nullvalue Is Nothing Then
                    val = nullvalue
                End If

            End If
            Return val
        End Function

        <Obsolete("This function is deprecated. Use GetTableValue better.")>
        Public Function GetValue(ByVal table As String, _
                                       ByVal column As String, _
                                       Optional ByVal nullvalue As Object = Nothing) As Object
            Return GetValue(table, 0, column, nullvalue)
        End Function

        ''' <summary>
        ''' Gibt den Wert der angegebenen Spalte in der ersten Zeile zurück.
        ''' </summary>
        ''' <param name="table">Der Name der Tabelle</param>
        ''' <param name="column">Der Name der Spalte</param>
        ''' <returns>Ein Object mit dem Datenwert.</returns>
        Public Function GetTableValue(ByVal table As String, _
                                       ByVal column As String) As Object
            Return GetTableValue(table, 0, column)
        End Function

        ''' <summary>
        ''' Gibt den Wert an Position 0 als String zurück.
        ''' </summary>
        Public Function GetTableValueAsString(ByVal table As String, _
                                       ByVal column As String) As String
            Return Conv.ToString(GetTableValue(table, column), "")
        End Function

        ''' <summary>
        ''' Gibt den Wert an Position 0 als Integer zurück.
        ''' </summary>
        Public Function GetTableValueAsInteger(ByVal table As String, _
                                       ByVal column As String) As Integer
            Return Conv.ToInteger(GetTableValue(table, column), 0)
        End Function

        ''' <summary>
        ''' Gibt den Wert als Decimal an Position 0 zurück.
        ''' </summary>
        Public Function GetTableValueAsDecimal(ByVal table As String, _
                                       ByVal column As String) As Decimal
            Return Conv.ToDecimal(GetTableValue(table, column), 0D, 16)
        End Function

        ''' <summary>
        ''' Gibt den Wert als Boolean an Position 0 zurück.
        ''' </summary>
        Public Function GetTableValueAsBoolean(ByVal table As String, _
                                       ByVal column As String) As Boolean
            Return Conv.ToBool(GetTableValue(table, column), False)
        End Function

        ''' <summary>
        ''' Gibt den Wert der angegebenen Spalte in der ersten Zeile zurück.
        ''' </summary>
        ''' <param name="tableid">Der Index der Tabelle</param>
        ''' <param name="column">Der Name der Spalte</param>
        ''' <returns>Ein Object mit dem Datenwert.</returns>
        Public Function GetTableValue(ByVal tableid As Integer, _
                               ByVal column As String) As Object
            Return GetTableValue(tableid, 0, column)
        End Function

        ''' <summary>
        ''' Liefert den Wert als String.
        ''' </summary>
        Public Function GetTableValueAsString(ByVal tableid As Integer, _
                                       ByVal column As String) As String
            Return Conv.ToString(GetTableValue(tableid, column), "")
        End Function

        ''' <summary>
        ''' Liefert den Wert als Integer.
        ''' </summary>
        Public Function GetTableValueAsInteger(ByVal tableid As Integer, _
                                       ByVal column As String) As Integer
            Return Conv.ToInteger(GetTableValue(tableid, column), 0)
        End Function

        ''' <summary>
        ''' Liefert den Wert als Decimal.
        ''' </summary>
        Public Function GetTableValueAsDecimal(ByVal tableid As Integer, _
                                       ByVal column As String) As Decimal
            Return Conv.ToDecimal(GetTableValue(tableid, column), 0D, 16)
        End Function

        ''' <summary>
        ''' Liefert den Wert als Boolean.
        ''' </summary>
        Public Function GetTableValueAsBoolean(ByVal tableid As Integer, _
                                       ByVal column As String) As Boolean
            Return Conv.ToBool(GetTableValue(tableid, column), False)
        End Function

        ''' <summary>
        ''' Gibt den Wert der angegebenen Spalte in der ersten Zeile zurück.
        ''' </summary>
        ''' <param name="table">Der Name der Tabelle</param>
        ''' <param name="column">Der Name der Spalte</param>
        ''' <param name="nullvalue">Der Wert, der bei DBNull zurückgegeben wird.
        ''' </param>
        ''' <returns>Ein Object mit dem Datenwert.</returns>
        Public Function GetTableValue(ByVal table As String, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Object
            Return GetTableValue(table, 0, column, nullvalue)
        End Function

        ''' <summary>
        ''' Gibt den Wert als String zurück.
        ''' </summary>
        Public Function GetTableValueAsString(ByVal table As String, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As String
            Return Conv.ToString(GetTableValue(table, column, nullvalue), "")
        End Function

        ''' <summary>
        ''' Gibt den Wert als Integer zurück
        ''' </summary>
        Public Function GetTableValueAsInteger(ByVal table As String, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Integer
            Return Conv.ToInteger(GetTableValue(table, column, nullvalue), 0)
        End Function

        ''' <summary>
        ''' Gibt den Wert als Decimal zurück.
        ''' </summary>
        Public Function GetTableValueAsDecimal(ByVal table As String, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Decimal
            Return Conv.ToDecimal(GetTableValue(table, column, nullvalue), 0D, 16)
        End Function

        ''' <summary>
        ''' Gibt den Wert als Boolean zurück.
        ''' </summary>
        Public Function GetTableValueAsBoolean(ByVal table As String, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Boolean
            Return Conv.ToBool(GetTableValue(table, column, nullvalue), False)
        End Function

        ''' <summary>
        ''' Gibt den Wert der angegebenen Spalte in der ersten Zeile zurück.
        ''' </summary>
        ''' <param name="tableid">Der Index der Tabelle.</param>
        ''' <param name="column">Der Name der Spalte.</param>
        ''' <param name="nullvalue">Der Wert, der bei DBNull zurückgegeben wird.</param>
        ''' <returns>Der Wert der Spalte, nullvalue bei DBNull oder Nothing bei Fehlern.</returns>
        Public Function GetTableValue(ByVal tableid As Integer, _
                               ByVal column As String, _
                               ByVal nullvalue As Object) As Object
            Return GetTableValue(tableid, 0, column, nullvalue)
        End Function

        Public Function GetTableValueAsString(ByVal tableid As Integer, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As String
            Return Conv.ToString(GetTableValue(tableid, column, nullvalue), "")
        End Function

        Public Function GetTableValueAsInteger(ByVal tableid As Integer, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Integer
            Return Conv.ToInteger(GetTableValue(tableid, column, nullvalue), 0)
        End Function

        Public Function GetTableValueAsDecimal(ByVal tableid As Integer, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Decimal
            Return Conv.ToDecimal(GetTableValue(tableid, column, nullvalue), 0D, 16)
        End Function

        Public Function GetTableValueAsBoolean(ByVal tableid As Integer, _
                                       ByVal column As String, _
                                       ByVal nullvalue As Object) As Boolean
            Return Conv.ToBool(GetTableValue(tableid, column, nullvalue), False)
        End Function

        ''' <summary>
        ''' Löscht sämtliche Zeilen aus der Tabelle.
        ''' </summary>
        Public Sub DeleteAllRows(ByVal table As String)
            For Each rec As DataRow In m_dataset.Tables(table).Select
                rec.Delete()
            Next
        End Sub

        ''' <summary>
        ''' Löscht sämtliche Zeilen aus der Tabelle.
        ''' </summary>
        Public Sub DeleteAllRows(ByVal table As Integer)
            DeleteAllRows(m_dataset.Tables(table).TableName)
        End Sub


        ''' <summary>
        ''' Meldet, ob das Datenobjekt Änderungen enthält, die noch abgespeichert 
        ''' werden sollen.
        ''' </summary>
        Public Function HasChanges() As Boolean
            Return m_dataset.HasChanges()
        End Function

        ''' <summary>
        ''' Öffnet das Datenobjekt. D.h. ruft sämtliche Informationen aus der Datenbank
        ''' ab, die über die Datenadapter angefordert werden und lädt die Daten 
        ''' in das interne Dataset, auf deren Basis einzelne Datenoperationen 
        ''' durchgeführt werden.
        ''' </summary>
        Public Sub Open(Optional onlyda As String = "", Optional iswithschemadata As Boolean = False)
            If onlyda = "TEST" Then
                onlyda = ""
                Stop
            End If
            m_database.CheckConnectionModes(m_connectionmode)

            ' Leere Datasets erzeugen
            If onlyda = "" Then
                If Not m_dataset Is Nothing Then m_dataset.Dispose()
                If Not m_datasetschema Is Nothing Then m_datasetschema.Dispose()
                m_dataset = New DataSet
                m_dataset.Reset()
                m_datasetschema = New DataSet
                m_datasetschema.Reset()
            End If

            Dim ci As ConnectionInfo = ConnectionInfo.GetConnectionInfo(Me, False, AddressOf InternalConnection_InfoMessage)
            Try

                m_database.StartDatabaseQuery()

                ' Lädt die Daten aller Datenadapter
                For Each da As SqlDataAdapterConfig In m_sqldataadapters
                    If onlyda = "" Or onlyda.ToLower = da.Name.ToLower Then

                        ' Alle Datenadapter verwenden die gemeinsame Verbindung 
                        ' und Transaktion dieses Ladevorgangs
                        Using SqlCommand As New SqlClient.SqlCommand(da.SelectCommand, ci.Connection, ci.Transaction)
                            SqlCommand.CommandTimeout = 0
                            Using SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlCommand)

                                ' Schema- und Zuordnungsverhalten für die Indexspalte festlegen
                                If da.IdxCol <> "" Then
                                    If da.IsMappingSchemaWithKey Then
                                        SqlDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
                                    Else
                                        SqlDataAdapter.MissingSchemaAction = MissingSchemaAction.Add
                                    End If
                                    SqlDataAdapter.MissingMappingAction = MissingMappingAction.Passthrough
                                End If

                                ' Aktion, um neue IDX-Werte bei Direkteinfügung im Dataset zu verarbeiten
                                AddHandler SqlDataAdapter.RowUpdated, AddressOf OnRowUpdated

                                ' Tabellennamen für Datentabellen und evtl. mehrere Tabellen verwenden, falls
                                ' TableMappings im Definitionsobjektmodell angegeben
                                If da.TableMappings Is Nothing = False Then
                                    Dim w As Integer = 0
                                    Dim wna As String = "Table"
                                    Try
                                        SqlDataAdapter.TableMappings.Clear()
                                        Do Until da.TableMappings.GetUpperBound(0) < w
                                            SqlDataAdapter.TableMappings.Add(wna, da.TableMappings(w))
                                            w += 1
                                            wna = "Table" & w.ToString
                                        Loop
                                    Catch ex As Exception
                                        Dim cerpex As New CERPException(1036, _
                                        "Bei der Zuordnung von Tabellennamen " & _
                                        "zu einem DataAdapter ist ein Fehler aufgetreten. Möglicherweise " & _
                                        "wurden Tabellennamen doppelt verwendet.", Nothing, False)
                                        Throw cerpex
                                    End Try
                                End If


                                Try
                                    ' Datenbankzugriff ist aktiviert
                                    m_database.DatabaseMonitor.ChangeCounterDatabaseActivity(SqlDataAdapter.TableMappings.Count)

                                    ' Datensatz füllen
                                    SqlDataAdapter.Fill(m_dataset)
                                    If da.IsSchemaData Or iswithschemadata = True Then SqlDataAdapter.FillSchema(m_datasetschema, SchemaType.Mapped)

                                    If m_dataset.Tables.Count > 0 Then
                                        Try
                                            If da.IdxCol <> "" Then
                                                Dim t As String
                                                If da.TableMappings Is Nothing Then
                                                    t = "Table"
                                                Else
                                                    t = da.TableMappings(0)
                                                End If
                                                Try
                                                    m_dataset.Tables(t).Columns(da.IdxCol).AutoIncrementSeed = -1
                                                    m_dataset.Tables(t).Columns(da.IdxCol).AutoIncrementStep = -1
                                                    m_dataset.Tables(t).Columns(da.IdxCol).AutoIncrement = True
                                                Catch ex As Exception
                                                    CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Beim Einrichten eines Autoincrement-Wertes für die Indexspalte '" & da.IdxCol & "' der Tabelle des aktuellen Datasets (" & da.Name & ") ist ein Fehler aufgetreten. Möglicherweise ist der Datentyp der Spalte nicht für einen Autoincrement-Wert geeignet. Der Autoincrement-Wert wird der Tabelle nicht hinzugefügt, die Tabelle kann folglich keine neuen Datensätze automatisch verwalten und aktualisieren.", CERPTracing.TraceLevels.High, 1, False)
                                                End Try
                                                Try
                                                    Try
                                                        Dim pk(0) As DataColumn
                                                        pk(0) = m_dataset.Tables(t).Columns(da.IdxCol)
                                                        m_dataset.Tables(t).PrimaryKey = pk
                                                    Catch ex As Exception
                                                        CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Beim Einfügen eines Primärschlüssels in eine Tabelle des aktuellen Datasets (" & da.Name & ") ist ein Fehler aufgetreten. Möglicherweise ist die Index-Spalte nicht zur Verwendung als Primärschlüssel konfiguriert. Der Primärschlüssel wird der Datentabelle nicht hinzugefügt. Dies kann Auswirkungen auf die Leistung bei Datensatz-Operationen haben.", CERPTracing.TraceLevels.High, 1, False)
                                                    End Try
                                                Finally
                                                End Try
                                            Else
                                                Dim t As String
                                                If da.TableMappings Is Nothing Then
                                                    t = "Table"
                                                Else
                                                    t = da.TableMappings(0)
                                                End If
                                                If Dataset.Tables(t).PrimaryKey.Length > 0 Then
                                                    Dim keycol As String = ""
                                                    keycol = Dataset.Tables(t).PrimaryKey(0).ColumnName
                                                    m_dataset.Tables(t).Columns(keycol).AutoIncrement = False
                                                    m_dataset.Tables(t).Columns(keycol).AutoIncrementSeed = -1
                                                    m_dataset.Tables(t).Columns(keycol).AutoIncrementStep = -1
                                                    m_dataset.Tables(t).Columns(keycol).AutoIncrement = True
                                                End If
                                            End If
                                        Catch ex As NullReferenceException
                                            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Die angegebene Primärschlüsselspalte '" & da.IdxCol & "' wurde im aktuellen Dataset (" & da.Name & ") nicht gefunden. Der Primärschlüssel wird der Datentabelle nicht hinzugefügt. Dies kann Auswirkungen auf die Leistung bei Datensatz-Operationen haben.", CERPTracing.TraceLevels.High, 1, False)
                                        End Try

                                        ' Geladene Tabellen protokollieren
                                        Dim s As String = ""
                                        Dim cname As String = ""
                                        Dim pkcol As String = ""
                                        For o As Integer = 0 To SqlDataAdapter.TableMappings.Count - 1
                                            s = SqlDataAdapter.TableMappings(o).SourceTable
                                            cname = SqlDataAdapter.TableMappings(o).DataSetTable
                                            pkcol = "No Key"
                                            Try
                                                If Dataset.Tables(cname).PrimaryKey.Length > 0 Then
                                                    pkcol = Dataset.Tables(cname).PrimaryKey(0).ColumnName
                                                    CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Added DataTable '" & s & "/" & cname & "' to Dataset. PrimaryKey column is '" & pkcol & "'", CERPTracing.TraceLevels.Detail, 1, _
                                               m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)
                                                Else
                                                    CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Added DataTable '" & s & "/" & cname & "' to Dataset (no PrimaryKey column).", CERPTracing.TraceLevels.Detail, 1, _
                                               m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)

                                                End If
                                            Catch ex As Exception
                                                CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Der Versuch, die Datentabelle '" & s & "' zum Dataset hinzuzufügen, ist fehlgeschlagen. Möglicherweise wurde für den angegebenen Tabellennamen keine Datentabelle erzeugt oder bei der Erstellung der In-Memory-Tabelle ist ein Fehler aufgetreten. Die Fehlernachricht des Subsystems war: '" & ex.Message & " (" & ex.Source & ").", CERPTracing.TraceLevels.High, 1, False)
                                            End Try
                                        Next

                                    End If
                                Catch thabex As System.Threading.ThreadAbortException
                                    CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Eine Datenleseoperation eines Datenobjektes in einem Hintergrundthread wurde abgebrochen. Möglicherweise hat der Benutzer einen Datenlesevorgang abgebrochen.", CERPTracing.TraceLevels.High, 1, False)
                                Catch sqlex As SqlClient.SqlException
                                    ' Wenn der Datenadapter Zugriffsfehler ignoriert, wird keine
                                    ' Exception ausgelöst
                                    If sqlex.Number = 229 Or sqlex.Number = 230 Or sqlex.Number = 50100 Or sqlex.Number = 50101 Then
                                        If da.IsIgnoreAccessDeniedError = False Then
                                            Dim cerpex As New CERPDatabaseException(13000, "Ihnen fehlen die notwendigen Rechte, diese Aktion auszuführen. Wenden Sie sich an einen Anwendungsadministrator.", sqlex)
                                            Dim o As Integer = 0
                                            For Each t As System.Data.DataTable In m_dataset.Tables
                                                cerpex.Data.Add("DataTable." & o.ToString, t.TableName)
                                                o += 1
                                            Next
                                            cerpex.Data.Add("DataAdapter.Current", SqlDataAdapter.SelectCommand.CommandText)
                                            o = 0
                                            For Each t As SqlDataAdapterConfig In m_sqldataadapters
                                                cerpex.Data.Add("DataAdapter." & o.ToString, t.SelectCommand)
                                                o += 1
                                            Next
                                            Throw cerpex
                                        Else
                                            da.IsErrorAccessDenied = True
                                        End If
                                    Else
                                        Dim cerpex As New CERPDatabaseException(1035, "Ein Datenobjekt konnte nicht geöffnet werden.", sqlex)
                                        Dim o As Integer = 0
                                        For Each t As System.Data.DataTable In m_dataset.Tables
                                            cerpex.Data.Add("DataTable." & o.ToString, t.TableName)
                                            o += 1
                                        Next
                                        cerpex.Data.Add("DataAdapter.Current", SqlDataAdapter.SelectCommand.CommandText)
                                        o = 0
                                        For Each t As SqlDataAdapterConfig In m_sqldataadapters
                                            cerpex.Data.Add("DataAdapter." & o.ToString, t.SelectCommand)
                                            o += 1
                                        Next
                                        Throw cerpex
                                    End If
                                Catch ex As Exception
                                    Dim cerpex As New CERPDatabaseException(1036, "Ein Datenobjekt konnte nicht geöffnet werden.", ex)
                                    Dim o As Integer = 0
                                    For Each t As System.Data.DataTable In m_dataset.Tables
                                        cerpex.Data.Add("DataTable." & o.ToString, t.TableName)
                                        o += 1
                                    Next
                                    cerpex.Data.Add("DataAdapter.Current", SqlDataAdapter.SelectCommand.CommandText)
                                    o = 0
                                    For Each t As SqlDataAdapterConfig In m_sqldataadapters
                                        cerpex.Data.Add("DataAdapter." & o.ToString, t.SelectCommand)
                                        o += 1
                                    Next
                                    Throw cerpex
                                End Try

                                RemoveHandler SqlDataAdapter.RowUpdated, AddressOf OnRowUpdated

                            End Using
                        End Using

                    End If

                Next

                ci.Close(ConnectionInfo.TransactionModes.CommitIfTempTransaction)
            Catch ex As Exception
                ' Schließt die Verbindung zur Datenbank und wirft den Fehler weiter
                ci.Close(ConnectionInfo.TransactionModes.RollbackIfTempTransaction)
                Throw
            Finally
                m_database.EndDatabaseQuery()
            End Try
            CERPTracing.GetInstance.Trace("Datenbank " & m_database.DatabaseFullname.ToString & ": Das Datenobjekt '" & m_name & "' wurde geöffnet und die Daten wurden aus der Datenbank eingelesen.", CERPTracing.TraceLevels.Low, 1, _
                                           m_connectionmode = CERPSqlDatabase.ConnectionModes.NoLogging)
        End Sub

        ''' <summary>
        ''' Setzt einen Wert in der ersten Zeile der ersten Tabelle in der 
        ''' angegebenen Spalte.
        ''' </summary>
        Public Sub SetValue(ByVal column As String, _
                            ByVal value As Object)
            SetValue(0, column, value)
        End Sub

        ''' <summary>Setzt einen Wert in der angegebenen Tabelle und Datenspalte</summary>
        ''' <param name="table">Der Name der Tabelle, in der der Wert gesetzt werden soll</param>
        ''' <param name="rowpos">Die Zeilenposition, an der der Wert gesetzt werden soll</param>
        ''' <param name="column">Die Spalte, an der der Wert gesetzt werden soll</param>
        ''' <param name="value">Der neue Wert, der gesetzt wird</param>
        Public Sub SetValue(ByVal table As String, _
                            ByVal rowpos As Integer, _
                            ByVal column As String, _
                            ByVal value As Object)
            If m_dataset.Tables.Contains(table) = True Then
                If m_dataset.Tables(table).Rows.Count - 1 >= rowpos Then
                    If m_dataset.Tables(table).Columns.Contains(column) = True Then
                        m_dataset.Tables(table).Rows(rowpos).BeginEdit()
                        m_dataset.Tables(table).Rows(rowpos).Item(column) = value
                        m_dataset.Tables(table).Rows(rowpos).EndEdit()
                        If Not m_savedataset Is Nothing Then
                            m_savedataset.Tables(table).Rows(rowpos).BeginEdit()
                            m_savedataset.Tables(table).Rows(rowpos).Item(column) = value
                            m_savedataset.Tables(table).Rows(rowpos).EndEdit()
                        End If
                    Else
                        Throw New CERPException(0, "Die Spalte '" & column & "' ist in der Tabelle '" & table & "' nicht vorhanden.", Nothing, False)
                    End If
                Else
                    Throw New CERPException(0, "Der Datensatz Nummer " & rowpos & " ist in der Tabelle '" & table & "' nicht vorhanden.", Nothing, False)
                End If
            Else
                Throw New CERPException(0, "Die Tabelle '" & table & "' ist nicht vorhanden.", Nothing, False)
            End If
        End Sub

        ''' <summary>Setzt einen Wert in der angegebenen Tabelle und Datenspalte</summary>
        ''' <param name="table">Der Name der Tabelle, in der der Wert gesetzt werden soll</param>
        ''' <param name="column">Die Spalte, an der der Wert gesetzt werden soll</param>
        ''' <param name="value">Der neue Wert, der gesetzt wird</param>
        Public Sub SetValue(ByVal table As String, _
                            ByVal column As String, _
                            ByVal value As Object)
            SetValue(table, 0, column, value)
        End Sub

        ''' <summary>Setzt den Wert in der ersten Zeile der Tabelle mit dem 
        ''' angegebenen Index.</summary>
        ''' <param name="tableidx">Index der Tabelle</param>
        ''' <param name="column">Der Name der Spalte, an der der Wert gesetzt werden soll</param>
        ''' <param name="value">Der neue Wert, der gesetzt wird</param>
        Public Sub SetValue(ByVal tableidx As Integer, _
                    ByVal column As String, _
                    ByVal value As Object)
            SetValue(m_dataset.Tables(tableidx).TableName, 0, column, value)
        End Sub

        ''' <summary>
        ''' Überträgt die Änderungen des Datenobjektes über die updatefähigen 
        ''' Datenadapter in die Datenbank.
        ''' </summary>
        Public Sub Update()

            If m_isupdating Then Throw New InvalidOperationException("Zeitgleich können keine zwei Datenaktualisierungs-Vorgänge durchgeführt werden.")

            m_database.CheckConnectionModes(m_connectionmode)

            m_database.StartDatabaseQuery()

            Try
                Dim sqlda As SqlDataAdapterConfig

                m_isupdating = True

                Dim ci As ConnectionInfo = ConnectionInfo.GetConnectionInfo(Me, True, AddressOf InternalConnection_InfoMessage)

                Try
                    RaiseEvent OnUpdate(ci.Connection, ci.Transaction)
                Catch ex As Exception
                    ci.Close(ConnectionInfo.TransactionModes.RollbackIfTempTransaction)
                    Throw
                End Try

                ' Interner Zwischenspeicher zur Modifikation der Daten, die über
                ' die Funktionen zur Datenaktualisierung in die Datenbank geschrieben
                ' werden
                m_savedataset = Me.Dataset.Copy()

                For Each sqlda In m_sqldataadapters

                    ' Nur updatefähige Tabellen verarbeiten, bei denen kein
                    ' Zugriffsfehler aufgetreten ist
                    If sqlda.IsUpdateable AndAlso sqlda.IsHadAccessDeniedError = False Then

                        Using SqlCommand As New SqlClient.SqlCommand(sqlda.SelectCommand, ci.Connection)

                            Using SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlCommand)

                                ' Schema- und Zuordnungsverhalten für die Indexspalte festlegen
                                If sqlda.IdxCol <> "" Then
                                    SqlDataAdapter.MissingSchemaAction = MissingSchemaAction.Add
                                    SqlDataAdapter.MissingMappingAction = MissingMappingAction.Passthrough
                                End If

                                ' Aktion, um neue IDX-Werte bei Direkteinfügung im Dataset zu verarbeiten
                                AddHandler SqlDataAdapter.RowUpdated, AddressOf OnRowUpdated

                                ' Deklaration der Tabellennamen, die dem Dataset angeglichen werden sollen
                                If sqlda.TableMappings Is Nothing = False Then
                                    Dim w As Integer = 0
                                    Dim wna As String = "Table"

                                    Try
                                        SqlDataAdapter.TableMappings.Clear()
                                        Do Until sqlda.TableMappings.GetUpperBound(0) < w
                                            SqlDataAdapter.TableMappings.Add(wna, sqlda.TableMappings(w))
                                            w += 1
                                            wna = "Table" & w.ToString
                                        Loop
                                    Catch ex As Exception
                                        Dim cerpex As New CERPException(1035, "Bei der Zuordnung von Tabellennamen zu einem DataAdapter ist ein Fehler aufgetreten. Möglicherweise wurden Tabellennamen doppelt verwendet.", Nothing, False)
                                        ci.Close(ConnectionInfo.TransactionModes.RollbackIfTempTransaction)
                                        Throw cerpex
                                    End Try
                                End If


                                Try
                                    ' Setzt den aktuellen Index pro Datenadapter
                                    m_currentidcol = sqlda.IdxCol

                                    Dim tl As New List(Of String)()
                                    For Each tm As Common.DataTableMapping In SqlDataAdapter.TableMappings
                                        tl.Add(tm.DataSetTable)
                                    Next
                                    If tl.Count = 0 Then tl.Add("Table")

                                    Dim hasanychanges As Boolean = False
                                    For Each tc As String In tl
                                        If m_dataset.Tables.Contains(tc) Then
                                            If m_dataset.Tables(tc).GetChanges() IsNot Nothing Then
                                                hasanychanges = True
                                                Exit For
                                            End If
                                        Else
                                            Throw New InvalidOperationException("Tabelle '" & tc & "' wurde in Dataset nicht gefunden (" & m_name & ")")
                                        End If
                                    Next

                                    If hasanychanges Then
                                        ' Command-Builder und SelectCommand initialisieren
                                        Using SqlCommandBuilder As New SqlClient.SqlCommandBuilder(SqlDataAdapter)
                                            SqlCommandBuilder.ConflictOption = ConflictOption.CompareAllSearchableValues
                                            SqlCommandBuilder.SetAllValues = True

                                            SqlDataAdapter.SelectCommand.Transaction = ci.Transaction

                                            ' Updatekommando pro SelectCommand-Builder erzeugen
                                            If sqlda.DontUseCommandBuilder Then
                                                If Not sqlda.CustomUpdateCommandEx Is Nothing Then
                                                    SqlDataAdapter.UpdateCommand = New SqlClient.SqlCommand(sqlda.CustomUpdateCommandEx.CommandText, ci.Connection, ci.Transaction)
                                                    For Each q As SqlClient.SqlParameter In sqlda.CustomUpdateCommandEx.Parameters
                                                        Dim npq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                        SqlDataAdapter.UpdateCommand.Parameters.Add(npq)
                                                    Next
                                                End If
                                            Else
                                                Try
                                                    SqlDataAdapter.UpdateCommand = SqlCommandBuilder.GetUpdateCommand()
                                                    Dim cl = From c As DataColumn In m_dataset.Tables(tl(0)).Columns
                                                        Where c.ColumnName.StartsWith("realsource")
                                                    If cl.Count > 0 Then
                                                        Dim sacn() As String = cl(0).ColumnName.Split({"#"c})
                                                        If sacn.Length > 2 Then
                                                            Dim ta As String = "[" & sacn(1) & "]."
                                                            Dim tn As String = "[" & sacn(2) & "]."
                                                            Dim cp As New SqlClient.SqlCommand(SqlDataAdapter.UpdateCommand.CommandText.Replace(ta, tn), ci.Connection, ci.Transaction)
                                                            For Each q As SqlClient.SqlParameter In SqlDataAdapter.UpdateCommand.Parameters
                                                                Dim nq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                                cp.Parameters.Add(nq)
                                                            Next
                                                            SqlDataAdapter.UpdateCommand = cp
                                                        End If
                                                    End If
                                                Catch ex As InvalidOperationException
                                                    Dim cerpex As New CERPDatabaseException(13000, "Ihnen fehlen die notwendigen Rechte, diese Aktion auszuführen. Wenden Sie sich an einen Anwendungsadministrator.", ex)
                                                    Throw cerpex
                                                End Try

                                                ' Setzen der Transaktion für den Updatebefehl des SQLDataAdapters
                                                SqlDataAdapter.UpdateCommand.Transaction = ci.Transaction

                                                ' Parameter für die Update-Kommandos von einer anderen Implementierung erhalten
                                                ' (stored procedure)
                                                Dim sqlparams As SqlClient.SqlParameterCollection = _
                                                     SqlDataAdapter.UpdateCommand.Parameters

                                                ' Eigene Update-Prozedur mit den Parametern des Updatebefehls
                                                ' aufrufen, wenn diese festgelegt wurde
                                                If Not sqlda.CustomUpdateCommand Is Nothing Then
                                                    Dim strSQL As String = sqlda.CustomUpdateCommand.ToString & " "
                                                    For Each p As SqlClient.SqlParameter In SqlDataAdapter.UpdateCommand.Parameters
                                                        strSQL = strSQL & p.ParameterName & ","
                                                    Next
                                                    If strSQL.EndsWith(",") Then strSQL = strSQL.Substring(0, strSQL.Length() - 1)

                                                    SqlDataAdapter.UpdateCommand = New SqlClient.SqlCommand(strSQL, ci.Connection, ci.Transaction)
                                                    For Each q As SqlClient.SqlParameter In sqlparams
                                                        Dim nq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                        SqlDataAdapter.UpdateCommand.Parameters.Add(nq)
                                                    Next
                                                End If

                                            End If


                                            ' Löschkommando pro SelectCommand-Builder erzeugen
                                            If sqlda.DontUseCommandBuilder Then
                                                If Not sqlda.CustomDeleteCommandEx Is Nothing Then
                                                    SqlDataAdapter.DeleteCommand = New SqlClient.SqlCommand(sqlda.CustomDeleteCommandEx.CommandText, ci.Connection, ci.Transaction)
                                                    For Each q As SqlClient.SqlParameter In sqlda.CustomDeleteCommandEx.Parameters
                                                        Dim npq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                        SqlDataAdapter.DeleteCommand.Parameters.Add(npq)
                                                    Next
                                                End If
                                            Else
                                                Try
                                                    SqlDataAdapter.DeleteCommand = SqlCommandBuilder.GetDeleteCommand()
                                                    Dim cl = From c As DataColumn In m_dataset.Tables(tl(0)).Columns
                                                        Where c.ColumnName.StartsWith("realsource")
                                                    If cl.Count > 0 Then
                                                        Dim sacn() As String = cl(0).ColumnName.Split({"#"c})
                                                        If sacn.Length > 2 Then
                                                            Dim ta = "[" & sacn(1) & "]."
                                                            Dim tn = "[" & sacn(2) & "]."
                                                            Dim cp As New SqlClient.SqlCommand(SqlDataAdapter.DeleteCommand.CommandText.Replace(ta, tn), ci.Connection, ci.Transaction)
                                                            For Each q As SqlClient.SqlParameter In SqlDataAdapter.DeleteCommand.Parameters
                                                                Dim nq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                                cp.Parameters.Add(nq)
                                                            Next
                                                            SqlDataAdapter.DeleteCommand = cp
                                                        End If
                                                    End If
                                                Catch ex As InvalidOperationException
                                                    Dim cerpex As New CERPDatabaseException(13000, "Ihnen fehlen die notwendigen Rechte, um diese Aktion auszuführen. Wenden Sie sich an einen Anwendungsadministrator.", ex)
                                                    Throw cerpex
                                                End Try
                                                SqlDataAdapter.DeleteCommand.Transaction = ci.Transaction
                                            End If

                                            ' Einfügekommando pro SelectCommand-Builder erzeugen
                                            If sqlda.DontUseCommandBuilder Then
                                                If Not sqlda.CustomInsertCommandEx Is Nothing Then
                                                    SqlDataAdapter.InsertCommand = New SqlClient.SqlCommand(sqlda.CustomInsertCommandEx.CommandText, ci.Connection, ci.Transaction)
                                                    For Each q As SqlClient.SqlParameter In sqlda.CustomInsertCommandEx.Parameters
                                                        Dim npq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                        SqlDataAdapter.InsertCommand.Parameters.Add(npq)
                                                    Next
                                                End If
                                            Else
                                                Try
                                                    Dim ns As SqlClient.SqlCommand = SqlCommandBuilder.GetInsertCommand().Clone()
                                                    With ns
                                                        .CommandText &= "; SET @ID = SCOPE_IDENTITY();"
                                                    End With
                                                    Dim IdParameter As New SqlClient.SqlParameter
                                                    IdParameter.Direction = ParameterDirection.Output
                                                    IdParameter.Size = 4
                                                    IdParameter.SqlDbType = SqlDbType.BigInt
                                                    IdParameter.DbType = DbType.Int32
                                                    IdParameter.ParameterName = "@ID"
                                                    ns.Parameters.Add(IdParameter)
                                                    SqlDataAdapter.InsertCommand = ns
                                                    Dim cl = From c As DataColumn In m_dataset.Tables(tl(0)).Columns
                                                        Where c.ColumnName.StartsWith("realsource")
                                                    If cl.Count > 0 Then
                                                        Dim sacn() As String = cl(0).ColumnName.Split({"#"c})
                                                        If sacn.Length > 2 Then
                                                            Dim ta = "[" & sacn(1) & "]."
                                                            Dim tn = "[" & sacn(2) & "]."
                                                            Dim cp As New SqlClient.SqlCommand(SqlDataAdapter.InsertCommand.CommandText.Replace(ta, tn), ci.Connection, ci.Transaction)
                                                            For Each q As SqlClient.SqlParameter In SqlDataAdapter.InsertCommand.Parameters
                                                                Dim nq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                                cp.Parameters.Add(nq)
                                                            Next
                                                            SqlDataAdapter.InsertCommand = cp
                                                        End If
                                                    End If
                                                    SqlDataAdapter.InsertCommand.Transaction = ci.Transaction
                                                    ' Parameter für die Insert-Kommandos von einer anderen Implementierung erhalten
                                                    ' (stored procedure)
                                                    Dim sqlparams As SqlClient.SqlParameterCollection = _
                                                         SqlDataAdapter.InsertCommand.Parameters
                                                    ' Eigene Insert-Prozedur mit den Parametern des Einfügebefehls
                                                    ' aufrufen, wenn diese festgelegt wurde
                                                    If Not sqlda.CustomInsertCommand Is Nothing Then
                                                        Dim strSQL As String = sqlda.CustomInsertCommand.ToString & " "
                                                        For Each p As SqlClient.SqlParameter In SqlDataAdapter.InsertCommand.Parameters
                                                            strSQL = strSQL & p.ParameterName & If(p.Direction = ParameterDirection.Output OrElse p.Direction = ParameterDirection.InputOutput, " OUTPUT", "") & ","
                                                        Next
                                                        If strSQL.EndsWith(",") Then strSQL = strSQL.Substring(0, strSQL.Length() - 1)

                                                        SqlDataAdapter.InsertCommand = New SqlClient.SqlCommand(strSQL, ci.Connection, ci.Transaction)
                                                        For Each q As SqlClient.SqlParameter In sqlparams
                                                            Dim nq As SqlClient.SqlParameter = CType(q, ICloneable).Clone
                                                            SqlDataAdapter.InsertCommand.Parameters.Add(nq)
                                                        Next
                                                    End If
                                                Catch ex As InvalidOperationException
                                                    Dim cerpex As New CERPDatabaseException(13000, "Ihnen fehlen die notwendigen Rechte, diese Aktion auszuführen. Wenden Sie sich an einen Anwendungsadministrator.", ex)
                                                    Throw cerpex
                                                End Try
                                            End If

                                            ' Update durchführen
                                            SqlDataAdapter.Update(m_savedataset)

                                            m_database.DatabaseMonitor.ChangeCounterDatabaseActivity(SqlDataAdapter.TableMappings.Count)
                                        End Using

                                    End If

                                Catch ex As Exception
                                    ' Rollback, falls etwas fehlschlägt
                                    ci.Close(ConnectionInfo.TransactionModes.RollbackIfTempTransaction)

                                    Dim o As Integer = 0
                                    For Each t As DataTable In m_dataset.Tables
                                        ex.Data.Add("DataTable." & o.ToString, t.TableName)
                                        o += 1
                                    Next
                                    ex.Data.Add("DataAdapter.Current (" & sqlda.Name & ")", sqlda.SelectCommand)
                                    o = 0
                                    For Each t As SqlDataAdapterConfig In m_sqldataadapters
                                        ex.Data.Add("DataAdapter." & o.ToString, t.SelectCommand)
                                        o += 1
                                    Next
                                    Throw
                                End Try

                                RemoveHandler SqlDataAdapter.RowUpdated, AddressOf OnRowUpdated

                            End Using
                        End Using
                    End If
                Next

                Try
                    RaiseEvent OnUpdated(ci.Connection, ci.Transaction)
                    ci.Close(ConnectionInfo.TransactionModes.CommitIfTempTransaction)
                Catch ex As Exception
                    ci.Close(ConnectionInfo.TransactionModes.RollbackIfTempTransaction)
                    Throw
                End Try

                ' Alle Updates waren erfolgreich
                m_dataset.AcceptChanges()
            Finally
                Memory.DisposeObject(m_savedataset)
                m_isupdating = False
                m_database.EndDatabaseQuery()
            End Try
        End Sub

        ''' <summary>
        ''' Wird aufgerufen, wenn eine Row in der Datenbank aktualisiert wurde.
        ''' Wird verwendet, um die temporären IDs neuer Zeilen durch die von der
        ''' Datenbank vergebenen IDs zu ersetzen.
        ''' </summary>
        Private Sub OnRowUpdated(ByVal sender As Object, ByVal e As SqlClient.SqlRowUpdatedEventArgs)
            If e.Row.RowState = DataRowState.Deleted Then Exit Sub
            Dim lastid As Object
            Dim tmpid As Integer
            Dim m_idxcol As String = m_currentidcol
            ' Feststellen der Schlüsselspalte
            If m_idxcol.Length = 0 Then
                If e.Row.Table.PrimaryKey.Length > 0 Then
                    m_idxcol = e.Row.Table.PrimaryKey(0).ColumnName
                Else
                    m_idxcol = "id"
                End If
            End If

            ' Wenn eine Schlüsselspalte vorhanden ist, feststellen, ob
            ' in der Datenbank ein Fehler aufgetreten ist
            If m_idxcol <> "" Then
                tmpid = Conv.ToInteger(e.Row(m_idxcol), -1)

                ' Wenn als temporäre negative ID übergeben
                If tmpid < 0 Then
                    If e.RecordsAffected = 0 Then

                        Dim m_lastexception As CERPDatabaseException = Nothing

                        ' Es wurde ein Fehler erzeugt
                        If Not e.Errors Is Nothing Then
                            If TypeOf e.Errors Is SqlClient.SqlException AndAlso CType(e.Errors, SqlClient.SqlException).Number = 229 Then
                                m_lastexception = New CERPDatabaseException(13000, "Ihnen fehlen die notwendigen Rechte, diese Aktion auszuführen. Wenden Sie sich an einen Anwendungsadministrator.", e.Errors)
                            Else
                                m_lastexception = New CERPDatabaseException(1033, "Das Datenobjekt '" & m_name & "' konnte nicht in der Datenbank gespeichert werden. " & e.Errors.Message.ToString, e.Errors)
                            End If
                        Else
                            m_lastexception = New CERPDatabaseException(1033, "Das Datenobjekt '" & m_name & "' konnte nicht in der Datenbank gespeichert werden. Das Datenbanksystem lieferte keinen Grund zurück.", Nothing)
                        End If

                        m_lastexception.Data.Add("Table", e.Row.Table.TableName)
                        m_lastexception.Data.Add("TemporaryID", tmpid.ToString)
                        m_lastexception.Data.Add("Index", m_idxcol)
                        Throw m_lastexception

                    Else

                        ' Die von SCOPE_IDENTITY() vergebene ID wird über den 
                        ' Ausgabeparameter @ID geliefert
                        lastid = e.Command.Parameters("@ID").Value
                        If lastid Is DBNull.Value = False Then

                            e.Row.Table.Columns(m_idxcol).ReadOnly = False  ' um den ID-Parameter einzutragen

                            e.Row(m_idxcol) = lastid                        ' temporäre ID austauschen

                            e.Row.Table.Columns(m_idxcol).ReadOnly = True   ' ID-Parameter wieder schreibsperren

                            ' Die temporäre ID auch im internen Dataset austauschen
                            Dim fr() As DataRow = m_dataset.Tables(e.Row.Table.TableName).Select(m_idxcol & "=" & tmpid)
                            Debug.Assert(fr.Length = 1)
                            fr(0).Table.Columns(m_idxcol).ReadOnly = False  ' um den ID-Parameter einzutragen

                            fr(0)(m_idxcol) = lastid                        ' temporäre ID austauschen

                            fr(0).Table.Columns(m_idxcol).ReadOnly = True   ' ID-Parameter wieder schreibsperren

                            RaiseEvent RowAdded(m_savedataset, e, tmpid, CInt(lastid))

                        Else
                            Dim cerpex As New CERPDatabaseException(1034, "Vom Datenbankserver konnte keine automatisch generierte ID für die Schlüsselspalte erhalten werden. Der Speichervorgang kann nicht abgeschlossen werden.", Nothing)
                            cerpex.Data.Add("Table", e.Row.Table.TableName)
                            cerpex.Data.Add("TemporaryID", tmpid.ToString)
                            cerpex.Data.Add("Index", m_idxcol)
                            Throw cerpex
                        End If

                    End If
                End If

            End If
        End Sub


        ''' <summary>Ersetzt in den Zeilen einer Kindtabelle eine temporäre ID durch
        ''' die von der Datenbank vergebene ID, sowohl im internen Dataset als auch
        ''' im Zwischenspeicher der laufenden Aktualisierung.</summary>
        ''' <param name="table">Der Name der Tabelle, deren Parent ID aktualisiert werden soll</param>
        ''' <param name="field">Der Name der Spalte, die die Parent ID enthält</param>
        ''' <param name="oldid">Die bisherige (temporäre) ID.</param>
        ''' <param name="newid">Die neue ID.</param>
        ''' <param name="onlyIfNotDBNull">True, wenn die Aktualisierung nur stattfinden 
        ''' sollte, wenn der aktuelle Wert <b>nicht Null</b> ist</param>
        Public Sub UpdateChildRows(ByVal table As String, _
                                       ByVal field As String, _
                                       ByVal oldid As Integer, _
                                       ByVal newid As Integer, _
                                       Optional ByVal onlyIfNotDBNull As Boolean = False)
            'Updating auf Child-Tabellen:
            If m_dataset.Tables.Contains(table) = True Then
                For Each r As DataRow In m_savedataset.Tables(table).Select("isnull(" & field & ",0)=" & oldid.ToString)
                    If onlyIfNotDBNull = False OrElse _
                        Not IsDBNull(r(field)) Then
                        r(field) = newid
                    End If
                Next
                For Each r As DataRow In m_dataset.Tables(table).Select("isnull(" & field & ",0)=" & oldid.ToString)
                    If onlyIfNotDBNull = False OrElse _
                        Not IsDBNull(r(field)) Then
                        r(field) = newid
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Setzt in allen Zeilen einer Tabelle, deren Indexfeld den angegebenen Wert
        ''' hat, das Feld field auf value, sowohl im internen Dataset als auch im
        ''' Zwischenspeicher der laufenden Aktualisierung.
        ''' </summary>
        ''' <param name="table">Der Name der Tabelle.</param>
        ''' <param name="idfield">Der Feldname des Indexwerts, über den ein Vergleich stattfindet.</param>
        ''' <param name="idvalue">Der gesuchte Indexwert.</param>
        ''' <param name="field">Der Name des Feldes, das geändert wird.</param>
        ''' <param name="value">Der neue Wert.</param>
        Public Sub UpdateChildRows(ByVal table As String, _
                                   ByVal idfield As String, _
                                   ByVal idvalue As Integer, _
                                   ByVal field As String, _
                                   ByVal value As Object)
            ' Updating auf Child-Tabellen:
            If m_dataset.Tables.Contains(table) = True Then
                Dim sr() As DataRow = m_savedataset.Tables(table).Select("isnull(" & idfield & ",0)=" & idvalue.ToString)
                For Each r As DataRow In sr
                    r(field) = value
                Next
                Dim fr() As DataRow = m_dataset.Tables(table).Select("isnull(" & idfield & ",0)=" & idvalue.ToString)
                For Each r As DataRow In fr
                    r(field) = value
                Next
            End If
        End Sub

        ''' <summary>
        ''' Eine Konvenienzfunktion, die die Daten in einem temporären Datenobjekt lädt,
        ''' ausliest und das Datenobjekt wieder vernichtet.
        ''' </summary>
        ''' <param name="db">Das Datenbankhauptobjekt</param>
        ''' <param name="selectcommand">Das auszuführende SELECT-Kommando</param>
        ''' <param name="column">Der Name der Spalte</param>
        ''' <param name="rowpos">Die Position der Zeile in der ersten Tabelle</param>
        ''' <param name="nullvalue">Der Rückgabewert für DBNull oder fehlende Zeilen</param>
        ''' <param name="throwonmissingrow">True, wenn bei fehlender Zeile ein Fehler ausgelöst werden soll</param>
        Public Shared Function GetFirstTableValue(ByVal db As CERPSqlDatabase, _
                                                  ByVal selectcommand As String, _
                                                  ByVal column As String, _
                                                  Optional ByVal rowpos As Integer = 0, _
                                                  Optional ByVal nullvalue As Object = Nothing, _
                                                  Optional ByVal throwonmissingrow As Boolean = True) As Object

            Dim r As Object
            r = nullvalue
            If r Is Nothing Then r = DBNull.Value
            Using dt As CERPSqlDataObject = New CERPSqlDataObject(db, db.ConnectionString, "temp")
                dt.AddQuery(selectcommand)
                dt.Open()

                If dt.GetFirstTableSelect().Count - 1 < rowpos Then
                    If throwonmissingrow = True Then
                        Throw New CERPDatabaseException(404, "Der Datensatz Nummer " & rowpos & " ist in der Tabelle '" & dt.Dataset.Tables(0).TableName & "' nicht vorhanden.", Nothing)
                    Else
                        r = nullvalue
                    End If
                Else
                    r = dt.GetFirstTableValue(rowpos, column, nullvalue)
                End If
                dt.Dispose()
            End Using
            Return r
        End Function

        Public Shared Function GetFirstTableValueInt(ByVal db As CERPSqlDatabase, _
                                                  ByVal selectcommand As String, _
                                                  ByVal column As String, _
                                                  Optional ByVal rowpos As Integer = 0, _
                                                  Optional ByVal defaultvalue As Integer = 0, _
                                                  Optional ByVal throwonmissingrow As Boolean = True) As Integer
            Return Conv.ToInteger(GetFirstTableValue(db, selectcommand, column, rowpos, defaultvalue, throwonmissingrow), 0)
        End Function


        Public Shared Function GetFirstTableValueString(ByVal db As CERPSqlDatabase, _
                                                  ByVal selectcommand As String, _
                                                  ByVal column As String, _
                                                  Optional ByVal rowpos As Integer = 0, _
                                                  Optional ByVal defaultvalue As String = "", _
                                                  Optional ByVal throwonmissingrow As Boolean = True) As String
            Return Conv.ToString(GetFirstTableValue(db, selectcommand, column, rowpos, defaultvalue, throwonmissingrow), "")
        End Function

        ''' <summary>
        ''' Gibt einen Datenbankbefehl zurück, der an ein Datenbankhauptobjekt
        ''' übergeben werden kann, um eine gespeicherte Prozedur auszuführen.
        ''' </summary>
        ''' <param name="sp">Der Name der gespeicherten Prozedur (Stored Procedure) in 
        ''' der Datenbank.</param>
        ''' <param name="params">Die Parameter, die an die gespeicherte Prozedur übergeben
        ''' werden sollen.</param>
        ''' <returns>Ausführungsbereiter String mit dem Datenbankaufruf, der über rohe
        ''' SQL-Aufrufe ausgeführt werden kann.</returns>
        Public Shared Function GetExecString(ByVal sp As String, ByVal params() As Object) As String
            Dim v As Object
            Dim s As String = ""
            Dim os As String = ""
            Dim handled As Boolean = False
            If Not params Is Nothing Then
                For Each v In params
                    handled = False
                    os = ""
                    If handled = False Then
                        If IsDBNull(v) Then
                            os &= "NULL"
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is String Then
                            os = os & "'" & CStr(v.Replace("'", "''")) & "'"
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is DateTime Then
                            os &= "'" & Format(CDate(v), "dd.MM.yyyy HH:mm:ss") & "'"
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is Integer Or TypeOf v Is Long Or TypeOf v Is Short Then
                            os &= CStr(v)
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is Boolean Then
                            os &= If(CBool(v), "1", "0")
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is Double Then
                            os = CStr(v)
                            os = os.Replace(",", ".")
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        os &= "'" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture).Replace("'", "''") & "'"
                    End If
                    If s.Length > 0 Then
                        s &= ","
                    End If
                    s &= os
                Next
            End If
            Return ("exec " & sp & " " & s).Trim
        End Function

        ''' <summary>
        ''' Gibt einen Datenbankbefehl zurück, der an ein Datenbankhauptobjekt
        ''' übergeben werden kann, um eine gespeicherte Prozedur auszuführen.
        ''' </summary>
        ''' <param name="sp">Der Name der gespeicherten Prozedur (Stored Procedure) in 
        ''' der Datenbank.</param>
        ''' <returns>Ausführungsbereiter String mit dem Datenbankaufruf, der über rohe
        ''' SQL-Aufrufe ausgeführt werden kann.</returns>
        Public Shared Function GetExecString(ByVal sp As String) As String
            Return ("exec " & sp).Trim
        End Function

        ''' <summary>
        ''' Gibt einen Datenbankbefehl zurück, der an ein Datenbankhauptobjekt
        ''' übergeben werden kann, um eine gespeicherte Prozedur auszuführen.
        ''' </summary>
        ''' <param name="sp">Der Name der gespeicherten Prozedur (Stored Procedure) in 
        ''' der Datenbank.</param>
        ''' <param name="l">Die Parameter, die an die gespeicherte Prozedur übergeben
        ''' werden sollen.</param>
        ''' <returns>Ausführungsbereiter String mit dem Datenbankaufruf, der über rohe
        ''' SQL-Aufrufe ausgeführt werden kann.</returns>
        Public Shared Function GetExecString(ByVal sp As String, ByVal l As List(Of Object)) As String
            Dim v As Object
            Dim s As String = ""
            Dim os As String = ""
            Dim handled As Boolean = False
            If Not l Is Nothing Then
                For Each v In l
                    handled = False
                    os = ""
                    If handled = False Then
                        If IsDBNull(v) Then
                            os &= "NULL"
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is String Then
                            os = os & "'" & CStr(v.Replace("'", "''")) & "'"
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is DateTime Then
                            os &= "'" & Format(CDate(v), "dd.MM.yyyy HH:mm:ss") & "'"
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is Integer Or TypeOf v Is Long Or TypeOf v Is Short Then
                            os &= CStr(v)
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is Boolean Then
                            os &= If(CBool(v), "1", "0")
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        If TypeOf v Is Double Then
                            os = CStr(v)
                            os = os.Replace(",", ".")
                            handled = True
                        End If
                    End If
                    If handled = False Then
                        os &= "'" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture).Replace("'", "''") & "'"
                    End If
                    If s.Length > 0 Then
                        s &= ","
                    End If
                    s &= os
                Next
            End If
            Return ("exec " & sp & " " & s).Trim
        End Function


#Region "Schnittstelle für gemeinsame Verbindung und Transaktion von Datenobjekten"


        ''' <summary>
        ''' Kapselt die Verbindung und Transaktion, die ein Datenobjekt für einen
        ''' Datenzugriff verwendet. Dies ist entweder eine von außen gelieferte
        ''' (geteilte) Verbindung oder eine temporäre eigene Verbindung.
        ''' </summary>
        Public Class ConnectionInfo

            Public Property Connection As SqlClient.SqlConnection
            Public Property Transaction As SqlClient.SqlTransaction
            Public Property IsTempConnection As Boolean
            Public Property IsTempTransaction As Boolean
            Public Property InfoMessageCallback As ConnectionInfoMessageDelegate

            Public Sub New()
                Me.Connection = Nothing
                Me.Transaction = Nothing
                Me.IsTempConnection = False
                Me.IsTempTransaction = False
                Me.InfoMessageCallback = Nothing
            End Sub

            ''' <summary>
            ''' Initialisiert eine Verbindung entsprechend der Definition des Datenobjekts.
            ''' Benutzt die externe Verbindung oder erzeugt eine temporäre Verbindung.
            ''' </summary>
            ''' <param name="data">Das Datenobjekt, das die Verbindungsinformationen
            ''' erzeugt.</param>
            ''' <param name="UseAlwaysTranasctions">Wenn keine Transaktion von außen
            ''' geliefert wurde, legt diese Option fest, ob eine temporäre Transaktion 
            ''' gestartet wird.</param>
            ''' <param name="infoMessageCallback">Methode, die Info-Botschaften einer
            ''' temporären Verbindung erhält.</param>
            Public Shared Function GetConnectionInfo(data As CERPSqlDataObject, _
                                                     Optional ByVal UseAlwaysTranasctions As Boolean = False, _
                                                     Optional ByVal infoMessageCallback As ConnectionInfoMessageDelegate = Nothing) As ConnectionInfo
                Dim connection As ConnectionInfo = New ConnectionInfo()
                If Not data.m_externalconnection Is Nothing Then
                    connection.Connection = data.m_externalconnection
                    connection.IsTempConnection = False
                    If Not data.m_externaltransaction Is Nothing Then
                        connection.Transaction = data.m_externaltransaction
                        connection.IsTempTransaction = False
                    Else
                        If UseAlwaysTranasctions Then
                            connection.Transaction = connection.Connection.BeginTransaction
                            connection.IsTempTransaction = True
                        End If
                    End If
                Else
                    ' Instanziert eine neue temporäre Connection, wenn keine externe Verbindung genutzt wird
                    data.m_database.DatabaseMonitor.ChangeCounterDatabaseActivity(1)
                    connection.Connection = New SqlClient.SqlConnection(data.m_connectionstring)
                    connection.Connection.Open()
                    connection.IsTempConnection = True
                    If Not infoMessageCallback Is Nothing Then
                        connection.SetInfoMessageCallback(infoMessageCallback)
                    End If
                    If UseAlwaysTranasctions Then
                        connection.Transaction = connection.Connection.BeginTransaction
                        connection.IsTempTransaction = True
                    End If
                End If
                Return connection
            End Function

            Public Enum TransactionModes
                CommitIfTempTransaction = 1
                RollbackIfTempTransaction = 2
            End Enum

            Public Sub Close(tm As TransactionModes)
                If Me.IsTempTransaction Then
                    Select Case tm
                        Case TransactionModes.CommitIfTempTransaction
                            Me.Transaction.Commit()
                        Case TransactionModes.RollbackIfTempTransaction
                            Me.Transaction.Rollback()
                    End Select
                End If
                If Me.IsTempConnection Then
                    Me.Connection.Close()
                    RemoveHandler Me.Connection.InfoMessage, AddressOf Me.InfoMessage
                    Quavitix.CERP.LibSystem.Memory.DisposeObject(Me.Connection)
                End If
            End Sub

            Public Delegate Sub ConnectionInfoMessageDelegate(ByVal sender As Object, ByVal e As SqlClient.SqlInfoMessageEventArgs)

            Public Sub SetInfoMessageCallback(imc As ConnectionInfoMessageDelegate)
                Me.InfoMessageCallback = imc
                AddHandler Me.Connection.InfoMessage, AddressOf Me.InfoMessage
            End Sub

            Private Sub InfoMessage(ByVal sender As Object, ByVal e As SqlClient.SqlInfoMessageEventArgs)
                Me.InfoMessageCallback.Invoke(sender, e)
            End Sub

        End Class

        ''' <summary>
        ''' Liefert nacheinander die IDs sämtlicher Zeilen der angegebenen Tabelle.
        ''' </summary>
        ''' <param name="tablename">Der Name der Tabelle. Ist er leer, wird die erste Tabelle verwendet.</param>
        ''' <param name="idcolumn">Der Name der Spalte, die die ID enthält.</param>
        ''' <returns>Eine Aufzählung der IDs.</returns>
        Public Iterator Function ObjectIDs(Optional ByVal tablename As String = "", _
                                           Optional ByVal idcolumn As String = "id") As IEnumerable(Of Integer)
            ' Alle Datenzeilen der Tabelle durchgehen
            If tablename.Length = 0 Then
                tablename = Dataset.Tables(0).TableName
            End If


            If Dataset.Tables.Contains(tablename) = False Then
                Throw New InvalidOperationException("Die Tabelle '" & tablename & "' ist in diesem Datenobjekt nicht vorhanden")
            End If


            If Dataset.Tables(tablename).Columns.Contains(idcolumn) = False Then
                Throw New InvalidOperationException("Die Spalte '" & idcolumn & "' ist in der Tabelle '" & tablename & "' dieses Datenobjekts nicht vorhanden")
            End If

            Dim rows() As DataRow = Dataset.Tables(tablename).Select
            For i As Integer = 0 To rows.Length - 1
                Dim r As DataRow = rows(i)
                Dim val As Integer = Conv.ToInteger(r(idcolumn), 0)
                ' ID weitergeben
                Yield val
            Next
        End Function

#End Region

        ''' <summary>
        ''' Arten der Spaltentransformation
        ''' </summary>
        Public Enum TransformTypes
            Manual = 0
            IsDateShort = 1
            IsTimeShort = 2
            IsDateLong = 3
            IsTimeLong = 4
            IsDateShortTimeShort = 5
            IsDateShortTimeLong = 6
            IsDateLongTimeShort = 7
            IsDateLongTimeLong = 8
            ValueListLookup = 9
            ValueList = ValueListLookup
            YesNo = 10
            YesNoUnknown = 11
        End Enum

    End Class

End Namespace

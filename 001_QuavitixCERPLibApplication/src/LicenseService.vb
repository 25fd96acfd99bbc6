' Enforces the application's licence on a background service thread in two ways: a per-session
' client slot in cerp_public.lic_clients and a signed online activation stored in
' cerp_public.lic_activation. ThreadDoWork ticks every half second. On separate timers it calls
' CheckLicense to register or refresh this computer/user pair, and CheckActivation to verify the
' stored activation key. CheckActivation calls ActivateProduct when that key has expired or is
' close to expiry. Results land in protected fields (result code, description, message, and the
' revoked, changed and transfer flags), which the overridable hooks and CheckApplicationSpecific
' can read; setting mCloseForced from there ends the loop. ThreadStop deletes the client's row, so
' its slot is freed at once rather than after the nine-minute expiry.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Xml
Imports System.Threading
Imports System.Text

''' <summary>
''' The attribute carries version 2.0.0, matching VersionMajor 2 and VersionMinor 0 below; the class
''' plugs into ServiceGeneric by overriding ThreadDoWork and ThreadStop.
''' </summary>
<ClassVersion("License Service", 2, 0, 0, "", "", "")> Public Class LicenseService
    Inherits ServiceGeneric

    ''' <summary>
    ''' Computer name and Windows user name are captured at thread start; together they key this
    ''' client's row in cerp_public.lic_clients, and the register, refresh and delete statements all
    ''' use them the same way.
    ''' </summary>
    Protected mClientName As String
    Protected mClientUsername As String
    ''' <summary>
    ''' Allowed number of concurrent client rows, read once from CERPLicensing.LicenseMaxUser when
    ''' the thread starts and written into the SQL text of every CheckLicense call.
    ''' </summary>
    Protected mClientMaxEntries As Integer
    ''' <summary>
    ''' Code from the last CheckLicense run, with its text in mResultDescription: either the pair
    ''' selected by the SQL batch (250, 251, 260, 550 or 551) or 600 with the exception message when
    ''' the query itself failed.
    ''' </summary>
    Protected mResultCode As Integer
    ''' <summary>
    ''' Set only by ActivateProduct, for server answers 551 and 553 respectively, so that the
    ''' overridable hooks can act on them.
    ''' </summary>
    Protected mLicenseRevoked As Boolean = False
    Protected mLicenseSysChanged As Boolean = False
    ''' <summary>
    ''' Tested after the hook calls in ThreadDoWork and CheckActivation to stop work; nothing in
    ''' this class sets it to True, so only a derived class can.
    ''' </summary>
    Protected mCloseForced As Boolean = False
    Protected mReminderMaxEmployeesShown As Integer = 0
    Protected mMaxEmployees As Integer = 0
    Protected mEmployees As Integer = 0
    ''' <summary>
    ''' Tray icon used only for the activation-expiry balloon; ThreadDoWork hides it again once the
    ''' pause counter passes 12, and whenever the loop exits.
    ''' </summary>
    Protected WithEvents mNotifyIcon As System.Windows.Forms.NotifyIcon = New System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' True while a balloon is up; it makes ThreadDoWork count half-second ticks toward hiding the
    ''' icon.
    ''' </summary>
    Protected mBalloonTipShown As Boolean = False
    Protected mResultDescription As String
    Protected mIsLicInitialized As Boolean = False
    ''' <summary>
    ''' User-facing German text from the last ActivateProduct attempt, success or failure, available
    ''' to derived classes.
    ''' </summary>
    Protected mResultMsg As String = ""
    ''' <summary>
    ''' Set by ActivateProduct when the server answers 554, the licence being in transfer.
    ''' </summary>
    Protected mLicenseIsTransfer As Boolean = False
    Protected mXmlDoc As System.Xml.XmlDocument

    ''' <summary>Gibt einen Kürzel für die entsprechende Dienstleistung zurück.</summary>
    Public Overrides ReadOnly Property ServiceCode() As String
        Get
            Return "LicenseSvc"
        End Get
    End Property

    ''' <summary>Gibt den lesbaren Namen für die entsprechende Dienstleistung zurück.</summary>
    Public Overrides ReadOnly Property ServiceName() As String
        Get
            Return "License Service"
        End Get
    End Property

    ''' <summary>Gibt eine lesbare Beschreibung für die entsprechende Dienstleistung zurück.</summary>
    Public Overrides ReadOnly Property ServiceDescription() As String
        Get
            Return "Lizenz-Dienst zur Überwachung der Anwendungslizenz."
        End Get
    End Property

    ''' <summary>Gibt die Versionsnummer der Dienstleistung zurück.</summary>
    Public Overrides ReadOnly Property VersionMinor() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>Gibt die Versionsnummer der Dienstleistung zurück.</summary>
    Public Overrides ReadOnly Property VersionMajor() As Integer
        Get
            Return 2
        End Get
    End Property

    Public Overrides ReadOnly Property ExitOnError As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The service loop ticks every 500 ms until mIsStopped and drives three independent timers:
    ''' the first registration (20 s after start, retried every 20 s until the database is
    ''' connected), the licence refresh every 300 s once registered, and the activation check every
    ''' 300 s. Each branch tests ContentDatabase for Nothing and Connected before doing anything,
    ''' because CheckLicense and CheckActivation both query it.
    ''' </summary>
    Protected Overrides Sub ThreadDoWork()
        mIsRunning = True
        mIsLicInitialized = False
        ' Seconds a balloon tip has been visible, counted in steps of 0.5 per tick.
        Dim mPauseCounter As Double = 0
        ' The registration timers start at Now, so the first registration waits the full 20 s; the
        ' activation timer is backdated, so its 300 s threshold is crossed about 10 s (300 − 290)
        ' after start, ahead of the first registration.
        Dim mLastLicRefresh As DateTime = Now
        Dim mLastCheckFirst As DateTime = Now
        Dim mLastTimeCheck As DateTime = Now.AddSeconds(-290) 'Set this value low enough, so that BEFORE the database connection is established, but still above 0!

        mClientUsername = My.User.Name
        mClientName = My.Computer.Name
        mClientMaxEntries = CERPLicensing.LicenseMaxUser

        ' Two phases: until mIsLicInitialized is True the loop attempts the first-check
        ' registration (isFirst = 1), afterwards the plain refresh (isFirst = 0); losing the
        ' database drops it back to the first phase.
        Do
            'Shall we initialize or check the license?
            If mIsLicInitialized = False Then
                'Same as in 'else' section plus 
                'Set the refresh counter to 20 seconds so that the first check is
                '... done within 20 sec after service startup.
                If Now.Subtract(mLastCheckFirst).TotalSeconds > 20 Then
                    ' Both timestamps move even when the database is down, so registration is
                    ' retried every 20 s and, once it succeeds, the first refresh comes 300 s
                    ' later.
                    mLastCheckFirst = Now
                    mLastLicRefresh = Now
                    If Not CERPApplication.Instance.ContentDatabase Is Nothing AndAlso _
                       CERPApplication.Instance.ContentDatabase.ServerStatus = CERPSqlDatabase.ServerState.Connected Then
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Eine Erst-Lizenzprüfung und Registrierung an der Datenbank für diese Sitzung wird durchgeführt.", CERPTracing.TraceLevels.lvlVerbose, 1, False)
                        ' isFirst = 1 lets the SQL insert this client's row if it is missing,
                        ' subject to the client limit, or refresh it if it exists; the outcome
                        ' goes to InterpretResult.
                        Me.CheckLicense(1)
                        Me.CheckApplicationSpecific(True)
                        ' A hook may have set mCloseForced during the check; leaving here skips
                        ' marking the licence initialised and goes straight to hiding the icon.
                        If mCloseForced Then Exit Do
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Die Erst-Lizenzprüfung wurde durchgeführt.", CERPTracing.TraceLevels.lvlInfo, 1, False)
                        ' Initialised is set even when CheckLicense produced 550 or 600; whether
                        ' such a result stops the application is left to InterpretResult and the
                        ' hooks.
                        mIsLicInitialized = True
                    End If
                End If
            Else
                'This requires a database... So we check if this is available.
                'Wir überprüfen nur alle 5min die Lizenz um 1. die DB-Last gering zu halten und 2. wegen Overflow-Protection
                If Now.Subtract(mLastLicRefresh).TotalSeconds > 300 Then
                    ' Refresh with isFirst = 0: a missing row now yields 551 instead of a new
                    ' registration, and an over-limit table yields 260 while this client's row is
                    ' still refreshed.
                    mLastLicRefresh = Now
                    If Not CERPApplication.Instance.ContentDatabase Is Nothing AndAlso _
                       CERPApplication.Instance.ContentDatabase.ServerStatus = CERPSqlDatabase.ServerState.Connected Then
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Ein Lizenzprüflauf wird gestartet.", CERPTracing.TraceLevels.lvlDebug, 1, False)
                        Me.CheckLicense(0)
                        Me.CheckApplicationSpecific(True)

                        If mCloseForced Then Exit Do

                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Ein Lizenzprüflauf wurde durchgeführt.", CERPTracing.TraceLevels.lvlVerbose, 1, False)
                    Else
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Der Lizenzdienst konnten einen Lizenzprüflauf nicht durchführen, da die Anwendung nicht mit der Datenbank verbunden ist. Der Lizenzdienst wird weiterhin versuchen, einen Prüflauf durchzuführen, sobald die Anwendung wieder mit der Datenbank verbunden ist. Prüfen Sie das Ereignisprotokoll auf Fehler bei der Verbindung mit der Datenbank.", CERPTracing.TraceLevels.lvlWarning, 1, False)
                        ' Returning to the first-check path matters: the nine-minute cleanup may
                        ' have deleted this client's row during the outage, and only isFirst = 1
                        ' re-inserts it, while a refresh would answer 551.
                        mIsLicInitialized = False 'Bei Serverausfall muss die Lizenzdatenbank wieder neu initialisiert werden.
                    End If
                End If
            End If
            'Wir überprüfen nur alle 5min die Aktivierung um die DB-Last gering zu halten (das Update sollte am Tag ausreichen)
            If Now.Subtract(mLastTimeCheck).TotalSeconds > 300 Then
                ' The timestamp moves before the connection test, so with no database the
                ' activation check simply waits another 300 s; it runs whether or not the licence
                ' is initialised.
                mLastTimeCheck = Now

                If Not CERPApplication.Instance.ContentDatabase Is Nothing AndAlso _
                   CERPApplication.Instance.ContentDatabase.ServerStatus = CERPSqlDatabase.ServerState.Connected Then
                    Me.CheckActivation()
                End If
            End If

            'Die(se) Sekunde(n) sind die Wartezeit, bis der Service die Anzeige einer Benachrichtigung unterbricht.
            If mBalloonTipShown Then mPauseCounter += 0.5
            ' Example: the counter grows by 0.5 per tick while a balloon is shown, so after 25
            ' ticks it reaches 12.5 and the icon is hidden, about 12.5 s plus processing time
            ' after the balloon appeared.
            If mPauseCounter > 12 Then
                mNotifyIcon.Visible = False
                mBalloonTipShown = False
                mPauseCounter = 0
            End If

            ' Half-second tick; every interval above is measured against wall-clock Now, so a slow
            ' check only delays the next due timer.
            Thread.Sleep(500)
        Loop While mIsStopped = False

        ' Hides the tray icon on every exit from the loop, whether through mIsStopped or
        ' mCloseForced.
        mNotifyIcon.Visible = False
    End Sub

    ''' <summary>
    ''' Removes this client's row so the slot is freed immediately instead of after the nine-minute
    ''' expiry in CheckLicense; any failure, including a missing database object, is swallowed so
    ''' the base ThreadStop still runs.
    ''' </summary>
    Public Overrides Sub ThreadStop()
        Try
            CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand("delete from cerp_public.lic_clients where client_name='" & SqlText(mClientName) & "' and client_username='" & SqlText(mClientUsername) & "'", CERPSqlDatabase.ConnectionModes.Default)
            CERPTracing.GetInstance().Trace("Lizenz-Dienst: Der Lizenzdienst hat den Client aus der Lizenztabelle in der Datenbank entfernt, da die Anwendung beendet wird.", CERPTracing.TraceLevels.lvlInfo, 1, False)
        Catch ex As Exception
        End Try
        mIsLicInitialized = False
        MyBase.ThreadStop()
    End Sub

    ''' <summary>
    ''' Extension point called right after each CheckLicense call in the loop, always with True; the
    ''' loop ignores the Boolean result, so an override that needs to stop the application must do
    ''' it through mCloseForced.
    ''' </summary>
    Public Overridable Function CheckApplicationSpecific(Optional ByVal CountdownReminder As Boolean = False) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Doubles single quotes so names can be embedded in SQL string literals; for example ab'c
    ''' becomes ab''c, which SQL Server reads back as ab'c.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Verifies the XML signature of a licence server answer with the RSA public key from the
    ''' resources; a document with no Signature element is rejected outright, and only the first
    ''' such element is checked.
    ''' </summary>
    Private Shared Function HasValidActivationSignature(ByVal xmlDoc As XmlDocument) As Boolean
        Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.GetElementsByTagName("Signature")
        If xmlNodes.Count = 0 Then Return False
        Dim signedXml As New System.Security.Cryptography.Xml.SignedXml(xmlDoc)
        signedXml.LoadXml(CType(xmlNodes(0), XmlElement))
        Using rsaKey As New System.Security.Cryptography.RSACryptoServiceProvider
            rsaKey.FromXmlString(My.Resources.Resources.PublicKeyActivation)
            Return signedXml.CheckSignature(CType(rsaKey, System.Security.Cryptography.AsymmetricAlgorithm))
        End Using
    End Function

    ''' <summary>
    ''' Builds one T-SQL batch and runs it through CERPSqlDataObject. The server decides whether to
    ''' register, refresh or reject this client, and every path ends with a single select of code
    ''' and message. These become mResultCode and mResultDescription before InterpretResult is
    ''' called.
    ''' </summary>
    Private Sub CheckLicense(ByVal isFirst As Integer)
        '0 = nicht firstcheck
        '1 = firstcheck

        Dim sbQuery As String = "	set nocount on"
        sbQuery &= vbNewLine
        sbQuery &= "declare @count int"
        sbQuery &= vbNewLine
        sbQuery &= "-- clean up old entries"
        sbQuery &= vbNewLine
        ' Expiry rule: any row not refreshed for more than 9 minutes is deleted before counting,
        ' so clients that ended without ThreadStop lose their slot, while the 300 s refresh keeps
        ' live clients inside that window.
        sbQuery &= "delete from cerp_public.lic_clients where dateadd(minute,9,client_daterefresh)<getdate()"
        sbQuery &= vbNewLine

        ' isFirst is inlined as a number, so the branch is chosen on the server: "if 1 = 1" takes
        ' the registration path, "if 0 = 1" the refresh path.
        sbQuery &= "if " & isFirst & " = 1 begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- if isfirstcheck..."
        sbQuery &= vbNewLine
        sbQuery &= "if not exists(select 1 from cerp_public.lic_clients where client_name='" & SqlText(mClientName) & "' and client_username='" & SqlText(mClientUsername) & "') begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- if client is not in list (NIL)"
        sbQuery &= vbNewLine
        sbQuery &= "select @count=count(*) from cerp_public.lic_clients"
        sbQuery &= vbNewLine
        ' Registration limit: with mClientMaxEntries = 5 the text reads "if @count>5-1", so with 4
        ' existing rows the insert proceeds and makes 5, while with 5 rows the new client is
        ' refused with 550.
        sbQuery &= "if @count>" & mClientMaxEntries & "-1 begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- if allowed count exceeded, throw error"
        sbQuery &= vbNewLine
        sbQuery &= "select 550,'License: Maximum number of clients already reached.'"
        sbQuery &= vbNewLine
        sbQuery &= "return"
        sbQuery &= vbNewLine
        sbQuery &= "End"
        sbQuery &= vbNewLine
        sbQuery &= "-- else insert into table"
        sbQuery &= vbNewLine
        ' The new row is stamped with getdate(), the same server clock that the nine-minute
        ' cleanup compares against.
        sbQuery &= "insert into cerp_public.lic_clients (client_name, client_username, client_daterefresh) values ('" & SqlText(mClientName) & "','" & SqlText(mClientUsername) & "',getdate())"
        sbQuery &= vbNewLine
        sbQuery &= "select 250,'License: Client registered successfully in database.'"
        sbQuery &= vbNewLine
        sbQuery &= "Return"
        sbQuery &= vbNewLine
        ' A row already present for this computer and user is refreshed and answered with 251
        ' without being counted against the limit.
        sbQuery &= "end else begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- else client is in list: update client"
        sbQuery &= vbNewLine
        sbQuery &= "update cerp_public.lic_clients set client_daterefresh=getdate() where client_name='" & SqlText(mClientName) & "' and client_username='" & SqlText(mClientUsername) & "'"
        sbQuery &= vbNewLine
        sbQuery &= "select 251,'License: Client updated successfully in database.'"
        sbQuery &= vbNewLine
        sbQuery &= "Return"
        sbQuery &= vbNewLine
        sbQuery &= "End"
        sbQuery &= vbNewLine

        sbQuery &= "end else begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- else if not firstcheck"
        sbQuery &= vbNewLine

        ' Refresh path: the row must already exist, since only the registration path inserts; if
        ' the cleanup removed it, the answer is 551 and the row is not recreated.
        sbQuery &= "if not exists(select 1 from cerp_public.lic_clients where client_name='" & SqlText(mClientName) & "' and client_username='" & SqlText(mClientUsername) & "') begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- if client is not in list (NIL) throw error"
        sbQuery &= vbNewLine
        sbQuery &= "select 551,'License: Client license of database registered client not found.'"
        sbQuery &= vbNewLine
        sbQuery &= "Return"
        sbQuery &= vbNewLine
        sbQuery &= "End"
        sbQuery &= vbNewLine
        sbQuery &= "-- else update"
        sbQuery &= vbNewLine
        sbQuery &= "update cerp_public.lic_clients set client_daterefresh=getdate() where client_name='" & SqlText(mClientName) & "' and client_username='" & SqlText(mClientUsername) & "'"
        sbQuery &= vbNewLine
        sbQuery &= "select @count=count(*) from cerp_public.lic_clients"
        sbQuery &= vbNewLine
        ' The over-limit test comes after the refresh and uses the limit itself, not limit − 1,
        ' because this client's own row is counted; with mClientMaxEntries = 5, 6 rows give 260
        ' and 5 rows give 251.
        sbQuery &= "if @count>" & mClientMaxEntries & " begin"
        sbQuery &= vbNewLine
        sbQuery &= "-- if allowed count exceeded, throw error"
        sbQuery &= vbNewLine
        sbQuery &= "select 260,'License: Client updated successfully in database. Maximum number of clients exceeded.'"
        sbQuery &= vbNewLine
        sbQuery &= "Return"
        sbQuery &= vbNewLine
        sbQuery &= "End"
        sbQuery &= vbNewLine
        sbQuery &= "select 251,'License: Client updated successfully in database.'"
        sbQuery &= vbNewLine
        sbQuery &= "Return"
        sbQuery &= vbNewLine
        sbQuery &= "End"
        sbQuery &= vbNewLine

        Try
            Using mDO As New CERPSqlDataObject(CERPApplication.Instance.ContentDatabase, CERPApplication.Instance.ContentDatabase.ConnectionString, "lic", CERPSqlDatabase.ConnectionModes.Default, False)
                mDO.AddQuery(sbQuery, "", Nothing, "DataAdapter", False, False, False, False, False)
                mDO.Open("", False)
                ' Column 0 is the numeric code and column 1 the message of the single select; an
                ' empty result or a SQL error throws here and is turned into code 600 below.
                Dim rc As Integer = CInt(mDO.Dataset.Tables(0).Rows(0)(0))
                Dim rm As String = CStr(mDO.Dataset.Tables(0).Rows(0)(1))

                'Interprete the result code and description
                mResultCode = rc
                mResultDescription = rm
            End Using

            InterpretResult()
        Catch ex As Exception
            ' 600 marks a local failure rather than an answer from the batch; the description
            ' joins the exception message with its inner message on a new line, and
            ' InterpretResult is still called so an override sees the failure.
            mResultCode = 600
            Dim str As String = ex.Message
            If Not ex.InnerException Is Nothing Then
                str = str & vbNewLine & ex.InnerException.Message
            End If
            mResultDescription = str

            InterpretResult()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the stored activation key, checks its signature and takes the expiry from its
    ''' license/key element, then acts on how close that expiry is. An expiry already past forces
    ''' activation in a loop; less than 19 days ahead tries one reactivation; less than 5 days ahead
    ''' also warns in the tray if that reactivation failed. Any problem reading or verifying the key
    ''' is treated as expired.
    ''' </summary>
    Private Sub CheckActivation()
        Dim mActivationKey As String = ""
        Dim mActivationDate As DateTime
        Dim xmlDoc As New XmlDocument

        Try
            Using mDO As New CERPSqlDataObject(CERPApplication.Instance.ContentDatabase, CERPApplication.Instance.ContentDatabase.ConnectionString, "licact", CERPSqlDatabase.ConnectionModes.Default, False)
                mDO.AddQuery("select top 1 activation_key from cerp_public.lic_activation", "", Nothing, "DataAdapter", False, False, False, False, False)
                mDO.Open("", False)
                ' Only the first row is read; an empty table throws here, which the catch treats
                ' like an expired activation.
                mActivationKey = CStr(mDO.Dataset.Tables(0).Rows(0)(0))

                ' The key is the signed XML answer that ActivateProduct saved after a successful
                ' activation.
                xmlDoc.LoadXml(mActivationKey)

                'Validate the new loaded key
                Dim rxmlSigned As New System.Security.Cryptography.Xml.SignedXml(xmlDoc)
                Dim xmlNodes As System.Xml.XmlNodeList
                xmlNodes = xmlDoc.GetElementsByTagName("Signature")

                rxmlSigned.LoadXml(CType(xmlNodes(0), XmlElement))

                'Load the public key for validating the signature.
                Dim rsaKey2 As New System.Security.Cryptography.RSACryptoServiceProvider
                Dim strPublic As String = My.Resources.Resources.PublicKeyActivation
                rsaKey2.FromXmlString(strPublic)

                ' This is the same check HasValidActivationSignature performs, done inline; the
                ' expiry is read with German culture (day before month) and only after the
                ' signature has passed.
                If (rxmlSigned.CheckSignature(CType(rsaKey2, System.Security.Cryptography.AsymmetricAlgorithm))) Then
                    'Signature is valid
                    mActivationDate = Convert.ToDateTime(xmlDoc.SelectSingleNode("license/key").InnerText, New System.Globalization.CultureInfo("de-DE"))
                Else
                    'Signature is modified or not valid
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Der Aktivierungskey in der Datenbank ist ungültig/modifiziert. Die Anwendung muss neu aktiviert werden.", CERPTracing.TraceLevels.lvlWarning, 1, False)
                    mActivationDate = #1/1/2000# 'past
                End If

            End Using
        Catch ex As Exception
            CERPTracing.GetInstance().Trace("Lizenz-Dienst: Der Lizenz-Dienst konnte den Aktivierungs-Status nicht aus der Datenbank lesen. Die Prüfung auf Aktivierung wird fehlschlagen und eine neue Aktivierung muss vorgenommen werden.", CERPTracing.TraceLevels.lvlError, 1, False)
            mActivationDate = #1/1/2000# 'past
        End Try

        Try
            ' Worked cases: expiry 25 days ahead does nothing; 10 days ahead makes one
            ' reactivation attempt without a balloon; just under 3 days ahead reactivates and, on
            ' failure, shows a balloon with t.Days = 2 because Days truncates; an expiry in the
            ' past enters the forced loop.
            If mActivationDate < Now Then
                'Wenn die letzte Aktivierung abgelaufen ist, dann erzwingen wir eine Aktivierung.
                CERPTracing.GetInstance().Trace("Lizenz-Dienst: Diese Anwendung muss aktiviert werden, bevor sie fortgesetzt werden kann. Es wird eine Aktivierung versucht...", CERPTracing.TraceLevels.lvlInfo, 1, False)

                'a forced activation NEEDS to succeed! So we loop until it does
                While ActivateProduct() = False
                    ' After each failed attempt the hooks run in the order revoked, system
                    ' changed, general failure, with mCloseForced tested after each; unless a hook
                    ' sets it, ActivateProduct is retried until the server accepts.
                    InterpretResultRevoked()
                    If mCloseForced Then Exit While
                    InterpretResultSysChanged()
                    If mCloseForced Then Exit While
                    InterpretResultFail()
                    If mCloseForced Then Exit While
                End While

            ElseIf mActivationDate.AddDays(-19) < Now Then
                ' Early reactivation while the current key is still valid; on success the saved
                ' key is replaced and the next check reads the new expiry.
                If ActivateProduct() = False Then
                    'when reactivation fails (inet problem or revoked lic - we have to check both here!)
                    'Revoked License?
                    InterpretResultRevoked()
                    ' A hook that set mCloseForced makes the method return here, before the expiry
                    ' reminder.
                    If mCloseForced Then Exit Sub
                    'System/Environment config has changed?
                    InterpretResultSysChanged()
                    If mCloseForced Then Exit Sub

                    'Der Zeitraum der Activierung überschreitet in weniger als 20 Tagen
                    'Dies ist eine Reaktivierung welche fehlgeschlagen hat. Daher bekommt der Anwender eine Aufforderung zur Reaktivierung

                    'Is the forced activation date in less than 5 days? Then we notify the user
                    Dim t As TimeSpan = mActivationDate - Now
                    ' The balloon appears only when the failed reactivation leaves less than 5
                    ' days; t.Days counts whole days, truncated.
                    If mActivationDate.AddDays(-5) < Now Then
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Der Aktivierungszeitraum dieser Anwendung läuft in " & t.Days & " Tag(en) ab. Die Anwendung konnte bisher nicht aktiviert werden. Diese Anwendung sollte in den nächsten 5 Tagen mit dem Internet verbunden werden, um eine Aktivierung zu ermöglichen.", CERPTracing.TraceLevels.lvlInfo, 1, False)
                        Me.mNotifyIcon.BalloonTipIcon = Windows.Forms.ToolTipIcon.Warning
                        Me.mNotifyIcon.Visible = True
                        Me.mNotifyIcon.Icon = My.Resources.ico_16_warning
                        Me.mNotifyIcon.BalloonTipText = "Die Anwendung muss innerhalb der nächsten " & t.Days & " Tage aktiviert werden. Bitte stellen Sie sicher, dass die Anwendungs während dieser Zeit gestartet und mit dem Internet verbunden ist."
                        Me.mNotifyIcon.BalloonTipTitle = "Aktivierung der Anwendung"
                        ' The requested display time is 10 s; ThreadDoWork hides the icon itself
                        ' about 12.5 s after mBalloonTipShown is set.
                        Me.mNotifyIcon.ShowBalloonTip(10000)
                        mBalloonTipShown = True
                    End If
                End If
            End If

        Catch ex As Threading.ThreadAbortException
            'Do nothing
        Catch ex As Exception
            ' ThreadAbortException is caught separately so that aborting the service thread during
            ' activation is not passed to CERPException.ShowException; all other errors are.
            CERPException.ShowException(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a fixed-width request to the licence server: "ACTIVATE" padded to 20 characters, a
    ''' 200-character system identifier, then the signed licence file from the repository. Returns
    ''' True only for answers 250, 251 or 252 that carry a valid signature, after saving that answer
    ''' as the new activation key. Every other outcome returns False with the reason in mResultMsg,
    ''' and answers 551, 553 and 554 also set their matching flag.
    ''' </summary>
    Private Function ActivateProduct() As Boolean
        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Die Aktivierung des Produkts über das Internet wird gestartet...", CERPTracing.TraceLevels.lvlVerbose, 1, False)

        'Open up a WebClient (proxy-aware)
        Dim webClient As New System.Net.WebClient
        Dim mUrl As String = My.Resources.BaseWebLicenseActivatorURL
        Dim mActivationKey As System.IO.MemoryStream = New System.IO.MemoryStream
        Dim mLicenseContent As String = ""
        ' The licence file is re-serialised, indented, into memory so its XML text can be appended
        ' to the request body; ASCIIEncoding.UTF8 is the shared UTF-8 encoding.
        Dim xmlWriter As XmlTextWriter = New XmlTextWriter(mActivationKey, System.Text.ASCIIEncoding.UTF8)
        xmlWriter.Formatting = Formatting.Indented
        Dim xmlDoc As New XmlDocument
        ' The path is the "repository" setting under "paths" plus \licensing\license_signed.lic; a
        ' missing or malformed file throws here, outside any Try, so the exception reaches the
        ' handler in CheckActivation.
        xmlDoc.Load(CStr(CERPApplicationSettings.GetInstance().GetSettingValue("paths", "repository", "")) & "\licensing\license_signed.lic")
        xmlDoc.WriteContentTo(xmlWriter)
        xmlWriter.Flush()
        mActivationKey.Flush()
        ' Rewind after writing; otherwise ReadToEnd would start at the end of the stream and
        ' return an empty string.
        mActivationKey.Position = 0
        Dim streamReader As System.IO.StreamReader = New System.IO.StreamReader(mActivationKey)
        mLicenseContent = streamReader.ReadToEnd()

        Dim mProxyUrl As String = ""
        mProxyUrl = CStr(CERPApplicationSettings.GetInstance().GetSettingValue("", "ProxyURL", ""))
        Dim mProxyPort As Integer = CInt(CERPApplicationSettings.GetInstance().GetSettingValue("", "ProxyPort", 0))
        ' A proxy is used only when ProxyURL is set; ProxyPort defaults to 0, and the logged-on
        ' Windows credentials are passed to the proxy.
        If Not mProxyUrl = "" Then
            CERPTracing.GetInstance().Trace("Ein Proxyserver wurde angegeben (" & mProxyUrl & ":" & mProxyPort & "). Dieser Proxyserver wird für die ausgehende HTTP-Verbindung verwendet.", CERPTracing.TraceLevels.lvlVerbose, 1, False)
            webClient.Proxy = New System.Net.WebProxy(mProxyUrl, mProxyPort)
            webClient.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
        End If

        'Ermittle eindeutige Computer/Netzwerkinformationen
        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Eindeutige anonyme Computer/Netzwerkinformationen werden ermittelt.", CERPTracing.TraceLevels.lvlDebug, 1, False)
        Try
            Dim sysIdentifier As String = ""

            Dim isMultiple As Boolean = False
            ' Val turns the licence user count into a number. Multi-user licences (more than 1)
            ' and the advanced edition bind activation to the network's domain name; all others
            ' bind it to the processor ID.
            If Val(CERPLicensing.LicenseMaxUser) > 1 Then isMultiple = True
            If CERPLicensing.GetLicenseValue("appedition").ToString.ToLower = "advanced" Or isMultiple = True Then
                'Determine the domain name of the network
                Dim mNicPropertis As System.Net.NetworkInformation.IPGlobalProperties = System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties
                Dim domainName As String = mNicPropertis.DomainName
                ' LSet pads or cuts to exactly 200 characters so the identifier always fills a
                ' fixed slot; for example, a 12-character domain name gets 188 trailing spaces.
                sysIdentifier = LSet(domainName, 200)
                CERPTracing.GetInstance().Trace("Lizenz-Dienst: Mehrplatz-Lizenz. Es wird der Domänenname für die Aktivierung verwendet. Dieser ist """ & sysIdentifier & """", CERPTracing.TraceLevels.lvlDebug, 1, False)
            Else
                'Determine and store the processor ID
                Dim query As New System.Management.ManagementObjectSearcher("select * from Win32_Processor")
                Dim queryResults As System.Management.ManagementObjectCollection = query.Get()
                Dim result As System.Management.ManagementObject
                Dim winID As String = ""
                Dim c As Integer = 0

                ' The keys are the counters "1", "2", … as strings, and "1" sorts first, so
                ' Values(0) is the ID of the first processor WMI returned; with no processors
                ' Values(0) throws and the catch makes the activation fail.
                Dim mSort As New Generic.SortedList(Of String, String)

                For Each result In queryResults
                    c += 1
                    mSort.Add(CStr(c), result("processorid").ToString())
                Next

                sysIdentifier = LSet(mSort.Values(0), 200)
                CERPTracing.GetInstance().Trace("Lizenz-Dienst: Einzelplatz-Lizenz. Es wird die Prozessor-ID für die Aktivierung verwendet. Diese ist """ & sysIdentifier & """", CERPTracing.TraceLevels.lvlDebug, 1, False)
            End If

            'Write license data in virtual file
            mLicenseContent = sysIdentifier & mLicenseContent
        Catch ex As Exception
            CERPTracing.GetInstance().Trace("Beim Ermitteln von Anwendungs-Identifizierungsmerkmalen ist ein Fehler aufgetreten. Die Aktivierung kann nicht durchgeführt werden. Die Fehlermeldung des Subsystems war '" & ex.Message & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
            'Send out the error information to Quavitix.
            Dim errClient As New System.Net.WebClient
            ' A form-encoded error report is sent with the licence owner and company from
            ' settings; whether or not it gets through, the method returns False because no
            ' identifier is available.
            errClient.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Try
                '"licensed to me (myself)"
                Dim strLicensedTo As String
                strLicensedTo = CERPApplicationSettings.GetInstance().GetSettingValue("", "LicenseOwner", "no license")
                strLicensedTo = strLicensedTo & " (" & CERPApplicationSettings.GetInstance().GetSettingValue("", "LicenseCompany", "no license") & ")"
                Dim formData As Byte() = Encoding.UTF8.GetBytes("error_information=Anwendungs-Identifizierungsmerkmale konnten nicht ermittelt werden.&error_details=" & ex.Message & "&error_comments=" &
                 "&application_version=" & "nicht ermittelt" &
                 "&application_licensee=" & strLicensedTo &
                 "&application_serial=" & "nicht ermittelt" &
                 "&application_user=" & My.User.Name.ToString)
                ' The response is not inspected; only a transport error is traced.
                Dim responseDataEx As Byte() = errClient.UploadData(FrameWork.LogExceptionUrl(), "POST", formData)
            Catch exErrClient As Exception
                CERPTracing.GetInstance().Trace("Beim Versenden einer Fehler-Benachrichtigung an Quavitix ist der folgende Fehler aufgetreten: '" & exErrClient.Message & "'. Die Benachrichtigung wurde evtl. nicht vsersendet.", CERPTracing.TraceLevels.lvlError, 1, False)
            End Try
            Return False
        End Try

        Try
            'Build and send the http POST request to the server and read the response 
            'Send also the type of request
            mLicenseContent = LSet("ACTIVATE", 20) & mLicenseContent
            ' Body layout: characters 0–19 hold "ACTIVATE" plus 12 spaces, characters 20–219 hold
            ' the padded identifier, and the licence XML follows; WebClient sends it as a POST to
            ' the URL from the resources.
            Dim responseData As String = webClient.UploadString(New Uri(mUrl), mLicenseContent)
            'Declare the document to load the response
            Dim xmlResponseDoc As New XmlDocument

            'Load the xml document
            xmlResponseDoc.LoadXml(responseData)

            'Let's report the result
            Dim rc As String
            ' The answer must be XML with license/result/code and, in every branch,
            ' license/result/description; a missing node throws and lands in the final catch as a
            ' communication failure.
            rc = xmlResponseDoc.SelectSingleNode("license/result/code").InnerText
            Select Case rc
                Case "100"
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte nicht aktiviert werden, da der Lizenzserver statt einer Lizenzantwort allgemeine Informationen zurückgegeben hat. ('" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "').", CERPTracing.TraceLevels.lvlError, 1, False)
                    mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da der Lizenzserver auf die Aktivierungsanforderung mit der folgenden allgemeinen Information geantwortet hat: " & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "."
                    Return False
                Case "250", "251", "252"
                    ' A success code alone is not accepted: without a valid signature the answer
                    ' is neither stored nor counted as an activation.
                    If Not HasValidActivationSignature(xmlResponseDoc) Then
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte nicht aktiviert werden, da die Signatur der Antwort des Lizenzservers ungültig ist.", CERPTracing.TraceLevels.lvlError, 1, False)
                        mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da die Antwort des Lizenzservers nicht gültig signiert ist."
                        Return False
                    End If
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt wurde erfolgreich aktiviert. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'.", CERPTracing.TraceLevels.lvlInfo, 1, False)
                    'Save the activation-result in the database
                    'Is further used at the beginning of this procedure to check activation
                    Try
                        ' Keeps a single activation row: it updates when any row exists and
                        ' otherwise inserts. The whole signed answer is stored with quotes
                        ' doubled, and CheckActivation later reads and verifies it.
                        CERPApplication.Instance.ContentDatabase.ExecuteScalarCommand("if exists(select id from cerp_public.lic_activation) begin update cerp_public.lic_activation set activation_key='" & SqlText(xmlResponseDoc.InnerXml) & "' end else begin insert into cerp_public.lic_activation (activation_key) VALUES ('" & SqlText(xmlResponseDoc.InnerXml) & "') end", CERPSqlDatabase.ConnectionModes.Default)
                    Catch exsave As Exception
                        CERPTracing.GetInstance().Trace("Lizenz-Dienst: Die empfangenen Aktivierungs-Informationen konnten nicht in der Datenbank gespeichert werden. Bei Versuch, die Daten in der Datenbank zu speichern, wurde folgender Fehler generiert: '" & exsave.Message & "'. Die Aktivierung wird zeitnah erneut durchgeführt.", CERPTracing.TraceLevels.lvlWarning, 1, False)
                    End Try
                    ' Success stands even if saving failed; the stored key then keeps its old
                    ' expiry, and CheckActivation triggers activation again when that expiry calls
                    ' for it.
                    mResultMsg = "Die Online-Aktivierung wurde erfolgreich durchgeführt."
                    Return True
                Case "550", "552"
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte aufgrund eines Problems mit der Lizenz nicht aktiviert werden. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
                    mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt (Servernachricht: " & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & ")."
                    Return False
                Case "551"
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte aufgrund eines Problems mit der Lizenz nicht aktiviert werden. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
                    'Revoke the license
                    mLicenseRevoked = True
                    ' 551 is the only code that sets mLicenseRevoked, which InterpretResultRevoked
                    ' in a derived class can act on.
                    mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da die Lizenz zurückgezogen wurde (Servernachricht: " & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & ")."
                    Return False
                Case "553"
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte nicht aktiviert werden, da die System-/Umgebungskonfiguration geändert wurde (SYSID_CHANGED). Eine Freischaltung der Lizenz muss durchgeführt werden. Wenden Sie sich an Ihren Anwendungsadministrator. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
                    'System has been changed (hardware or system changes)
                    mLicenseSysChanged = True
                    ' 553 sets mLicenseSysChanged, which InterpretResultSysChanged in a derived
                    ' class can act on.
                    mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da sich die Systemumgebung geändert hat (Servernachricht: " & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & ")."
                    Return False
                Case "554"
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte nicht aktiviert werden, da die Lizenz sich gegenwärtig im Transfer befindet. Wenden Sie sich an Ihren Anwendungsadministrator. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
                    mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da die Lizenz sich gegenwärtig im Transfer befindet (Servernachricht: " & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & ")."
                    ' 554 sets mLicenseIsTransfer; no hook is dedicated to it, so in the forced
                    ' loop it reaches only InterpretResultFail, and in the early-reactivation path
                    ' no failure hook covers it.
                    mLicenseIsTransfer = True
                    Return False
                ' Unknown codes are handled like 100, as general server information, and the
                ' activation fails.
                Case Else
                    'Alles andere behandelt man wie 100-Code (allgemeine Info vom Lizenzserver)
                    CERPTracing.GetInstance().Trace("Lizenz-Dienst: Das Produkt konnte aufgrund eines Problems mit dem Lizenzserver nicht aktiviert werden. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
                    mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da ein Problem bei der Kommunikation mit dem Lizenzserver aufgetreten ist. Die Nachricht des Lizenz-Servers war: '" & xmlResponseDoc.SelectSingleNode("license/result/description").InnerText & "'. Möglicherweise sind Netzwerkprobleme die Ursache für diesen Fehler."
                    Return False
            End Select

        Catch ex As Exception
            CERPTracing.GetInstance().Trace("Lizenz-Dienst: Beim Versuch, die Aktivierung durchzuführen, ist folgender Fehler aufgetreten: '" & ex.Message & "'.", CERPTracing.TraceLevels.lvlError, 1, False)
            mResultMsg = "Die Online-Aktivierung wurde nicht durchgeführt, da ein Problem bei der Kommunikation mit dem Lizenzserver aufgetreten ist. " & ex.Message & vbNewLine & vbNewLine & "Möglicherweise sind Netzwerkprobleme die Ursache für diesen Fehler."
            ' Network errors, non-XML answers and missing nodes all end here with False.
            Return False
        End Try
    End Function

    'Interpretation kann von CERP-Instanzen überschrieben werden.
    Protected Overridable Sub InterpretResult()
        'Can divert here for special procedure (termination, warning, dialog etc.) 
        'depends on resultcode and/or resultdescription
    End Sub
    ''' <summary>
    ''' First hook called by CheckActivation after a failed activation attempt; empty here, an
    ''' override can inspect mLicenseRevoked and set mCloseForced.
    ''' </summary>
    Protected Overridable Sub InterpretResultRevoked()
        'Can divert here for special procedure (termination, warning, dialog etc.) 
        'depends on resultcode and/or resultdescription
    End Sub
    ''' <summary>
    ''' Called only inside the forced activation loop, after the revoked and system-changed hooks;
    ''' mResultMsg holds the reason for the failure.
    ''' </summary>
    Protected Overridable Sub InterpretResultFail()
        'Can divert here for special procedure (termination, warning, dialog etc.) 
        'depends on resultcode and/or resultdescription
    End Sub
    ''' <summary>
    ''' Second hook after a failed activation, in both the forced and the early-reactivation path;
    ''' mLicenseSysChanged and mResultMsg carry the details.
    ''' </summary>
    Protected Overridable Sub InterpretResultSysChanged()
        'Can divert here for special procedure (termination, warning, dialog etc.) 
        'depends on resultcode and/or resultdescription
    End Sub
End Class

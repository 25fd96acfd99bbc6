' Connects the application to the phone system through TAPI as a ServiceGeneric worker. The worker
' checks the license, initializes a TapiManager and opens the line whose name contains the
' registry value "Line0". It then loops: it dequeues "makecall:" commands that MakeCall places in
' mCommandQueue from other threads, dials the normalized number, and disposes and removes idle
' calls from mCalls under mCallsLock. TapiManager call-state events for the monitored line are
' passed to the overridable UpdateTAPIStatus hooks, and dialing failures go to TAPIError.
Imports System.Threading
Imports JulMar.Atapi
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.Controls
Imports System.Text.RegularExpressions

Public Class TAPIService
    Inherits ServiceGeneric

#Region " Privates "

    ''' <summary>
    ''' Declared WithEvents so OnCallStateChange receives its CallStateChanged events; ThreadDoWork
    ''' creates it.
    ''' </summary>
    Protected WithEvents myTAPI As TapiManager

    Protected mCommands As New Queue(Of String)
    ''' <summary>
    ''' Holds the monitored line. It stays Nothing when no line name matches, and OnCallStateChange
    ''' compares each event's line with it by reference.
    ''' </summary>
    Protected WithEvents cl As TapiLine = Nothing

#Region " Calls and command queue "
    Protected mMonitoredLines As New List(Of TapiLine)

    Public Delegate Sub UpdateTAPIStatusDelegate(ByVal t_call As TapiCall, ByVal t_callstate As CallState)

    ''' <summary>
    ''' Shared between MakeCall on the caller's thread and the worker loop; both sides lock on the
    ''' queue object itself.
    ''' </summary>
    Protected mCommandQueue As New Queue(Of String)
    ''' <summary>
    ''' Keyed by TapiCall.Id and guarded by mCallsLock, which callers outside the class get through
    ''' CallsLock.
    ''' </summary>
    Protected mCalls As New SortedList(Of Integer, TapiCall)
    Public mCallsLock As New Object
#End Region

#End Region

#Region " Properties "
    Public Overrides ReadOnly Property ServiceCode() As String
        Get
            Return "TAPIService"
        End Get
    End Property

    Public Overrides ReadOnly Property ServiceName() As String
        Get
            Return "Telefonie-Service (TAPI)"
        End Get
    End Property

    Public Overrides ReadOnly Property ServiceDescription() As String
        Get
            Return _
                "Nutzt die TAPI-Schnittstelle zur Anbindung von " & _
                CERPApplication.Instance.ApplicationShortName & " an die Telefonanlage"
        End Get
    End Property

    Public Overrides ReadOnly Property VersionMajor() As Integer
        Get
            Return 2
        End Get
    End Property

    ''' <summary>
    ''' SortedList.Values is a live view, not a copy, so callers should hold CallsLock while they
    ''' enumerate it because the worker removes entries concurrently.
    ''' </summary>
    Public ReadOnly Property CurrentCalls() As IList(Of TapiCall)
        Get
            Return mCalls.Values
        End Get
    End Property

    Public ReadOnly Property CallsLock() As Object
        Get
            Return mCallsLock
        End Get
    End Property

#End Region

#Region " Thread Work "
    ''' <summary>
    ''' Exceptions thrown here, such as the licensing and initialization failures, propagate to
    ''' ThreadDoWorkInternal, which turns them into notifications.
    ''' </summary>
    Protected Overrides Sub ThreadDoWork()
        If Not CERPLicensing.LicensedComponents.ContainsKey("tapiservice") Then
            Throw New ComponentNotLicensedException( _
                "Der Dienst '" & Me.ServiceName & "' ist nicht lizensiert.")
        End If

        myTAPI = New TapiManager("Phone.Net")

        Dim preferred_line As String = _
            CERPRegistry.GetValue("Services\" & Me.ServiceCode, "Line0", "").ToString
        Dim preferred_line_name As String = _
            CERPRegistry.GetValue("Services\" & Me.ServiceCode, "Line1", "").ToString
        Dim preferred_media_mode As Integer = CType( _
            CERPRegistry.GetValue("Services\" & Me.ServiceCode, "MediaMode", &HFFFE), Integer)
        If Not myTAPI.Initialize Then
            Throw New ServiceInitializationException( _
                "Der TAPI-Dienst kann nicht initialisiert werden. Möglicherweise ist der TAPI-Treiber auf diesem System nicht korrekt eingerichtet.")
        End If

        Dim l As TapiLine

        For Each l In myTAPI.Lines
            CERPTracing.GetInstance.Trace(Me.ServiceCode & ": Verfügbare Line '" & l.Name.ToLower & ".", CERPTracing.TraceLevels.Detail, 1, False)
        Next

        ' The match is a case-insensitive substring test; for example, a Line0 value of "office"
        ' matches "Office Phone 12". When several lines match, each one is opened and cl ends up
        ' holding the last. An empty Line0 opens no line.
        For Each l In myTAPI.Lines
            If preferred_line.Length > 0 AndAlso l.Name.ToLower.Contains(preferred_line.ToLower) Then
                l.Open(preferred_media_mode)
                cl = l
            End If
        Next l

        ' This path returns normally, so only the startup notification was sent and no error
        ' notification follows.
        If cl Is Nothing Then
            'TAPIService wird nicht gestartet, weil die zu überwachende Line nicht in der Registry hinterlegt ist.
            CERPTracing.GetInstance.Trace(Me.ServiceCode & ": Die zu überwachende Line '" & preferred_line & "' wurde nicht gefunden. Der TAPI-Dienst wird nicht gestartet.", CERPTracing.TraceLevels.Error, 1, False)
            myTAPI.Shutdown()
            Exit Sub
        End If

#Region " Command and call loop "
        ' The inner loop runs ten 150 ms ticks (about 1.5 s) before the outer condition is
        ' checked, but the per-tick check means a stop is noticed within about 150 ms. At most one
        ' command is handled per tick.
        Do
            For i As Integer = 1 To 10
                Thread.Sleep(150)
                If mIsStopped Then Exit Do
                ' execute commands
                Dim cmd As String = Nothing
                SyncLock mCommandQueue
                    If mCommandQueue.Count > 0 Then cmd = mCommandQueue.Dequeue
                End SyncLock
                If cmd IsNot Nothing Then

                    ' Only the case-sensitive "makecall:" prefix is acted on; any other text is
                    ' dequeued and has no effect.
                    If cmd.StartsWith("makecall:") Then
                        Try
                            ' Removes the nine-character prefix "makecall:" and leaves the raw
                            ' number.
                            Dim dial_str As String = cmd.Substring(9)

                            dial_str = TAPIService.NormalizeNumber(dial_str)
                            CERPTracing.GetInstance.Trace(Me.ServiceCode & ": Es wird gewählt (" & dial_str.ToString & ")", CERPTracing.TraceLevels.Info, 1, False)

                            Dim mcp As New MakeCallParams
                            mcp.DialPause = 2000
                            mcp.NoAnswerTimeout = 0
                            Dim c As ITapiCall
                            c = cl.MakeCall(dial_str, Nothing, mcp)

                            ' interface is supported by TAPI service provider?
                            If c Is Nothing Then
                                Throw New TAPIMakeCallNotSupportedException( _
                                    "Die Telefonanlage oder der TAPI-Treiber unterstützen diese Funktion zurzeit nicht.")
                            End If
                        Catch ex As Exception
                            ' The error is traced and handed to the TAPIError hook, and the loop
                            ' continues with the next tick.
                            CERPTracing.GetInstance.Trace(Me.ServiceCode & ": Die Nummer kann nicht gewählt werden. " & ex.Message, CERPTracing.TraceLevels.Error, 1, False)

                            TAPIError(ex)
                        End Try
                    End If
                End If

                ' execute cleanup
                Dim terminatedCallsIndices As New List(Of Integer)
                Dim updated As Boolean = False
                ' Ids are collected first and removed in a second pass, because removing from a
                ' SortedList while enumerating its Values would invalidate the enumerator.
                SyncLock mCallsLock
                    For Each c As TapiCall In mCalls.Values
                        If c.CallState = CallState.Idle Then
                            terminatedCallsIndices.Add(c.Id)
                            c.Dispose()
                        End If
                    Next

                    For Each callId As Integer In terminatedCallsIndices
                        mCalls.Remove(callId)
                        updated = True
                    Next
                End SyncLock
                ' Runs on the worker thread after the lock is released, so overrides that update
                ' controls must marshal to the UI thread.
                If updated Then UpdateTAPIStatus()

            Next
        Loop While Not mIsStopped

        ' Shutting the manager down also closes the lines opened above.
        myTAPI.Shutdown()
#End Region

    End Sub
#End Region

    ''' <summary>
    ''' Worked example with LocalAreaCode "0049": "+49 (30) 1234" becomes "0049 (30) 1234", then the
    ''' digits "0049301234" (length 10), then "301234", then "0301234". If MaximumLengthInternal is
    ''' below 10, DialPrefix is put in front, so a DialPrefix of "0" gives "00301234".
    ''' </summary>
    Public Shared Function NormalizeNumber(ByVal number As String) As String
        'Funktion, die die eingegebene Telefonnummer aufbereitet
        Dim local_area_code As String = _
             CERPRegistry.GetValue( _
                 "Services\TAPIService", _
                 "LocalAreaCode", "").ToString

        ' The plus sign is replaced before non-digits are stripped, so the international prefix
        ' survives as the digits "00".
        number = number.Replace("+", "00")

        ' Sonderzeichen entfernen (z.b. durch die CST-Nummer-Konvertierung)
        number = Regex.Replace(number, "[^0-9]", "").Trim

        ' Länge der ursprünglichen Nummer speichern, um später einen Vorwahlprefix einfügen zu können
        Dim org_num_length As Integer = number.Trim.Length

        ' für Rufnummern, die mit Ortsvorwahl wählbar sind, Auslandskennung (0049, etc.) 
        ' durch eine 0 ersetzen
        If local_area_code.Length > 0 AndAlso number.StartsWith(local_area_code) Then

            number = number.Substring(local_area_code.Length)
            If Not number.StartsWith("0") Then
                number = "0" & number
            End If

        End If

        ' Prüfung, ob die Mindestlänge für die Rufnummer erreicht wurde. Dieser Wert ist in der
        ' Registry als "MaximumLengthInternal" definiert (=> Durchwahl)
        ' wenn die Mindestlänge nicht erreicht wurde, dann wird davon ausgegangen, dass es sich
        ' um eine Durchwahlnummer handelt.
        If org_num_length <= Conv.ToInteger(CERPRegistry.GetValue( _
                    "Services\TAPIService", _
                    "MaximumLengthInternal", "0"), 0) Then

            ' Werden Durchwahlnummern mit "*" voraus gewählt, dann kann hier der entsprechende Prefix
            ' "*" eingetragen werden.
            number = CERPRegistry.GetValue( _
                    "Services\TAPIService", _
                    "DialPrefixInternal", "").ToString & number

        Else
            ' Hier kann für externe (-vorwahl notwendig) Rufnummern eine Präfix als externe Leitung
            ' "0" wählen  eingetragen werden.
            number = CERPRegistry.GetValue( _
                    "Services\TAPIService", _
                    "DialPrefix", "").ToString & number

        End If

        Return number
    End Function

#Region " TAPI-Events "

    ''' <summary>
    ''' This empty hook is called from OnCallStateChange for calls on the monitored line only.
    ''' </summary>
    Protected Overridable Sub UpdateTAPIStatus(ByVal t_call As TapiCall, _
                                               ByVal t_callstate As CallState)
    End Sub

    ''' <summary>
    ''' This empty hook is called by the worker loop after idle calls have been removed from mCalls.
    ''' </summary>
    Protected Overridable Sub UpdateTAPIStatus()
    End Sub

    Protected Overridable Sub TAPIError(ByVal ex As Exception)
    End Sub

    ''' <summary>
    ''' Debug.Print output appears only in debug builds, and events for calls on lines other than cl
    ''' are ignored.
    ''' </summary>
    Private Sub OnCallStateChange( _
        ByVal sender As Object, _
        ByVal e As CallStateEventArgs _
    ) Handles myTAPI.CallStateChanged
        Debug.Print( _
            "ID: " & e.Call.Id.ToString & _
            ", HANDLE: " & e.Call.CallHandle.DangerousGetHandle.ToString & _
            ", COMMDEV: " & e.Call.GetCommDevice & _
            ", STATE: " & e.CallState.ToString & _
            ", ORIGIN: " & e.Call.CallOrigin.ToString & _
            ", PHONENUMBERS: " & e.Call.CallerId & " -> " & e.Call.CalledId.ToString)

        If e.Call.Line Is cl Then
            Me.UpdateTAPIStatus(e.Call, e.CallState)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns at once because dialing and normalization happen later on the worker. When the
    ''' service is not running, nothing is queued and a message box explains that the telephony
    ''' service is not running.
    ''' </summary>
    Public Sub MakeCall(ByVal number As String)
        If mIsRunning Then
            SyncLock mCommandQueue
                mCommandQueue.Enqueue("makecall:" & number)
            End SyncLock
        Else
            MessageBox.Show( _
                CERPApplication.Instance.ApplicationShortName & _
                " kann die angegebene Nummer leider nicht wählen, da der Telefonie-Dienst nicht läuft." & ControlChars.NewLine & _
                "Wenden Sie sich an Ihren Anwendungsadministrator, um zu erfahren, wie der Telefonie-Dienst gestartet werden kann.", _
                MsgBoxStyle.Exclamation, _
                "Aus " & CERPApplication.Instance.ApplicationShortName & " wählen", _
                Nothing _
            )
        End If

    End Sub


End Class

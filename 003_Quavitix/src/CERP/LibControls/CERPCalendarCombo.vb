' Extends the Janus calendar combo so that typed digit-only dates, optionally followed by a time,
' are accepted. Input that still fails to parse queues a warning and blocks leaving the control.
' OnParse decides the outcome. It uses FormatDate to turn compact input into the UI culture's
' short date layout. A failed parse sets m_dontvalidate, which the next OnValidating consumes to
' cancel focus loss. The warning text goes into m_warn and is shown later from m_timer's tick,
' after the parse has returned.
Imports System.Windows.Forms
Imports Janus.Windows.CalendarCombo
Imports System.Collections.Generic
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI
Imports System.ComponentModel
Imports Quavitix.CERP.LibSystem


Namespace CERP.LibControls
    Public Class CERPCalendarCombo
        Inherits Janus.Windows.CalendarCombo.CalendarCombo
        Implements ICERPCalendarCombo

        ''' <summary>
        ''' Set only while OnParse handles a failed parse. Any OnParse call made during that window
        ''' returns right after the base parse.
        ''' </summary>
        Private m_processParse As Boolean = False
        ''' <summary>
        ''' Set on a failed parse so that exactly one following validation is cancelled.
        ''' </summary>
        Private m_dontvalidate As Boolean = False

        ''' <summary>
        ''' When True, a failed parse still blocks validation but queues no warning.
        ''' </summary>
        Public Property DontWarnOnParseError As Boolean = False

        Public Event ValueParsedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Protected Overrides Sub OnParse(ByVal e As Janus.Windows.CalendarCombo.ParseEventArgs)
            MyBase.OnParse(e)
            If (m_processParse) Then Return

            m_dontvalidate = False
            ' Blank text clears the date only when the control allows nulls. Otherwise the blank
            ' goes through parsing and reaches the failure branch.
            If Nullable AndAlso Text.Trim() = "" Then
                IsNullDate = True
            Else

                Dim dt As DateTime
                Dim ci As Globalization.CultureInfo = My.Application.UICulture
                Dim datavalue As String = e.Text
                'einfache Datumsformate akzeptieren
                If datavalue.Trim.Length = 6 Or datavalue.Trim.Length = 8 Then
                    Dim dataparse As String = FormatDate(datavalue)
                    If DateTime.TryParse(dataparse, ci, Globalization.DateTimeStyles.None, dt) Then
                        e.Value = dt
                        e.IsNullDate = False
                        RaiseEvent ValueParsedAndChanged(Me, New System.EventArgs())
                        Return
                    End If
                End If

                ' A space after six characters marks a compact date followed by a time. For
                ' example, "010224 14:30" is parsed as "01.02.2024 14:30".
                If datavalue.Trim.Length > 6 AndAlso datavalue.Trim.Substring(6, 1) = " " Then
                    Dim data As String = datavalue.Substring(0, 6)
                    Dim dataparse As String = FormatDate(data)
                    If DateTime.TryParse(dataparse & datavalue.Substring(6), ci, Globalization.DateTimeStyles.None, dt) Then
                        e.Value = dt
                        e.IsNullDate = False
                        RaiseEvent ValueParsedAndChanged(Me, New System.EventArgs())
                        Return
                    End If
                Else
                    ' Without such a space, longer input is read as an 8-digit date plus a suffix,
                    ' e.g. "01022024 08:00".
                    If datavalue.Trim.Length > 8 Then
                        Dim data As String = datavalue.Substring(0, 8)
                        Dim dataparse As String = FormatDate(data)
                        If DateTime.TryParse(dataparse & datavalue.Substring(8), ci, Globalization.DateTimeStyles.None, dt) Then
                            e.Value = dt
                            e.IsNullDate = False
                            RaiseEvent ValueParsedAndChanged(Me, New System.EventArgs())
                            Return
                        End If
                    End If
                End If

                ' This is the fallback for anything the compact forms did not handle. It uses the
                ' current culture and sets no value itself.
                If Not DateTime.TryParse(datavalue, dt) Then
                    If Not DontWarnOnParseError Then
                        m_processParse = True

                        ' A non-nullable control is kept from turning into a null date on bad
                        ' input.
                        If Not Nullable Then e.IsNullDate = False

                        If e.Text = "" Then
                            m_warn.Add("Dieses Datum kann nicht leer sein und wird daher zurückgesetzt." & Chr(13) & Chr(10) & _
                                       "Bitte prüfen Sie die Eingabe dieses Datums.")

                            ' The message is only queued here. The timer shows it after this parse
                            ' has finished.
                            m_timer.Start()
                        Else
                            m_warn.Add("Das eingegebene Datum ist ungültig und wird daher zurückgesetzt." & Chr(13) & Chr(10) & _
                                       "Bitte prüfen Sie die Eingabe dieses Datums.")
                            m_timer.Start()
                        End If

                        m_dontvalidate = True
                        m_processParse = False

                    Else
                        m_processParse = True

                        If Not Nullable Then e.IsNullDate = False

                        m_dontvalidate = True

                        m_processParse = False
                    End If

                Else
                    RaiseEvent ValueParsedAndChanged(Me, New System.EventArgs())
                End If
            End If
        End Sub
        Private Function FormatDate(ByVal data As String) As String
            'DatumsString formatieren
            Dim day As Integer = 0
            Dim month As Integer = 0
            ' Reads the first two characters as day and the next two as month. The year is two
            ' characters when the trimmed input has length 6, otherwise four.
            day = Conv.ToInteger(data.Substring(0, 2), 0)

            month = Conv.ToInteger(data.Substring(2, 2), 0)
            Dim year As Integer = Conv.ToInteger(data.Substring(4, If(data.Trim.Length = 6, 2, 4)), 0)
            If data.Trim.Length = 6 Then
                ' Two-digit years above 50 fall in the 1900s, so "51" becomes 1951, while "50"
                ' becomes 2050.
                If year > 50 Then year += 1900 Else year += 2000
            End If
            Dim sDTP As String = My.Application.UICulture.DateTimeFormat.ShortDatePattern
            ' The day is written first unless the culture's short date pattern puts the month
            ' first. The separator also depends on that pattern.
            If sDTP.ToLower.StartsWith("m") Then
                Return Format(month, "00") & "/" & Format(day, "00") & "/" & Format(year, "0000")
            End If
            If sDTP.ToLower.StartsWith("d") Then
                Return Format(day, "00") & "." & Format(month, "00") & "." & Format(year, "0000")
            End If
            Return Format(day, "00") & "/" & Format(month, "00") & "/" & Format(year, "0000")

        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
            If e.KeyCode = System.Windows.Forms.Keys.Enter Then
                e.Handled = True
                ' Enter is turned into Tab so focus moves on, which runs validation and a pending
                ' parse.
                SendKeys.Send("{TAB}")
            Else
                MyBase.OnKeyDown(e)
            End If

        End Sub
        Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            ' Marks the carriage-return character handled after the base has processed the key
            ' press.
            If e.KeyChar = Chr(13) Then e.Handled = True
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            MyBase.OnValidating(e)
            ' Clearing the flag here makes the block last for a single validation attempt.
            If m_dontvalidate Then
                e.Cancel = True
                m_dontvalidate = False
            End If
        End Sub

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            '
            'CERPCalendarCombo
            '
            Me.ShowUpDown = True

            Me.ResumeLayout(False)

            m_warn = New List(Of String)
            m_timer = New System.Windows.Forms.Timer
            m_timer.Interval = 200
        End Sub

        Public Sub New()
            MyBase.New()
            ' Free editing lets typed text reach OnParse instead of being restricted by the base
            ' editor.
            EditStyle = EditStyle.Free
            InitializeComponent()

        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
            m_warn = Nothing
            m_timer.Stop()
            ' m_timer is created in InitializeComponent, so Dispose depends on the constructor
            ' having run it.
            m_timer.Dispose()
        End Sub


        Protected m_warn As List(Of String)
        Private WithEvents m_timer As System.Windows.Forms.Timer

        ''' <summary>
        ''' Only the first queued message is shown, and the whole queue is then cleared.
        ''' </summary>
        Private Sub ShowWarn(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
            m_timer.Stop()
            If m_warn.Count > 0 Then
                Quavitix.CERP.LibSystem.MessageBox.ShowWarning(m_warn(0), "Warnung", Nothing)
                m_warn.Clear()
            End If
        End Sub

    End Class
End Namespace

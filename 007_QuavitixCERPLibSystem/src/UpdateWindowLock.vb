' Ties a window-update lock to a Using block. Each constructor calls
' CERPWindowOffice2016Base.LockWindowUpdate on the given form or control, and Dispose calls the
' matching UnlockWindowUpdate with the stored delayed flag and delay. Only one target is set per
' instance, depending on which constructor was used.
Imports System.Windows.Forms

Public Class UpdateWindowLock
    Implements IDisposable

    ''' <summary>
    ''' Guards against a second Dispose, so the unlock call runs at most once.
    ''' </summary>
    Private m_disposedvalue As Boolean
    Private m_delayed As Boolean = False
    Private m_delay As Integer = 200
    Private m_frm As Form = Nothing
    Private m_ctl As Control = Nothing

    Public Sub New(ByVal frm As Form, _
                   Optional ByVal delayed As Boolean = False, Optional ByVal delay As Integer = 200)
        m_frm = frm
        m_delayed = delayed
        m_delay = delay

        CERPWindowOffice2016Base.LockWindowUpdate(m_frm)
    End Sub

    Public Sub New(ByVal ctl As Control, _
                   Optional ByVal delayed As Boolean = False, Optional ByVal delay As Integer = 200)
        m_ctl = ctl
        m_delayed = delayed
        m_delay = delay

        CERPWindowOffice2016Base.LockWindowUpdate(m_ctl)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not m_disposedvalue Then
            If disposing Then
                If m_frm IsNot Nothing Then
                    CERPWindowOffice2016Base.UnlockWindowUpdate(m_frm, m_delayed, m_delay)
                End If
                If m_ctl IsNot Nothing Then
                    CERPWindowOffice2016Base.UnlockWindowUpdate(m_ctl, m_delayed, m_delay)
                End If
            End If
            m_disposedvalue = True
        End If
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(disposing As Boolean) Bereinigungscode ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

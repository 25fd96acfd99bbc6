' Ticking the signature checkbox reads a per-user signatures folder from the registry and looks
' for signature.pfx and signature.png in its Archive subfolder, showing each path or a not-found
' note. A timer polls the resulting flag and enables OK only when both files exist or signing is
' off.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem

Public Class WinArchiveCreate
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    ''' <summary>
    ''' Starts True so OK is enabled before signing is chosen.
    ''' </summary>
    Private m_issignok As Boolean = True


    Private Sub ChkSignature_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSignature.CheckedChanged
        If chkSignature.Checked Then
            Dim p As String = CERPRegistry.GetStringValue("Paths", "Signatures", "", CERPRegistry.Hives.CurrentUser).Trim
            ' An empty registry value leaves both file paths empty, so both checks below fail.
            If p <> "" Then p = My.Computer.FileSystem.CombinePath(p, "Archive")
            Dim pfxfile As String = ""
            Dim pngfile As String = ""
            If p <> "" Then
                pfxfile = My.Computer.FileSystem.CombinePath(p, "signature.pfx").Trim
                pngfile = My.Computer.FileSystem.CombinePath(p, "signature.png").Trim
            End If

            ' Reset first, then each missing file clears it, so either one missing keeps OK
            ' disabled.
            m_issignok = True
            If pfxfile.Length > 0 AndAlso My.Computer.FileSystem.FileExists(pfxfile) Then
                Me.lblSignaturePFX.Text = pfxfile
            Else
                Me.lblSignaturePFX.Text = "<PFX-Datei nicht gefunden>"
                m_issignok = False
            End If
            If pngfile.Length > 0 AndAlso My.Computer.FileSystem.FileExists(pngfile) Then
                Me.lblSignaturePNG.Text = pngfile
            Else
                Me.lblSignaturePNG.Text = "<PNG-Datei nicht gefunden>"
                m_issignok = False
            End If

            PanelSignature.Show()
            Me.txtSignaturePassword.Focus()
        Else
            m_issignok = True
            PanelSignature.Hide()
        End If
    End Sub

    Private Sub M_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        If Not m_issignok Then
            ' Reapplied on every tick, so cmdOk follows m_issignok within one timer interval.
            Me.cmdOk.Enabled = False
        Else
            Me.cmdOk.Enabled = True
        End If
    End Sub


    Private Sub WinArchiveCreate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F6 Then
            ' Changing Checked raises CheckedChanged, so the file check runs as if the box were
            ' clicked.
            chkSignature.Checked = Not chkSignature.Checked
        End If
    End Sub
End Class

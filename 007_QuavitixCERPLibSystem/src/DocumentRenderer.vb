' Turns an XSL-FO file into a rendered document by launching an external converter process, and
' returns the output path, which is the input path with ".pdf" or ".rtf" appended. The converter
' comes from a registry value (default "altsoft") unless forcerenderer overrides it. For
' "apache_fop" the output format comes from the RenderMode setting or from forcerendermode. The
' process runs hidden, optionally with its standard output copied to the trace. The call blocks,
' pumping window messages, until the process exits or the background worker requests cancellation.
Imports System.ComponentModel

Public Class DocumentRenderer

  ''' <summary>
  ''' Reads RenderMode from the Rendering section and returns "pdf" when it is unset.
  ''' </summary>
  Public Shared Function GetDefaultRenderMode() As String

    Return CERPApplicationSettings.GetInstance.GetSettingValue("Rendering", "RenderMode", "pdf")

  End Function
  Public Shared Function Render(ByVal file_trans As String, Optional ByVal bw As BackgroundWorker = Nothing, Optional ByVal forcerendermode As String = "", Optional ByVal forcerenderer As String = "") As String

    ' The registry value is lowercased, but forcerenderer is only trimmed. A forced name must
    ' therefore be lowercase to match "altsoft" or "apache_fop" below.
    Dim renderername As String = CERPRegistry.GetValue("rendering\pdf", "renderer", "altsoft", CERPRegistry.Hives.UsePredefined).ToString.ToLower

    If forcerenderer.Trim.Length > 0 Then
      renderername = forcerenderer.Trim
    End If

        ' A non-zero registry value enables capturing the converter's standard output into the
        ' trace.
        Dim logrendereroutput As Boolean = CERPRegistry.GetValue("rendering\pdf", "logrendereroutput", 0, CERPRegistry.Hives.UsePredefined)

    Dim cmdline As String
    Dim cmdparams As String
    ' The result starts as the input path, and each branch appends the matching extension.
    Dim cmdresult As String = file_trans

        If renderername = "altsoft" Then
            cmdline = CERPApplicationSettings.GetInstance.GetSettingValue("paths", "xml2pdf", "C:\")
            ' The %programfiles% placeholder in the configured path is expanded to the Program
            ' Files folder.
            cmdline = cmdline.Replace("%programfiles%", My.Computer.FileSystem.SpecialDirectories.ProgramFiles)
            cmdparams = "-fo """ & file_trans & """"
            cmdresult += ".pdf"
    ElseIf renderername = "apache_fop" Then

      ' "java.exe -jar fop.jar" 

      cmdline = "cmd.exe"

      Dim apachefop_path As String = CERPApplicationSettings.GetInstance.GetSettingValue("paths", "xml2pdf_apachefop", "C:\")
      apachefop_path = apachefop_path.Replace("%programfiles%", My.Computer.FileSystem.SpecialDirectories.ProgramFiles).Trim

      ' The trailing backslash lets "fop.bat" and "conf\fop.xconf" be appended directly to form
      ' full paths.
      If apachefop_path.EndsWith("\") = False Then
        apachefop_path += "\"
      End If

            Dim rendermode As String = GetDefaultRenderMode()
            If forcerendermode.Length > 0 Then
                rendermode = forcerendermode
            End If

      If rendermode = "pdf" Then
        ' The whole /c command is wrapped in an extra pair of quotes because cmd.exe strips the
        ' first and last quote of that string. This keeps the quoted paths intact.
        cmdparams = "/c """"" & apachefop_path & "fop.bat""" & " -fo """ & file_trans & """ -pdf """ & file_trans & ".pdf"" -r -c " & """" & apachefop_path & "conf\fop.xconf"""""
        cmdresult += ".pdf"
      ElseIf rendermode = "rtf" Then
        cmdparams = "/c """"" & apachefop_path & "fop.bat""" & " -fo """ & file_trans & """ -rtf """ & file_trans & ".rtf"" -r -c " & """" & apachefop_path & "conf\fop.xconf"""""
        cmdresult += ".rtf"
      Else
        ' Any mode other than "pdf" or "rtf" is rejected before a process is started.
        Throw New InvalidOperationException("Der Renderer '" + renderername + "' unterstützt den Rendermodus '" + rendermode + "' nicht")

      End If

    Else
      Throw New InvalidOperationException("Der Renderer '" + renderername + "' ist kein gültiger Renderer für die PDF-Dokumentenerstellung")
    End If

        Dim psi As New ProcessStartInfo(cmdline)

        CERPTracing.GetInstance.Trace("Renderer: Die Erzeugung eines PDF-Dokumentes wird gestartet. Der verwendete Renderer ist '" & renderername + "'. Der verwendete Befehlszeilenstring ist '" + cmdline + " " + cmdparams + "'.", CERPTracing.TraceLevels.Information, 1, False)

        Try
            psi.WindowStyle = ProcessWindowStyle.Hidden
            psi.CreateNoWindow = True
            psi.Arguments = cmdparams
            psi.RedirectStandardOutput = logrendereroutput
            ' UseShellExecute must be False for standard output redirection to work.
            psi.UseShellExecute = False
            Using p As Process = Process.Start(psi)

            If logrendereroutput Then

                ' When capture is on, output is read until the converter closes it, and only then
                ' does the exit wait begin.
                While (p.StandardOutput.EndOfStream = False)
                    Dim line As String = p.StandardOutput.ReadLine()
                    CERPTracing.GetInstance.Trace("Renderer: " + line, CERPTracing.TraceLevels.Verbose2, 1, False)


                End While
            End If
            ' DoEvents keeps the UI responsive while waiting. Cancellation kills the process and
            ' returns an empty string instead of a path.
            While (p.HasExited = False)
                Application.DoEvents()
                If Not bw Is Nothing Then
                    If bw.CancellationPending Then
                        p.Kill()
                        Return ""
                    End If
                End If
            End While

            Return cmdresult
            End Using
        Catch ex As System.ComponentModel.Win32Exception
            Dim cex As CERPException = New CERPException(0, "Beim Versuch, eine XSL-FO-Datei in ein PDF-Dokument zu konvertieren, ist ein Fehler aufgetreten. Die externe Anwendung zur Konvertierung konnte nicht gestartet werden. Möglicherweise ist der Pfad zu dieser Anwendung ungültig oder die Anwendung ist nicht vollständig installiert.", ex, False)
            cex.Data.Add("process.executable", psi.FileName)
            cex.Data.Add("process.arguments", psi.Arguments)
            Throw cex
        Catch ex As Exception
            Throw New CERPException(0, "Beim Versuch, eine XSL-FO-Datei in ein PDF-Dokument zu konvertieren, ist ein Fehler aufgetreten. Die Konvertierung konnte nicht durchgeführt werden.", ex, False)
        End Try

    End Function
End Class

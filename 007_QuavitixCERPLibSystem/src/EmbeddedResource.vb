Imports System.Resources
Imports System.IO
Public Class EmbeddedResource

  ''' <summary>
  ''' Never throws. On any failure it returns an RTF document holding the error text, so the result
  ''' can always be loaded as RTF.
  ''' </summary>
  Public Shared Function GetRtfResource(ByVal name As String) As String

    Try

      ' get this application's assembly
      Dim assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()

      ' load an embedded resource using the specific name of this assembly
      Using stream As StreamReader = New StreamReader(assembly.GetManifestResourceStream(name))

        ' the contents of the embedded resource
        Dim result As String = stream.ReadToEnd

        Return result
      End Using

    Catch ex As Exception

      ' The RichTextBox only turns the plain error text into valid RTF.
      Dim rtf As RichTextBox = New RichTextBox
      rtf.Text = "<Fehler bei Ermittlung der Resource '" + name + "'>" + vbCrLf + ex.Message
      Dim result As String = rtf.Rtf
      rtf.Dispose()
      Return result

    End Try
  End Function
End Class

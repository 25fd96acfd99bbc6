''' <summary>
''' Builds the complete LODAS import text from section objects. The constructor stores them and
''' calls SetData once. SetData concatenates the Allgemein, Satzbeschreibung, Stammdaten and
''' Bewegungsdaten outputs in that order into ResultString. WriteFile saves that string and can open
''' the file afterwards.
''' </summary>
Public Class DatevLodas


    Private m_Allgemein As Allgemein
    Private m_Satzbeschreibung As Satzbeschreibung
    Private m_Entfernen As Entfernen
    Private m_Stammdaten As Stammdaten
    Private m_Bewegungsdaten As Bewegungsdaten
    Private m_Hinweisdaten As Hinweisdaten

    Public Property ResultString As String

    Sub New(allgemein As Allgemein,
            satzbeschreibung As Satzbeschreibung,
            stammdaten As Stammdaten,
            bewegungsdaten As Bewegungsdaten,
            Optional entfernen As Entfernen = Nothing,
            Optional hinweisdaten As Hinweisdaten = Nothing)

        Me.m_Allgemein = allgemein
        Me.m_Satzbeschreibung = satzbeschreibung
        Me.m_Stammdaten = stammdaten
        Me.m_Bewegungsdaten = bewegungsdaten
        Me.m_Entfernen = entfernen
        Me.m_Hinweisdaten = hinweisdaten
        ' ResultString is built only here. Changing a section object after construction does not
        ' change the text that WriteFile writes.
        SetData()
    End Sub

    Private Sub SetData()
        ' Allgemein and Satzbeschreibung are not checked for Nothing, so they are required. Each
        ' section already ends with CRLF, so the extra CRLF leaves a blank line between sections.
        Me.ResultString = Me.m_Allgemein.GetResult + vbCrLf
        Me.ResultString += Me.m_Satzbeschreibung.GetResult + vbCrLf
        If Me.m_Stammdaten IsNot Nothing Then
            Me.ResultString += Me.m_Stammdaten.GetResult + vbCrLf
        End If
        If Me.m_Bewegungsdaten IsNot Nothing Then
            Me.ResultString += Me.m_Bewegungsdaten.GetResult + vbCrLf
        End If
    End Sub

    Public Sub WriteFile(filepath As String, Optional openFile As Boolean = True)
        ' The second argument is append=False, so an existing file is replaced, not extended.
        ' The system default encoding is used, so umlauts are kept.
        Dim sw = My.Computer.FileSystem.OpenTextFileWriter(filepath, False, System.Text.Encoding.Default)
        sw.WriteLine(ResultString)
        sw.Close()
        If openFile Then
            ' Starting a process with a file path opens it in the program associated with its
            ' extension.
            System.Diagnostics.Process.Start(filepath)
        End If
    End Sub


End Class

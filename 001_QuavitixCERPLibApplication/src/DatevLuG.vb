' Builds a semicolon-separated payroll export text from a list of DatevLuGRow entries, returned as
' a string or written to one or two ASCII files. ExecuteAsFile decides whether a header line is
' needed, ExecuteInternalFileWriter appends to the file, and ExecuteInternal builds the text.
' ExecuteInternal first merges rows of the requested type into LohnZeilenInternal and then formats
' each merged row as one line. The constructor must run first because it validates the header
' numbers and calls SetRowType on every row, and the merge and output steps filter on RowType.
Imports Quavitix.CERP.LibSystem

Public Class DatevLuG
    Public Property Beraternummer As Integer
    Public Property Mandantennummer As Integer
    Public Property Abrechnungsdatum As Date
    Public Property PersonalNrIstBetrieblich As Boolean
    Public Property LohnZeilen As List(Of DatevLuGRow)
    ''' <summary>
    ''' Rebuilt on every ExecuteInternal call, so it holds the merged rows of the most recent export
    ''' only.
    ''' </summary>
    Public Property LohnZeilenInternal As List(Of DatevLuGRow)

    Private DateveDelimiter As String = ";"
    Private DatevNewLine As String = vbNewLine


    Public Enum ExportTypes
        ONLY_CALENDAR = 0
        ONLY_MONTH = 1
        BOTH = 2
        BOTH_SEPARATE_FILES = 3
    End Enum

    Public Sub New(ByVal beraternummer As Integer, ByVal mandantennummer As Integer, ByVal abrechnungsdatum As Date, ByVal personalNrIstBetrieblich As Boolean, ByVal lohnZeilen As List(Of DatevLuGRow))
        ' Both checks throw before any field is set, so an out-of-range number never yields a
        ' half-built object.
        If beraternummer >= 1000 And beraternummer <= 9999999 Then
            Me.Beraternummer = beraternummer
        Else
            Throw New LibSystem.CERPException(LibSystem.CERPException.ERROR_NUMBERS.UNDEFINED_ERROR_OR_EXCEPTION, "Die Beraternummer befindet sich nicht im gültigen Wertebereich 1000-9999999", Nothing, False)
        End If

        If mandantennummer >= 1 And mandantennummer <= 99999 Then
            Me.Mandantennummer = mandantennummer
        Else
            Throw New LibSystem.CERPException(LibSystem.CERPException.ERROR_NUMBERS.UNDEFINED_ERROR_OR_EXCEPTION, "Die Mandantennummer befindet sich nicht im gültigen Wertebereich 1-99999", Nothing, False)
        End If

        Me.Abrechnungsdatum = abrechnungsdatum
        Me.PersonalNrIstBetrieblich = personalNrIstBetrieblich
        ' A Nothing list fails here with a NullReferenceException; the list object itself is
        ' stored, not rebuilt.
        For Each lohnZeile In lohnZeilen
            lohnZeile.SetRowType()
        Next
        Me.LohnZeilen = lohnZeilen
    End Sub

    Public Function ExecuteAsString(ByVal datevRowType As DatevLuGRow.DatevRowTypes) As String
        ' Passing False always puts the header line in front of the rows.
        Return ExecuteInternal(False, datevRowType)
    End Function

    Public Sub ExecuteAsFile(ByVal filePath As String, ByVal exportType As ExportTypes)
        Dim appendToExistingFile As Boolean = False

        ' A first line containing both ';' and '/' is taken to be an existing header (it holds the
        ' MM/yyyy period), so no second header is written; any other existing file still gets a
        ' header appended.
        If IO.File.Exists(filePath) = False Then
            IO.File.Create(filePath).Close()
        Else
            Dim r As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(filePath)
            Dim firstLine = r.ReadLine()
            If firstLine IsNot Nothing AndAlso firstLine.Contains(DateveDelimiter) = True AndAlso firstLine.Contains("/") = True Then
                appendToExistingFile = True
            End If
            r.Close()
        End If

        Select Case exportType
            Case ExportTypes.ONLY_CALENDAR
                ExecuteInternalFileWriter(filePath, appendToExistingFile, DatevLuGRow.DatevRowTypes.calendar)
            Case ExportTypes.ONLY_MONTH
                ExecuteInternalFileWriter(filePath, appendToExistingFile, DatevLuGRow.DatevRowTypes.month)

            Case ExportTypes.BOTH
                ExecuteInternalFileWriter(filePath, appendToExistingFile, DatevLuGRow.DatevRowTypes.calendar)
                ' The calendar block has already written or skipped the header, so the month block
                ' is always appended without one.
                ExecuteInternalFileWriter(filePath, True, DatevLuGRow.DatevRowTypes.month)

            Case ExportTypes.BOTH_SEPARATE_FILES
                Dim filePathCalendar As String = filePath
                Dim fiFilepathCal As New IO.FileInfo(filePath)
                ' For "lohn.txt" the targets are "lohn_Kalender.txt" and "lohn_Monat.txt" in the
                ' same directory; both are deleted first and get their own header.
                filePathCalendar = fiFilepathCal.DirectoryName & "/" & IO.Path.GetFileNameWithoutExtension(fiFilepathCal.Name) & "_Kalender" & fiFilepathCal.Extension
                IO.File.Delete(filePathCalendar)
                ExecuteInternalFileWriter(filePathCalendar, False, DatevLuGRow.DatevRowTypes.calendar)

                Dim filePathMonth As String = filePath
                filePathMonth = fiFilepathCal.DirectoryName & "/" & IO.Path.GetFileNameWithoutExtension(fiFilepathCal.Name) & "_Monat" & fiFilepathCal.Extension
                IO.File.Delete(filePathMonth)
                ExecuteInternalFileWriter(filePathMonth, False, DatevLuGRow.DatevRowTypes.month)
        End Select
    End Sub

    Private Sub ExecuteInternalFileWriter(ByVal filepath As String, ByVal appendToExistingFile As Boolean, ByVal datevRowType As DatevLuGRow.DatevRowTypes)
        ' Always opens in append mode; appendToExistingFile only decides whether ExecuteInternal
        ' emits the header.
        Dim w As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(filepath, True, System.Text.Encoding.ASCII)
        Try
            ' WriteLine supplies the closing line break that ExecuteInternal trims, so a later
            ' append starts on a fresh line.
            w.WriteLine(ExecuteInternal(appendToExistingFile, datevRowType))
        Finally
            w.Close()
        End Try
    End Sub

    Private Function ExecuteInternal(ByVal appendToExistingFile As Boolean, ByVal datevRowType As DatevLuGRow.DatevRowTypes) As String
        Dim datevString As String = ""

        If appendToExistingFile = False Then
            ' "/" in a .NET format string is the culture's date separator, so under a German
            ' culture the period comes out with "." and the Replace turns it back into "/".
            datevString = Me.Beraternummer & DateveDelimiter & CStr(Me.Mandantennummer) & DateveDelimiter & Me.Abrechnungsdatum.ToString("MM/yyyy").Replace(".", "/")
            If Me.PersonalNrIstBetrieblich = True Then datevString &= DateveDelimiter & "x"
            datevString &= Me.DatevNewLine
        End If

        Me.LohnZeilenInternal = New List(Of DatevLuGRow)
        Dim personalTagLohnartList As New List(Of PersonalTagLohnart)
        Dim personalLohnartList As List(Of PersonalLohnart)

        'Prepare calendar data to merge
        If datevRowType = DatevLuGRow.DatevRowTypes.calendar Then
            For Each lohnZeile In Me.LohnZeilen
                If lohnZeile.RowType <> DatevLuGRow.DatevRowTypes.calendar Then Continue For
                ' Calendar rows are merged by day of month, wage type and personnel number.
                Dim personalTagLohnart As New PersonalTagLohnart(lohnZeile.Kalendertag.Day, lohnZeile.Lohnartennummer, lohnZeile.Personalnummer)
                Dim exists As Boolean = False
                For Each ptl In personalTagLohnartList
                    If ptl.Tag = personalTagLohnart.Tag And ptl.Lohnart = personalTagLohnart.Lohnart And ptl.PersonalNummer = personalTagLohnart.PersonalNummer Then exists = True Else Continue For
                Next
                If exists = True Then
                    Dim index As Integer = 0
                    Dim row As Integer = 0
                    For Each ptl In Me.LohnZeilenInternal
                        ' No loop exit, so the last matching row is the one used; the key list and
                        ' LohnZeilenInternal grow together, so a match always exists here.
                        If ptl.Kalendertag.Day = personalTagLohnart.Tag And ptl.Lohnartennummer = personalTagLohnart.Lohnart And ptl.Personalnummer = personalTagLohnart.PersonalNummer Then index = row ' Die Zeile finden, in der dieser Eintrag bereits vorhanden ist
                        row += 1
                    Next
                    Dim x = Me.LohnZeilenInternal(index)
                    ' Only the hours are summed, and the other fields stay those of the first row.
                    ' Example: rows for personnel 12, day 5, wage type "100" with 3 and 4.5 hours
                    ' give one row with 7.5 hours.
                    x.Stundenanzahl += lohnZeile.Stundenanzahl
                    Me.LohnZeilenInternal.RemoveAt(index)
                    Me.LohnZeilenInternal.Insert(index, x)
                Else
                    Me.LohnZeilenInternal.Add(lohnZeile.Copy)
                    personalTagLohnartList.Add(personalTagLohnart)
                End If

            Next
        End If

        personalLohnartList = New List(Of PersonalLohnart)
        'Prepare month data to merge
        If datevRowType = DatevLuGRow.DatevRowTypes.month Then
            For Each lohnZeile In Me.LohnZeilen
                ' Zero values are dropped before the type check, so they neither create nor change
                ' a merged row.
                If lohnZeile.Wert = 0 Then Continue For ' Monatswerte ist 0 -> der Eintrag kann übersprungen werden
                If lohnZeile.RowType <> DatevLuGRow.DatevRowTypes.month Then Continue For
                ' Month rows are merged by wage type and personnel number only, summing Wert; two
                ' rows with 100 and 50 become one row with 150.
                Dim personalLohnart As New PersonalLohnart(lohnZeile.Lohnartennummer, lohnZeile.Personalnummer)
                Dim exists As Boolean = False
                For Each pl In personalLohnartList
                    If pl.Lohnart = personalLohnart.Lohnart And pl.PersonalNummer = personalLohnart.PersonalNummer Then exists = True Else Continue For
                Next
                If exists = True Then
                    Dim index As Integer = 0
                    Dim row As Integer = 0
                    For Each pl In Me.LohnZeilenInternal
                        If pl.Lohnartennummer = personalLohnart.Lohnart And pl.Personalnummer = personalLohnart.PersonalNummer Then index = row ' Die Zeile finden, in der dieser Eintrag bereits vorhanden ist
                        row += 1
                    Next
                    Dim x = Me.LohnZeilenInternal(index)
                    x.Wert += lohnZeile.Wert
                    Me.LohnZeilenInternal.RemoveAt(index)
                    Me.LohnZeilenInternal.Insert(index, x)
                Else
                    Me.LohnZeilenInternal.Add(lohnZeile.Copy)
                    personalLohnartList.Add(personalLohnart)
                End If
            Next
        End If

        'In die lo Liste liegt nun das, was für den Export verwendet werden kann und was der Anforderung entspricht.
        For Each lohnZeile In Me.LohnZeilenInternal

            ' Rows whose wage type is "x" are never exported. Each line has 11 fields:
            ' Personalnummer; day; absence key; wage type; hours; days; value; factor; wage
            ' change; cost centre; cost unit.
            If lohnZeile.RowType = datevRowType And lohnZeile.Lohnartennummer.Equals("x") = False Then

                datevString &= CStr(lohnZeile.Personalnummer) & Me.DateveDelimiter

                If lohnZeile.RowType = DatevLuGRow.DatevRowTypes.month Then
                    datevString &= Me.DateveDelimiter ' Die Stelle für die Tageszahl freilassen
                Else
                    datevString &= lohnZeile.Kalendertag.Day.ToString & Me.DateveDelimiter
                End If

                If lohnZeile.Ausfallschlüssel IsNot Nothing Then datevString &= lohnZeile.Ausfallschlüssel.Ausfallschlüssel

                datevString &= Me.DateveDelimiter ' ist immer -> Ausfallschlüssel ausgefüllt oder nicht
                datevString &= lohnZeile.Lohnartennummer & Me.DateveDelimiter

                If lohnZeile.RowType = DatevLuGRow.DatevRowTypes.month Then
                    datevString &= "" ' bei Monat immer leer
                Else
                    ' Zero amounts leave the field empty instead of writing 0, and the delimiter
                    ' that follows keeps the column positions.
                    If lohnZeile.Stundenanzahl <> 0 Then
                        datevString &= Conv.ToDecimal(lohnZeile.Stundenanzahl, 0D, 2).ToString
                    End If
                End If
                datevString &= Me.DateveDelimiter

                If lohnZeile.RowType = DatevLuGRow.DatevRowTypes.month Then
                    datevString &= "" ' bei Monat immer leer
                Else
                    If lohnZeile.Tagesanzahl <> 0 Then
                        datevString &= Conv.ToDecimal(lohnZeile.Tagesanzahl, 0D, 2).ToString
                    End If
                End If

                datevString &= Me.DateveDelimiter

                If lohnZeile.Wert <> 0 Then
                    datevString &= Conv.ToDecimal(lohnZeile.Wert, 2, 2).ToString
                End If

                datevString &= Me.DateveDelimiter

                If lohnZeile.AbweichenderFaktor <> 0 Then
                    datevString &= Conv.ToDecimal(lohnZeile.AbweichenderFaktor, 0D, 2).ToString
                End If

                datevString &= Me.DateveDelimiter

                If lohnZeile.AbweichendeLohnveränderung <> 0 Then
                    datevString &= Conv.ToDecimal(lohnZeile.AbweichendeLohnveränderung, 0D, 2).ToString
                End If

                datevString &= Me.DateveDelimiter

                datevString &= lohnZeile.Kostenstellennummer & Me.DateveDelimiter
                datevString &= lohnZeile.Kostenträger
                datevString &= Me.DatevNewLine
            End If
        Next

        Dim newLineChars() As Char = Me.DatevNewLine.ToCharArray
        ' Strips every trailing CR and LF, so the text never ends with a line break; the header
        ' line also loses its break when no row follows.
        datevString = datevString.TrimEnd(newLineChars)
        Return datevString
    End Function

    ''' <summary>
    ''' Keys of calendar rows already merged, kept in the same order as they were added to
    ''' LohnZeilenInternal.
    ''' </summary>
    Private Class PersonalTagLohnart
        Public Property Tag As Integer
        Public Property Lohnart As String = ""
        Public Property PersonalNummer As Integer

        Public Sub New(ByVal tagValue As Integer, ByVal lohnartValue As String, ByVal personalNummerValue As Integer)
            Me.Tag = tagValue
            Me.Lohnart = lohnartValue
            Me.PersonalNummer = personalNummerValue
        End Sub
    End Class

    ''' <summary>
    ''' Keys of month rows already merged, compared on wage type and personnel number.
    ''' </summary>
    Private Class PersonalLohnart
        Public Property PersonalNummer As Integer
        Public Property Lohnart As String = ""

        Public Sub New(ByVal lohnartValue As String, ByVal personalNummerValue As Integer)
            Me.Lohnart = lohnartValue
            Me.PersonalNummer = personalNummerValue
        End Sub
    End Class
End Class

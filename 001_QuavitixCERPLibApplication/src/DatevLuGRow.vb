' Holds one payroll row for an employee and a calendar day, and checks its fields while it is
' built. The constructor range-checks the number, the hours, the day count and the two codes,
' wraps the raw key string in a DatevLuGAusfallschluessel resolved against the supplied DataRows,
' and derives RowType. It then runs CheckPlausibility. The plausibility helpers either blank the
' fields that a key forbids, when CorrectInconsistency is set, or throw CERPException naming the
' date. Assigning Ausfallschlüssel at any later time re-derives RowType, so the key and the row
' type stay in step.
Imports Quavitix.CERP.LibSystem

Public Class DatevLuGRow
    Public Enum DatevRowTypes
        calendar
        month
    End Enum
    Public Property Personalnummer As Integer
    Public Property Kalendertag As Date
    ''' <summary>
    ''' The setter recomputes RowType on every assignment, including the one made in the
    ''' constructor.
    ''' </summary>
    Public Property Ausfallschlüssel As DatevLuGAusfallschluessel
        Get
            Return m_Ausfallschlüssel
        End Get
        Set(value As DatevLuGAusfallschluessel)
            m_Ausfallschlüssel = value
            SetRowType()

        End Set
    End Property
    Private Property m_Ausfallschlüssel As DatevLuGAusfallschluessel
    Public Property Lohnartennummer As String
    Public Property Stundenanzahl As Double
    Public Property Tagesanzahl As Double
    Public Property Wert As Double
    Public Property AbweichenderFaktor As Double
    Public Property AbweichendeLohnveränderung As Double
    Public Property Kostenstellennummer As String
    Public Property Kostenträger As String
    Public Property IsWorkingDay As Boolean
    Public Property RowType As DatevRowTypes

    ''' <summary>
    ''' When True, the plausibility helpers clear forbidden fields instead of throwing. The
    ''' constructor assigns it first so that every later check sees it.
    ''' </summary>
    Public Property CorrectInconsistency As Boolean = False

    Sub New()

    End Sub


    Sub New(personalnummer As Integer, kalendertag As Date, ausfallschlüssel As String, Lohnartennummer As String, stundenanzahl As Double, tagesanzahl As Double, wert As Double, abweichenderfaktor As Double, abweichendeLohnveränderung As Double, kostenstellennnummer As String, kostenträger As String, isWorkingDay As Boolean, ausfallschluesselDatevList As DataRow(), Optional correctInconsistency As Boolean = False)

        Me.CorrectInconsistency = correctInconsistency
        Me.IsWorkingDay = isWorkingDay

        ' The bounds are inclusive: 1 and 99999 pass, while 0 or 100000 throw.
        If personalnummer >= 1 And personalnummer <= 99999 Then
            Me.Personalnummer = personalnummer
        Else
            Throw New CERPException(0, "Die übergebene Personalnummer befindet sich nicht im gültigen Wertebereich 1-99999", Nothing, False)
        End If

        Me.Kalendertag = kalendertag
        Me.Ausfallschlüssel = New DatevLuGAusfallschluessel(ausfallschlüssel, ausfallschluesselDatevList)
        Me.Lohnartennummer = Lohnartennummer

        ' Hours pass when their magnitude is 0.01–24, so -8 is accepted. Any value, including 0,
        ' is kept when the key has a nonzero Unterbrechnungstatbestand. And binds tighter than Or,
        ' so the two range tests form one condition.
        If Math.Abs(stundenanzahl) >= 0.01 And Math.Abs(stundenanzahl) <= 24 Or Me.Ausfallschlüssel.Unterbrechnungstatbestand <> 0 Then
            Me.Stundenanzahl = stundenanzahl
        Else
            If correctInconsistency Then
                stundenanzahl = 0
            Else
                Throw New CERPException(0, "Die übergebene Stundenzahl befindet sich nicht im gültigen Wertebereich 0,01-24,00", Nothing, False)
            End If
        End If

        ' A value outside 0.01–1, such as 2 or 0, is dropped without an error, which leaves
        ' Tagesanzahl at its default of 0.
        If tagesanzahl >= 0.01 And tagesanzahl <= 1 Then
            Me.Tagesanzahl = tagesanzahl
        End If

        Me.Wert = wert
        Me.AbweichenderFaktor = abweichenderfaktor
        Me.AbweichendeLohnveränderung = abweichendeLohnveränderung

        ' Both codes must be non-Nothing strings of at most eight characters. Exactly eight
        ' passes, and nine throws.
        If Not kostenstellennnummer.Length > 8 Then
            Me.Kostenstellennummer = kostenstellennnummer
        Else
            Throw New CERPException(0, "Die übergebene Kostenstellennummer ist zu lang", Nothing, False)
        End If

        If Not kostenträger.Length > 8 Then
            Me.Kostenträger = kostenträger
        Else
            Throw New CERPException(0, "Der Übergebene Kostenträger ist zu lang", Nothing, False)
        End If

        ' This runs again before CheckPlausibility, which reads RowType.
        SetRowType()

        CheckPlausibility()

    End Sub

    Private Function CheckPlausibility() As Boolean
        Dim valid As Boolean = True
        ' For interruption keys on working days, only hours and days may remain besides the key
        ' and the date. On other days, only the key and the date may remain.
        If Ausfallschlüssel.Unterbrechnungstatbestand <> 0 Then
            If IsWorkingDay Then
                valid = IsOnlyAusfallschlüsselAndKalendertagAndStundenAndTage()
            Else
                valid = IsOnlyAusfallschlüsselAndKalendertag()
            End If
        End If

        ' Keys that reduce fixed pay by hours allow hours but no day count or other values.
        If Ausfallschlüssel.Festbezugskürzung = DatevLuGAusfallschluessel.Festbezugskürzungen.NachStunden Then
            valid = IsOnlyAusfallschlüsselAndKalendertagAndStunden()
        End If

        valid = IsUrlaubCorrectTagesanzahl()

        valid = IsSicknessCorrect()

        If RowType = DatevRowTypes.calendar Then
            If Ausfallschlüssel.Equals("") Then valid = False

        End If

        Return valid


    End Function


    ''' <summary>
    ''' A field counts as filled when it is non-empty text or a positive number, so negative amounts
    ''' pass unchanged. With correction on, every field is reset to empty or zero; otherwise the
    ''' method throws.
    ''' </summary>
    Function IsOnlyAusfallschlüsselAndKalendertag() As Boolean

        Dim valid As Boolean = True

        If Lohnartennummer <> "" Or Stundenanzahl > 0 Or Tagesanzahl > 0 Or Wert > 0 Or AbweichenderFaktor > 0 Or AbweichendeLohnveränderung > 0 Or Kostenstellennummer <> "" Or Kostenträger <> "" Then

            If CorrectInconsistency Then
                Lohnartennummer = ""
                Stundenanzahl = 0
                Tagesanzahl = 0
                Wert = 0
                AbweichenderFaktor = 0
                AbweichendeLohnveränderung = 0
                Kostenstellennummer = ""
                Kostenträger = ""

            Else
                valid = False
                Throw New CERPException(0, "Es sind Datenfelder befüllt, die keine Werte enthalten dürfen (" & Kalendertag & ")", Nothing, False)
            End If

        End If

        Return valid
    End Function

    Function IsOnlyAusfallschlüsselAndKalendertagAndStunden() As Boolean
        Dim valid As Boolean = True

        If Lohnartennummer <> "" Or Wert > 0 Or Tagesanzahl > 0 Or AbweichenderFaktor > 0 Or AbweichendeLohnveränderung > 0 Or Kostenstellennummer <> "" Or Kostenträger <> "" Then
            If CorrectInconsistency Then
                Lohnartennummer = ""
                Wert = 0
                Tagesanzahl = 0
                AbweichenderFaktor = 0
                AbweichendeLohnveränderung = 0
                Kostenstellennummer = ""
                Kostenträger = ""
            Else
                valid = False
                Throw New CERPException(0, "Es sind Datenfelder befüllt, die keine Werte enthalten dürfen (" & Kalendertag & ")", Nothing, False)
            End If

        End If

        Return valid

    End Function
    ''' <summary>
    ''' Hours may remain here. The correction path forces Tagesanzahl to 1. The follow-up test
    ''' cannot be bypassed by CorrectInconsistency, so a row with no forbidden field but Tagesanzahl
    ''' 0.5 still throws.
    ''' </summary>
    Function IsOnlyAusfallschlüsselAndKalendertagAndStundenAndTage() As Boolean
        Dim valid As Boolean = True

        If Lohnartennummer <> "" Or Wert > 0 Or AbweichenderFaktor > 0 Or AbweichendeLohnveränderung > 0 Or Kostenstellennummer <> "" Or Kostenträger <> "" Then
            If CorrectInconsistency Then
                Lohnartennummer = ""
                Wert = 0
                AbweichenderFaktor = 0
                AbweichendeLohnveränderung = 0
                Kostenstellennummer = ""
                Kostenträger = ""
                Tagesanzahl = 1

            Else
                valid = False
                Throw New CERPException(0, "Es sind Datenfelder befüllt, die keine Werte enthalten dürfen (" & Kalendertag & ")", Nothing, False)
            End If


        End If

        If Not Tagesanzahl = 1 Then
            valid = False
            Throw New CERPException(0, "Die angegebene Tagesanzahl ist nicht korrekt (" & Kalendertag & ")", Nothing, False)
        End If

        Return valid

    End Function

    Private Function IsUrlaubCorrectTagesanzahl() As Boolean
        Dim valid As Boolean = True
        If Ausfallschlüssel.IstUrlaub Then

            ' Vacation allows only a full or a half day. A value of 1 or 0.5 passes, and 0, for
            ' example from a dropped out-of-range input, throws.
            If Not Tagesanzahl = 1 And Not Tagesanzahl = 0.5 Then
                valid = False
                Throw New CERPException(0, "Die angegebene Tagesanzahl ist nicht korrekt (" & Kalendertag & ")", Nothing, False)

            End If

        End If

        Return valid

    End Function
    Private Function IsSicknessCorrect() As Boolean
        Dim valid As Boolean = True

        If Ausfallschlüssel.IstKrankheit Then

            ' Sickness on a non-working day must carry only the key and the date. On working days
            ' no extra restriction applies here.
            If Not IsWorkingDay Then
                valid = IsOnlyAusfallschlüsselAndKalendertag()
            End If

        End If
        Return valid

    End Function

    ''' <summary>
    ''' This is a shallow copy, so the clone shares the same Ausfallschlüssel object as the
    ''' original.
    ''' </summary>
    Friend Function Copy() As DatevLuGRow
        Return CType(MemberwiseClone(), DatevLuGRow)
    End Function

    Sub SetRowType()
        ' An empty key string marks a month row and any other string a calendar row. A row without
        ' a key object is also treated as a month row.
        If Ausfallschlüssel IsNot Nothing Then


            If Ausfallschlüssel.Ausfallschlüssel.Equals("") Then
                RowType = DatevRowTypes.month
            Else
                RowType = DatevRowTypes.calendar
            End If
        Else
            RowType = DatevRowTypes.month
        End If
    End Sub
End Class

''' <summary>
''' Ein Mitglied einer Aktivität (Besitzer, Betreff, Empfänger, Teilnehmer ...).
''' </summary>
Public Class ActivityMember

    Public Enum ConfirmationStates
        [New] = 0
        Confirmed = 1
    End Enum

    Public Property ObjectID As Integer
    Public Property ObjectType As String = ""
    Public Property MemberType As Activity.ActivityMemberTypes
    Public Property MemberGuid As Guid
    Public Property MemberName As String = ""
    Public Property ObjectMail As String = ""
    Public Property ConfirmationState As ConfirmationStates = ConfirmationStates.New
    Public Property ConfirmationDate As Object = DBNull.Value

    ''' <summary>
    ''' Schlüssel in der Mitgliederliste: Mitgliedstyp, Objekt und (bei Adressen ohne Objekt) die Adresse.
    ''' </summary>
    Public ReadOnly Property Key As String
        Get
            Return CInt(Me.MemberType).ToString & "|" & Me.ObjectType & "|" & Me.ObjectID.ToString & "|" & Me.ObjectMail
        End Get
    End Property

End Class

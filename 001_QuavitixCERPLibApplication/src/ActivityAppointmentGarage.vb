' Implements a garage appointment that reuses all of ActivityAppointment's member types, location
' handling and printing. Only the reported type, the display name and the window it opens change.
' Both constructors pass straight to the base, so a new instance still gets the default location
' and a loaded one reads its row.
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibDatabase.Tables
Imports Quavitix.CERP.LibDatabase.TagHandler
Imports Quavitix.CERP.LibSystem

''' -------------------------------------------------------------------
''' <summary>
''' Public Class ActivityAppointmentGarage
''' </summary>
''' -------------------------------------------------------------------
Public Class ActivityAppointmentGarage
    Inherits ActivityAppointment

    Public Overrides ReadOnly Property ActivityType() As Activity.ActivityTypes
        Get
            Return ActivityTypes.AppointmentGarage
        End Get
    End Property

    Public Overrides ReadOnly Property ActivityTypeName() As String
        Get
            Return My.Resources.GlobalStrings.garage_appointment
        End Get
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal id As Integer, ByVal row_activity As DataRow)
        MyBase.New(id, row_activity)
    End Sub

    ''' <summary>
    ''' Opens the garage-specific window in place of the plain appointment window.
    ''' </summary>
    Protected Overrides Function CreateActivityWindow() As WinActivity
        Return New WinActivityAppointmentGarage()
    End Function

End Class

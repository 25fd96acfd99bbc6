' Shows a topmost popup calendar with a drop shadow for picking dates. The caller sets and reads
' the selection through Value. A click on the day area, or on the link that selects today, closes
' the form with OK, while losing activation closes it and reports Cancel unless a result was
' already set. The flag m_changedetectiondisabled keeps a click from closing the form while Value
' is being assigned.
Namespace TORNEVEL.LibControls
Public Class WinFloatingCalendar
    Implements CERP.LibSystem.IAppearanceCustom

    Private Const CsDropshadow As Integer = &H20000
    Private Const WsExTopmost As Integer = &H8
    Private Const WsPopup As Integer = &H80000000

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer. 
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Set All Fonts / Colors / Images
        Quavitix.CERP.LibSystem.CERPAppearance.Set(Me, False)
        ' Lets the form receive key events before its child controls do.
        Me.KeyPreview = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim ResultParams As System.Windows.Forms.CreateParams
            ResultParams = MyBase.CreateParams
            ResultParams.ClassStyle = ResultParams.ClassStyle Or CsDropshadow
            ResultParams.Style = ResultParams.Style Or WsPopup : ResultParams.ExStyle = ResultParams.ExStyle Or WsExTopmost
            Return ResultParams
        End Get
    End Property

    ''' <summary>
    ''' True only during the Value setter; Calendar_Click ignores clicks while it is set.
    ''' </summary>
    Protected m_changedetectiondisabled As Boolean = False

    Public Property Value() As DateTime()
        Get
            Return Calendar.SelectedDates
        End Get
        Set(ByVal Value As DateTime())
            m_changedetectiondisabled = True
            Calendar.SelectedDates = Value
            m_changedetectiondisabled = False
        End Set
    End Property

    ''' <summary>
    ''' Returns defaultvalue only when obj is DBNull. For example, IsNull(DBNull.Value, 0) gives 0,
    ''' while Nothing or any other value comes back unchanged.
    ''' </summary>
    Protected Function IsNull(ByVal obj As Object, ByVal defaultvalue As Object) As Object
        If IsDBNull(obj) = True Then
            Return defaultvalue
        Else
            Return obj
        End If
    End Function

    Private Sub Calendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendar.Click
        ' Only a click on the day area counts as a choice; clicks elsewhere on the calendar leave
        ' the form open.
        If Calendar.HitTest = Janus.Windows.Schedule.CalendarHitTest.CalendarArea Then
            If m_changedetectiondisabled = True Then Exit Sub
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Replaces the whole selection with a single entry, today's date.
        Calendar.SelectedDates = New DateTime() {DateTime.Today}
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ' Fenster schließen, falls es den Fokus verliert
    Private Sub WinFloatingCalendar_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Keeps an OK already set by a click or by the today link; any other closing through loss
        ' of focus is reported as Cancel.
        If DialogResult = System.Windows.Forms.DialogResult.None Then DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements CERP.LibSystem.IAppearanceCustom.OnSetAppearance

    End Sub
    Public Sub OnSetAppearanceFinished() Implements CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub

End Class
End Namespace

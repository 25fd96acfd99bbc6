' Two-way bindable-looking calendar combo: it stores table and column names as plain strings,
' empty by default, and sets nothing else beyond the base Janus control.
Namespace CERP.LibControls
Public Class DBCalendarCombo
    Inherits Janus.Windows.CalendarCombo.CalendarCombo

    ''' <summary>
    ''' Kept exactly as assigned, with no checks; the getters return whatever was last set.
    ''' </summary>
    Protected m_datatable As String = ""
    Protected m_datacolumn As String = ""

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property DataTable() As String
        Get
            Return m_datatable
        End Get
        Set(ByVal value As String)
            m_datatable = value
        End Set
    End Property

    Public Property DataColumn() As String
        Get
            Return m_datacolumn
        End Get
        Set(ByVal value As String)
            m_datacolumn = value
        End Set
    End Property

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'DBCalendarCombo
        '
        Me.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace

' Janus check box that carries table and column names as strings and takes part in the CERP
' appearance scheme through IAppearanceCustom. Styling is handed to
' CERPAppearance.SetAppearance4Object, passing the control itself.
Imports Quavitix.CERP.LibSystem
Namespace CERP.LibControls
Public Class DBCheckBox
    Inherits Janus.Windows.EditControls.UICheckBox
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    ''' <summary>
    ''' Both names start empty and are stored as given, with no validation.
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
        'DBCheckBox
        '
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The optional bDontStyle argument is not read; styling always runs when this is called.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
        Call CERPAppearance.SetAppearance4Object(Me)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub
End Class
End Namespace

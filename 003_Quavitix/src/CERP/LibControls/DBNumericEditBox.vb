' Numeric counterpart of the data edit box. It stores data table and column names, sets the same
' visual style value at construction, and moves the caret to the end of the text on entry.
Namespace CERP.LibControls
Public Class DBNumericEditBox
    Inherits Janus.Windows.GridEX.EditControls.NumericEditBox
#Region " Properties "
    Protected m_datatable As String = ""
    Public Property DataTable() As String
        Get
            Return m_datatable
        End Get
        Set(ByVal Value As String)
            m_datatable = Value
        End Set
    End Property

    Protected m_datacolumn As String = ""
    Public Property DataColumn() As String
        Get
            Return m_datacolumn
        End Get
        Set(ByVal Value As String)
            m_datacolumn = Value
        End Set
    End Property
#End Region

    Public Sub New()
        MyBase.New()

        Me.VisualStyle = CType(6, Janus.Windows.GridEX.VisualStyle)
    End Sub

#Region " Events "
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)

        ' The text length is used as both start and length; for "12.5" both are 4, so the caret
        ' sits after the last digit, ready to append.
        Dim iTextLength As Int32 = Me.Text.Length
        Me.Select(iTextLength, iTextLength)
    End Sub
#End Region

#Region " Dispose and Visuals "
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace

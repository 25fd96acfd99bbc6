' Wraps an edit box with stored data table and column names and a visual style set at
' construction. Whenever the control is entered, the caret moves behind the existing text.
Namespace CERP.LibControls
Public Class DBEditBox
    Inherits Janus.Windows.GridEX.EditControls.EditBox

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

        ' Applied once in the constructor; since it is an ordinary property, a form can still set
        ' a different style later.
        Me.VisualStyle = CType(6, Janus.Windows.GridEX.VisualStyle)

    End Sub

#Region " Events "
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)

        ' Both arguments are the text length: for "abc" the selection starts at 3 and nothing lies
        ' beyond it, so the caret lands after the last character.
        Dim iTextLength As Int32 = Me.Text.Length
        Me.Select(iTextLength, iTextLength)
    End Sub
#End Region

#Region " Dispose and Visuals "
    ''' <summary>
    ''' Bindings are cleared before base disposal, as in the combo box.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Me.DataBindings.Clear()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace

' Floating editor form, created as a topmost popup window with a drop shadow, styled by the shared
' appearance routine when built, and on load placing the caret after any existing text.
Imports Janus.Windows.GridEX.EditControls

Namespace CERP.LibControls
Public Class WinFloatingTextBox
    Implements LibSystem.IAppearanceCustom

    Private Const CsDropshadow As Int32 = &H20000
    Private Const WsExTopmost As Integer = &H8I
    Private Const WsPopup As Integer = &H80000000

    ''' <summary>
    ''' Adds the Win32 drop-shadow class style, popup style and topmost extended style to whatever
    ''' the base form requests.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CsDropshadow
            cp.Style = cp.Style Or WsPopup
            cp.ExStyle = cp.ExStyle Or WsExTopmost
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only DBNull is replaced by defaultvalue, while Nothing and every other value are returned
    ''' unchanged.
    ''' </summary>
    Protected Function IsNull(obj As Object, defaultvalue As Object) As Object
        If IsDBNull(obj) Then
            Return defaultvalue
        Else
            Return obj
        End If
    End Function

    Sub New()
        InitializeComponent()
        LibSystem.CERPAppearance.Set(Me, False)
        Me.KeyPreview = True
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)

        MyBase.OnLoad(e)
        ' A zero-length selection at the end leaves the caret after the text instead of selecting
        ' all of it.
        Me.txtEdit.Select(Me.txtEdit.Text.Length, 0)
    End Sub

    Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance

    End Sub

    Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

    End Sub
End Class
End Namespace

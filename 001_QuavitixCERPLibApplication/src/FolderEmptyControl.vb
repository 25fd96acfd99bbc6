' Shows a folder's title and description in two labels. The properties read and write the label
' text directly, so the control keeps no separate copy that could fall out of step with what is
' displayed.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Public Class FolderEmptyControl
    Implements IAppearanceCustom


    Public Property FolderTitle() As String
        Set(ByVal value As String)
            Me.lblFolderTitle.Text = value
        End Set
        Get
            Return Me.lblFolderTitle.Text
        End Get
    End Property

    Public Property FolderDescription() As String
        Set(ByVal value As String)
            Me.lblFolderDescription.Text = value
        End Set
        Get
            Return Me.lblFolderDescription.Text
        End Get
    End Property

#Region "| IAppearenceCustom"


    ''' <summary>
    ''' Both appearance callbacks have empty bodies, so an appearance pass leaves this control's
    ''' styling as it is and never changes bDontStyle for the caller.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

    End Sub


    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

#End Region
End Class

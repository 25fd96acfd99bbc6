' Header control whose caption and icon are stored in the first group of an embedded Janus button
' bar, so Text and Icon read and write Groups(0) and need that group to exist. Clicking the group
' focuses the header and raises the header's own Click event, so containers can treat the whole
' bar as one clickable header. Styling is handed to CERPAppearance, which is applied to the bar.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class Header
    Implements IAppearanceCustom

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)> _
     Public Overrides Property Text() As String
        Get
            Return Me.Bar.Groups(0).Text
        End Get

        Set(ByVal value As String)
            Me.Bar.Groups(0).Text = value
        End Set
    End Property

    Public Property Icon() As Icon
        Get
            Return Me.Bar.Groups(0).Icon
        End Get

        Set(ByVal value As Icon)
            Me.Bar.Groups(0).Icon = value
        End Set
    End Property

    Private Sub Bar_GroupClick(sender As Object, e As Janus.Windows.ButtonBar.GroupEventArgs) Handles Bar.GroupClick
        Me.Focus()
        Me.OnClick(New System.EventArgs())

    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.[Set](Me.Bar, False)
    End Sub

End Class
End Namespace

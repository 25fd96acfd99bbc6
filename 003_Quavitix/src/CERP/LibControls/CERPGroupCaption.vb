' Shows a bold caption inside a flat group box, placed below a configurable top padding. The
' constructor builds and adds the group box, and `OnResize` keeps it filling the control's width
' and the height left under the padding. `Text` reads and writes the group box caption directly.
' Changing `PaddingTop` re-runs the resize layout at once.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Janus.Windows.EditControls

Namespace CERP.LibControls
Public Class CERPGroupCaption

	Protected m_autoappearance As Boolean = True

#Region "Eigenschaften"

	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)> _
	<System.ComponentModel.BrowsableAttribute(True)> _
	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
	<System.ComponentModel.Bindable(True)> _
  Public Overrides Property Text() As String
    Get
      Return m_group.Text
    End Get
    Set(ByVal Value As String)
      m_group.Text = Value
    End Set
  End Property

  ''' <summary>
  ''' Distance in pixels from the control's top edge to the group box; `OnResize` puts the box this
  ''' far down and gives it the remaining height.
  ''' </summary>
  Protected m_paddingtop As Integer = 6
	Public Property PaddingTop() As Integer
		Get
			Return m_paddingtop
		End Get
		Set(ByVal value As Integer)
      m_paddingtop = value
      ' Triggers the layout right away, so a new padding shows without waiting for a real resize.
      OnResize(New System.EventArgs)
		End Set
	End Property

#End Region

#Region "Konstruktor"

	Public Sub New()
    MyBase.New()


    InitializeComponent()
    ' This call is required by the Windows.Forms Form Designer.
    Me.MinimumSize = New System.Drawing.Size(0, 21)

    m_group = New Janus.Windows.EditControls.UIGroupBox
    m_group.FrameStyle = Janus.Windows.EditControls.FrameStyle.Flat

		m_group.Font = New System.Drawing.Font("Tahoma", 8, System.Drawing.FontStyle.Bold)
		m_group.FrameStyle = Janus.Windows.EditControls.FrameStyle.Flat
		m_group.TextOffset = -1
		m_group.Text = "Überschrift"
    Controls.Add(m_group)

		Me.TabStop = False
  End Sub

#End Region

#Region "Methoden"

	Protected Overrides Sub OnResize(ByVal e As EventArgs)
      MyBase.OnResize(e)

      ' Setting sizes in the constructor can raise a resize before the group box exists, so layout
      ' is skipped until it has been created.
      If Not Me.m_group Is Nothing Then
        Me.m_group.Left = 0
        Me.m_group.Width = Me.ClientSize.Width - Me.m_group.Left

        Me.m_group.Top = Me.m_paddingtop
        ' For example, a client area of 200×30 with padding 6 places the box at (0,6) with size
        ' 200×24.
        Me.m_group.Height = Me.ClientSize.Height - Me.m_group.Top

      End If

  End Sub

  ''' <summary>
  ''' Leaves out the base paint call, so the control draws no background of its own and raises no
  ''' `Paint` event; only the child group box is visible.
  ''' </summary>
  Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
  End Sub

#End Region


End Class
End Namespace

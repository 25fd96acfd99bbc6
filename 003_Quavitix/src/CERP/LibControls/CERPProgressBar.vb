' Wraps an inner progress control, prgProgress_nouistyle, inside the panel CerpPanel_nouistyle and
' passes its public properties straight through to that inner control. When the appearance system
' calls OnSetAppearance, it colors the panel border and the bar's vertical gradient from the
' shared panel manager's default colors.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.CERPAppearance

Namespace CERP.LibControls
Public Class CERPProgressBar
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' None of these properties keep their own value; every get and set goes directly to
    ''' prgProgress_nouistyle, so the inner control alone decides how Value relates to Minimum and
    ''' Maximum.
    ''' </summary>
    Public Property ShowPercentage As Boolean
        Set(value As Boolean)
            Me.prgProgress_nouistyle.ShowPercentage = value
        End Set
        Get
            Return Me.prgProgress_nouistyle.ShowPercentage
        End Get
    End Property

    Public Property Value As Integer
        Set(value As Integer)
            Me.prgProgress_nouistyle.Value = value
        End Set
        Get
            Return Me.prgProgress_nouistyle.Value
        End Get
    End Property

    Public Property Maximum As Integer
        Set(value As Integer)
            Me.prgProgress_nouistyle.Maximum = value
        End Set
        Get
            Return Me.prgProgress_nouistyle.Maximum
        End Get
    End Property


    Public Property Minimum As Integer
        Set(value As Integer)
            Me.prgProgress_nouistyle.Minimum = value
        End Set
        Get
            Return Me.prgProgress_nouistyle.Minimum
        End Get
    End Property

    ''' <summary>
    ''' Writes into the inner control's ProgressFormatStyle, the same style object whose colors
    ''' OnSetAppearance sets.
    ''' </summary>
    Public Property PercentageFontSize As Single
        Set(value As Single)
            Me.prgProgress_nouistyle.ProgressFormatStyle.FontSize = value
        End Set
        Get
            Return Me.prgProgress_nouistyle.ProgressFormatStyle.FontSize
        End Get
    End Property

    ''' <summary>
    ''' All three colors come from CERPAppearance.RefPanelManager defaults, so the bar follows the
    ''' current panel color scheme; both gradient ends go through RGBHSL.ModifySaturation with
    ''' factor 2.0. bDontStyle is not read.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

        Me.CerpPanel_nouistyle.EnhancedBorderColor = CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.TasksPaneItemBorder)
        Me.prgProgress_nouistyle.ProgressFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        Me.prgProgress_nouistyle.ProgressFormatStyle.BackColor = LibSystem.RGBHSL.ModifySaturation(CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.EffectFrameGradientStart), 2.0)
        Me.prgProgress_nouistyle.ProgressFormatStyle.BackColorGradient = LibSystem.RGBHSL.ModifySaturation(CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.EffectFrameGradientEnd), 2.0)
    End Sub

    ''' <summary>
    ''' Empty, because nothing has to happen once appearance is applied.
    ''' </summary>
    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

End Class
End Namespace

' A panel that shows three lines of text and a spinning loading circle, and passes its force-exit
' button click on to the host as the CancelClicked event. The constructor sets the circle's shape,
' but the circle only spins once the host calls AnimationStart. Text1, Text2, Text3 and
' LoadingCircleColor read and write the child controls directly and keep no state of their own.
Namespace CERP.LibControls
Public Class CERPExitPanel

    Public Event CancelClicked()

    ''' <summary>
    ''' The panel takes no action of its own here, so whatever cancelling means is up to the
    ''' subscribers of CancelClicked.
    ''' </summary>
    Private Sub UiButton1_Click(sender As Object, e As EventArgs) Handles cmdForceExit.Click
        RaiseEvent CancelClicked()
    End Sub

    Sub AnimationStart()
        ' No shown member sets Active back to False, so the circle keeps spinning until the host
        ' changes it.
        LoadingCircle2.Active = True
      
    End Sub

    Public Property Text1 As String
        Get
            Return Label1.Text
        End Get
        Set(value As String)
            Label1.Text = value
        End Set
    End Property

    Public Property Text2 As String
        Get
            Return lblShutDown.Text
        End Get
        Set(value As String)
            lblShutDown.Text = value
        End Set
    End Property

    Public Property Text3 As String
        Get
            Return lblDetails.Text
        End Get
        Set(value As String)
            lblDetails.Text = value
        End Set
    End Property


    Public Property LoadingCircleColor As Color
        Get
            Return LoadingCircle2.Color
        End Get
        Set(value As Color)
            LoadingCircle2.Color = value
        End Set
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' These values are set after InitializeComponent, so they replace whatever the designer
        ' assigned. A radius of 24 outside and 17 inside gives 80 spokes, each 7 pixels long.
        With LoadingCircle2
            .NumberSpoke = 80
            .RotationSpeed = 20
            .SpokeThickness = 4
            .InnerCircleRadius = 17
            .OuterCircleRadius = 24
        End With
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

End Class
End Namespace

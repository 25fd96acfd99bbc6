' Stand-in for TwainDotNet (scanning through TWAIN): there is no TWAIN data source manager here, so the
' scanner calls report that no scanner is there (TwainException) and no image is ever transferred.
Namespace TwainDotNet
    Public Class TwainException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Interface IWindowsMessageHook
    End Interface

    Public Class TransferImageEventArgs
        Inherits EventArgs
        Public ReadOnly Property Image As Bitmap
        Public Sub New(image As Bitmap)
            Me.Image = image
        End Sub
    End Class

    Public Class ScanningCompleteEventArgs
        Inherits EventArgs
        Public ReadOnly Property Exception As Exception
        Public Sub New(ex As Exception)
            Exception = ex
        End Sub
    End Class

    Public Class AreaSettings
        Public ReadOnly Property Units As TwainNative.Units
        Public ReadOnly Property Top As Single
        Public ReadOnly Property Left As Single
        Public ReadOnly Property Bottom As Single
        Public ReadOnly Property Right As Single
        Public Sub New(units As TwainNative.Units, top As Single, left As Single, bottom As Single, right As Single)
            Me.Units = units : Me.Top = top : Me.Left = left : Me.Bottom = bottom : Me.Right = right
        End Sub
    End Class

    Public Class ResolutionSettings
        Public Property Dpi As Integer
        Public Shared ReadOnly Property Fax As New ResolutionSettings With {.Dpi = 200}
    End Class

    Public Class RotationSettings
        Public Property AutomaticRotate As Boolean
        Public Property AutomaticBorderDetection As Boolean
    End Class

    Public Class ScanSettings
        Public Property UseDocumentFeeder As Boolean
        Public Property ShowTwainUI As Boolean
        Public Property ShowProgressIndicatorUI As Boolean
        Public Property UseDuplex As Boolean
        Public Property Resolution As ResolutionSettings
        Public Property Area As AreaSettings
        Public Property ShouldTransferAllPages As Boolean
        Public Property Rotation As RotationSettings
    End Class

    Public Class Twain
        Private Const NoSource As String = "Es ist kein TWAIN-Scanner vorhanden (no TWAIN data source is installed)."
        Public Event TransferImage As EventHandler(Of TransferImageEventArgs)
        Public Event ScanningComplete As EventHandler(Of ScanningCompleteEventArgs)
        Public Sub New(messageHook As IWindowsMessageHook)
        End Sub
        Public Sub StartScanning(settings As ScanSettings)
            ' Always throws here, so TransferImage and ScanningComplete are never raised, whereas
            ' TwainDotNet opens the data source and hands each scanned page to TransferImage.
            Throw New TwainException(NoSource)
        End Sub
        Public Sub SelectSource()
            ' TwainDotNet shows the TWAIN source selection dialog here; this stub throws instead.
            Throw New TwainException(NoSource)
        End Sub
    End Class

    ''' <summary>Diagnostics of the TWAIN sources; there are none to look at.</summary>
    Public Class Diagnostics
        Public Sub New(messageHook As IWindowsMessageHook)
        End Sub
    End Class
End Namespace

Namespace TwainDotNet.TwainNative
    Public Enum Units
        Inches = 0
        Centimeters = 1
        Picas = 2
        Points = 3
        Twips = 4
        Pixels = 5
    End Enum
End Namespace

Namespace TwainDotNet.WinFroms
    Public Class WinFormsWindowMessageHook
        Implements IWindowsMessageHook
        Public Sub New(window As IWin32Window)
        End Sub
    End Class
End Namespace

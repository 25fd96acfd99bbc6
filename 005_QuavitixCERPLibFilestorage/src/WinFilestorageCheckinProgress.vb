''' <summary>
''' With no control box, the showing code must close this window.
''' </summary>
Public Class WinFilestorageCheckinProgress

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

End Class

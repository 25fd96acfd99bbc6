''' <summary>
''' Constructs the class by calling InitializeComponent, its only setup step.
''' </summary>
Public Class WinLicenseServiceReminder


    Public Sub New()
        InitializeComponent()
    End Sub

End Class

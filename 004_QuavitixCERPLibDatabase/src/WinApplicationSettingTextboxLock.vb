''' <summary>
''' Dialog for changing a locked text setting; OK and Cancel close it.
''' </summary>
Public Class WinApplicationSettingTextboxLock
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub


End Class

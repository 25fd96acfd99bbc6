''' <summary>
''' Dialog for checking in files: OK and Cancel both just close the form, the constructor preselects
''' chkStandard, and clicking either description label checks its matching box.
''' </summary>
Public Class WinFileStorageCheckin

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Initialisierungen nach dem Aufruf InitializeComponent() hinzufügen
        Me.chkStandard.Checked = True
    End Sub

    Private Sub lblStandardDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStandardDesc.Click
        Me.chkStandard.Checked = True
    End Sub

    ''' <summary>
    ''' Mirrors lblStandardDesc_Click, so clicking Label5 checks chkRevisioning without clicking the
    ''' box itself.
    ''' </summary>
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Me.chkRevisioning.Checked = True
    End Sub
End Class

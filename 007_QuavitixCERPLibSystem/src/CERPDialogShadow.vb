''' <summary>
''' Adds the Win32 CS_DROPSHADOW class style to the window's creation parameters, so the dialog
''' window is created with a drop shadow.
''' </summary>
Public Class CERPDialogShadow

    Private Const CS_DROPSHADOW As Integer = &H20000
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim p_Result As System.Windows.Forms.CreateParams
            p_Result = MyBase.CreateParams
            p_Result.ClassStyle = p_Result.ClassStyle Or CS_DROPSHADOW

            Return p_Result
        End Get
    End Property

End Class

''' <summary>
''' The page of the root folder (FolderRoot): names the program and what it manages.
''' </summary>
Public Class FolderRootControl
    Inherits UserControl

    Public Sub New()
        Dock = DockStyle.Fill
        BackColor = Color.White
        Dim lblTitle As New Label With {.Text = My.Resources.ProductTitle, .Dock = DockStyle.Top, .Height = 40, .Font = New Font(Font.FontFamily, 14, FontStyle.Bold), .Padding = New Padding(12, 12, 0, 0)}
        Dim lblDescription As New Label With {.Text = My.Resources.ProductDescription, .Dock = DockStyle.Top, .Height = 40, .Padding = New Padding(12, 6, 0, 0)}
        Controls.Add(lblDescription)
        Controls.Add(lblTitle)
    End Sub
End Class

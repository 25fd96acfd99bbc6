' Builds a single legend entry from a coloured swatch and a text label. The control widens to fit
' the label, and a tooltip shows the full text. The visible text is cut to 25 characters.
Imports System.Windows.Forms
Imports System.Drawing

Namespace CERP.LibControls
Public Class LegendItem

    Public Sub New(ByVal t As String, ByVal c As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim originalWidth = Me.lblText.Width


        Me.lblText.Text = t

        ' The integer is read as a packed ARGB value.
        Me.PictureBox1.BackColor = Color.FromArgb(c)
        Me.PictureBox1.BorderStyle = BorderStyle.FixedSingle

        ' Grows the control by however much the label's width changed once the full text was
        ' assigned.
        Me.Width = Me.Width + (Me.lblText.Width - originalWidth)

        ' Add any initialization after the InitializeComponent() call.
        Dim t1 As New ToolTip
        ' Ties the tooltip's lifetime to this control.
        AddHandler Me.Disposed, Sub(s, e) t1.Dispose()
        t1.SetToolTip(Me.lblText, Me.lblText.Text)
        t1.SetToolTip(Me.PictureBox1, Me.lblText.Text)

        ' Truncation happens after sizing and tooltip setup, so the tooltip still shows the full
        ' text.
        If Me.lblText.Text.Length > 25 Then
            Me.lblText.Text = Me.lblText.Text.Substring(0, 25)
            Me.lblText.Text += "..."
        End If
    End Sub
End Class
End Namespace

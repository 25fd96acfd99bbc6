' Holds the data of one token and paints the button that shows a token inside a TokenBox.
' TokenBoxToken keeps a key, caption, linked object values and an optional image.
' TokenBoxTokenControl reads its Tag as a token key, asks the TokenBox two levels up for that
' token, and paints the token's image over its left edge.
Namespace CERP.LibControls
''' <summary>
''' Klasse für Token
''' </summary>
Public Class TokenBoxToken
    Public Property Key As String
    Public Property TokenGuid As String
    Public Property Caption As String
    Public Property ObjectType As Object
    Public Property ObjectID As Object
    Public Property TokenDataObject As Object
    Public Property Image As Image

    Public Sub New(key As String, caption As String, Optional ObjectType As Object = Nothing,
                   Optional ObjectID As Object = Nothing, Optional TokenDataObject As Object = Nothing, Optional image As Image = Nothing, optional tokenguid As String = "")
        ' The key gets "#" and a fresh GUID appended, so two tokens built with the same key still
        ' get different keys; lookups must use the stored Key.
        Me.Key = key & "#" & System.Guid.NewGuid.ToString()
        Me.Caption = caption
        ' A missing object type or ID is stored as DBNull.Value rather than Nothing, so it can go
        ' into data rows as a database null.
        Me.ObjectType = If(ObjectType Is Nothing, DBNull.Value, ObjectType)
        Me.ObjectID = If(ObjectID Is Nothing, DBNull.Value, ObjectID)
        Me.TokenGuid = tokenguid
        Me.Image = image
        Me.TokenDataObject = TokenDataObject
    End Sub
End Class

Public Class TokenBoxTokenControl
    Inherits Janus.Windows.EditControls.UIButton
    Public Property BackColorFocus As Color = SystemColors.Highlight
    Public Property ForeColorFocus As Color = SystemColors.HighlightText
    Public Sub New()
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        'Hintergrund wegrubbeln
        e.Graphics.Clear(SystemColors.Control)

        'Button
        Using b As New SolidBrush(If(Focused, Me.BackColorFocus, Me.BackColor))
            e.Graphics.FillRectangle(b, e.ClipRectangle)
        End Using


        ' The text starts 2 px right of the left padding, and the focus rectangle below uses the
        ' same offset so the two line up.
        TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Point(Padding.Left + 2, Padding.Top),
                              If(Focused, Me.ForeColorFocus, Me.ForeColor))
        If Focused Then
            ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(Padding.Left + 2, 0, Width - Padding.Left - 2, Height))
        End If
        ' The image is drawn last, on a 20 px window-coloured strip, so it covers whatever was
        ' painted at the left edge; it is centred vertically, e.g. Height 24 and a 16 px image
        ' give y = 12 - 8 = 4.
        If Me.Tag IsNot Nothing AndAlso Me.Parent IsNot Nothing AndAlso Me.Parent.Parent IsNot Nothing Then
            If TypeOf Me.Parent.Parent Is TokenBox Then
                Dim tb As TokenBox = CType(Me.Parent.Parent, TokenBox)
                Dim tk As TokenBoxToken = tb.GetToken(Me.Tag.ToString())
                If tk.Image IsNot Nothing Then
                    e.Graphics.FillRectangle(SystemBrushes.Window, New RectangleF(0, 0, 20, Me.Height))
                    e.Graphics.DrawImage(tk.Image, New PointF(1, Me.Height/2 - tk.Image.Height/2))
                End If
            End If
        End If
        
    End Sub
End Class
End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageBox
    Inherits CERPWindowOffice2016Base

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageBox))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CerpBaseLine1 = New CERPBaseLine()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdButton1 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton2 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton3 = New Janus.Windows.EditControls.UIButton()
        Me.BottomLine = New CERPBaseLine()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.CerpBaseLine1)
        Me.Panel1.Controls.Add(Me.picIcon)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'CerpBaseLine1
        '
        Me.CerpBaseLine1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CerpBaseLine1, "CerpBaseLine1")
        Me.CerpBaseLine1.Name = "CerpBaseLine1"
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.picIcon, "picIcon")
        Me.picIcon.Name = "picIcon"
        Me.picIcon.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Name = "Label1"
        '
        'cmdButton1
        '
        resources.ApplyResources(Me.cmdButton1, "cmdButton1")
        Me.cmdButton1.Name = "cmdButton1"
        '
        'cmdButton2
        '
        resources.ApplyResources(Me.cmdButton2, "cmdButton2")
        Me.cmdButton2.Name = "cmdButton2"
        '
        'cmdButton3
        '
        resources.ApplyResources(Me.cmdButton3, "cmdButton3")
        Me.cmdButton3.Name = "cmdButton3"
        '
        'BottomLine
        '
        resources.ApplyResources(Me.BottomLine, "BottomLine")
        Me.BottomLine.BackColor = System.Drawing.Color.Transparent
        Me.BottomLine.Name = "BottomLine"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MessageBox
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdButton1)
        Me.Controls.Add(Me.cmdButton2)
        Me.Controls.Add(Me.cmdButton3)
        Me.Controls.Add(Me.BottomLine)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MessageBox"
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.Controls.SetChildIndex(Me.BottomLine, 0)
        Me.Controls.SetChildIndex(Me.cmdButton3, 0)
        Me.Controls.SetChildIndex(Me.cmdButton2, 0)
        Me.Controls.SetChildIndex(Me.cmdButton1, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Panel1.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents Label1 As Label
    Protected WithEvents cmdButton1 As Janus.Windows.EditControls.UIButton
    Protected WithEvents cmdButton2 As Janus.Windows.EditControls.UIButton
    Protected WithEvents cmdButton3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents BottomLine As CERPBaseLine
    Friend WithEvents CerpBaseLine1 As CERPBaseLine
    Friend WithEvents Button1 As Button
End Class

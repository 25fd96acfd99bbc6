<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientMessagePreview
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailClientMessagePreview))
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblSender = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.CerpContainer1 = New Quavitix.CERP.LibControls.CERPContainer()
        Me.picUser = New System.Windows.Forms.PictureBox()
        Me.MessagePreview = New Quavitix.CERP.LibControls.HTMLEditor()
        Me.PanelTo = New System.Windows.Forms.Panel()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelCc = New System.Windows.Forms.Panel()
        Me.lblCc = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PanelAttachments = New System.Windows.Forms.Panel()
        Me.CurrentAttachments = New TokenProject.TokenBox()
        Me.PanelDivider = New System.Windows.Forms.Panel()
        Me.PanelHeader.SuspendLayout()
        Me.CerpContainer1.SuspendLayout()
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTo.SuspendLayout()
        Me.PanelCc.SuspendLayout()
        Me.PanelAttachments.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.Controls.Add(Me.lblSubject)
        Me.PanelHeader.Controls.Add(Me.lblSender)
        Me.PanelHeader.Controls.Add(Me.lblDate)
        Me.PanelHeader.Controls.Add(Me.CerpContainer1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(831, 69)
        Me.PanelHeader.TabIndex = 0
        '
        'lblSubject
        '
        Me.lblSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubject.AutoEllipsis = True
        Me.lblSubject.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject.Location = New System.Drawing.Point(61, 21)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(759, 23)
        Me.lblSubject.TabIndex = 2
        Me.lblSubject.Text = "Betreff"
        '
        'lblSender
        '
        Me.lblSender.AutoSize = True
        Me.lblSender.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSender.Location = New System.Drawing.Point(62, 4)
        Me.lblSender.Name = "lblSender"
        Me.lblSender.Size = New System.Drawing.Size(106, 17)
        Me.lblSender.TabIndex = 2
        Me.lblSender.Text = "Absender-E-Mail"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(63, 46)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(91, 13)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "01.01.1900 23:12"
        '
        'CerpContainer1
        '
        Me.CerpContainer1.Controls.Add(Me.picUser)
        Me.CerpContainer1.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.CerpContainer1.InnerBorderOfficeColor = True
        Me.CerpContainer1.InnerBorderWidth = 1
        Me.CerpContainer1.Location = New System.Drawing.Point(0, 0)
        Me.CerpContainer1.Name = "CerpContainer1"
        Me.CerpContainer1.Padding = New System.Windows.Forms.Padding(1)
        Me.CerpContainer1.Size = New System.Drawing.Size(54, 62)
        Me.CerpContainer1.TabIndex = 1
        Me.CerpContainer1.UseOwnPadding = False
        '
        'picUser
        '
        Me.picUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picUser.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUser.Image = CType(resources.GetObject("picUser.Image"), System.Drawing.Image)
        Me.picUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picUser.Location = New System.Drawing.Point(1, 1)
        Me.picUser.Name = "picUser"
        Me.picUser.Size = New System.Drawing.Size(52, 60)
        Me.picUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUser.TabIndex = 0
        Me.picUser.TabStop = False
        '
        'MessagePreview
        '
        Me.MessagePreview.BaseUrl = "C:\TEMP\"
        Me.MessagePreview.BodyHTML = ""
        Me.MessagePreview.BodyText = ""
        Me.MessagePreview.BorderWidth = 1
        Me.MessagePreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessagePreview.EditorMode = SpiceLogic.HtmlEditorControl.Domain.BOs.EditorModes.FullHtml
        Me.MessagePreview.EnableInlineSpellCheck = True
        Me.MessagePreview.IsReadOnly = True
        Me.MessagePreview.Location = New System.Drawing.Point(0, 150)
        Me.MessagePreview.Name = "MessagePreview"
        Me.MessagePreview.ShowFooterBar = False
        Me.MessagePreview.ShowToolbar = False
        Me.MessagePreview.ShowToolBarOnlyWhenFocused = False
        Me.MessagePreview.Size = New System.Drawing.Size(831, 297)
        Me.MessagePreview.SpellCheckAffixFile = ""
        Me.MessagePreview.SpellCheckDictFile = ""
        Me.MessagePreview.TabIndex = 1
        '
        'PanelTo
        '
        Me.PanelTo.Controls.Add(Me.lblTo)
        Me.PanelTo.Controls.Add(Me.Label4)
        Me.PanelTo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTo.Location = New System.Drawing.Point(0, 69)
        Me.PanelTo.Name = "PanelTo"
        Me.PanelTo.Size = New System.Drawing.Size(831, 20)
        Me.PanelTo.TabIndex = 2
        '
        'lblTo
        '
        Me.lblTo.AutoEllipsis = True
        Me.lblTo.Location = New System.Drawing.Point(37, 3)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(791, 13)
        Me.lblTo.TabIndex = 2
        Me.lblTo.Text = "An"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "An"
        '
        'PanelCc
        '
        Me.PanelCc.Controls.Add(Me.lblCc)
        Me.PanelCc.Controls.Add(Me.Label7)
        Me.PanelCc.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCc.Location = New System.Drawing.Point(0, 89)
        Me.PanelCc.Name = "PanelCc"
        Me.PanelCc.Size = New System.Drawing.Size(831, 20)
        Me.PanelCc.TabIndex = 3
        '
        'lblCc
        '
        Me.lblCc.AutoEllipsis = True
        Me.lblCc.Location = New System.Drawing.Point(37, 2)
        Me.lblCc.Name = "lblCc"
        Me.lblCc.Size = New System.Drawing.Size(791, 13)
        Me.lblCc.TabIndex = 2
        Me.lblCc.Text = "Cc"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Cc"
        '
        'PanelAttachments
        '
        Me.PanelAttachments.Controls.Add(Me.CurrentAttachments)
        Me.PanelAttachments.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelAttachments.Location = New System.Drawing.Point(0, 109)
        Me.PanelAttachments.Name = "PanelAttachments"
        Me.PanelAttachments.Size = New System.Drawing.Size(831, 31)
        Me.PanelAttachments.TabIndex = 4
        '
        'CurrentAttachments
        '
        Me.CurrentAttachments.AutoCompleteList = CType(resources.GetObject("CurrentAttachments.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.CurrentAttachments.AutoScroll = True
        Me.CurrentAttachments.BackColor = System.Drawing.SystemColors.Window
        Me.CurrentAttachments.BorderColor = System.Drawing.Color.Black
        Me.CurrentAttachments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CurrentAttachments.CanAddTokenByText = False
        Me.CurrentAttachments.CanDeleteTokensWithBackspace = False
        Me.CurrentAttachments.CanWriteInTokenBox = False
        Me.CurrentAttachments.Cursor = System.Windows.Forms.Cursors.Default
        Me.CurrentAttachments.DefaultTokenBackgroundColor = System.Drawing.Color.Transparent
        Me.CurrentAttachments.DefaultTokenBackgroundColorHovered = System.Drawing.Color.LightGray
        Me.CurrentAttachments.DefaultTokenBorderColor = System.Drawing.Color.LightGray
        Me.CurrentAttachments.DefaultTokenBorderColorHovered = System.Drawing.Color.LightGray
        Me.CurrentAttachments.DefaultTokenFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentAttachments.DefaultTokenFontHovered = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentAttachments.DefaultTokenForeColor = System.Drawing.Color.Black
        Me.CurrentAttachments.DefaultTokenForeColorHovered = System.Drawing.Color.Black
        Me.CurrentAttachments.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CurrentAttachments.Location = New System.Drawing.Point(0, 5)
        Me.CurrentAttachments.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.CurrentAttachments.Name = "CurrentAttachments"
        Me.CurrentAttachments.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.CurrentAttachments.ShowAutoComplete = False
        Me.CurrentAttachments.ShowDeleteCross = False
        Me.CurrentAttachments.ShowFileIconInTokens = True
        Me.CurrentAttachments.Size = New System.Drawing.Size(831, 26)
        Me.CurrentAttachments.TabIndex = 22
        '
        'PanelDivider
        '
        Me.PanelDivider.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDivider.Location = New System.Drawing.Point(0, 140)
        Me.PanelDivider.Name = "PanelDivider"
        Me.PanelDivider.Size = New System.Drawing.Size(831, 10)
        Me.PanelDivider.TabIndex = 5
        '
        'MailClientMessagePreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MessagePreview)
        Me.Controls.Add(Me.PanelDivider)
        Me.Controls.Add(Me.PanelAttachments)
        Me.Controls.Add(Me.PanelCc)
        Me.Controls.Add(Me.PanelTo)
        Me.Controls.Add(Me.PanelHeader)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MailClientMessagePreview"
        Me.Size = New System.Drawing.Size(831, 447)
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.CerpContainer1.ResumeLayout(False)
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTo.ResumeLayout(False)
        Me.PanelTo.PerformLayout()
        Me.PanelCc.ResumeLayout(False)
        Me.PanelCc.PerformLayout()
        Me.PanelAttachments.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblSender As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents CerpContainer1 As Quavitix.CERP.LibControls.CERPContainer
    Friend WithEvents picUser As System.Windows.Forms.PictureBox
    Friend WithEvents MessagePreview As Quavitix.CERP.LibControls.HTMLEditor
    Friend WithEvents PanelTo As System.Windows.Forms.Panel
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelCc As System.Windows.Forms.Panel
    Friend WithEvents lblCc As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelAttachments As System.Windows.Forms.Panel
    Friend WithEvents PanelDivider As System.Windows.Forms.Panel
    Friend WithEvents CurrentAttachments As TokenProject.TokenBox

End Class

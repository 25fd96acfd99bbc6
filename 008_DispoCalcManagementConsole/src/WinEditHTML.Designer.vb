<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinEditHTML
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinEditHTML))
        Me.HtmlEditor = New Quavitix.CERP.LibControls.HTMLEditor()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(665, 388)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(568, 388)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.HtmlEditor)
        Me.InnerPanelContent.Size = New System.Drawing.Size(767, 371)
        '
        'CerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 367)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(883, 13)
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(767, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(767, 426), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(767, 426)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(767, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(767, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelContent.Image = CType(resources.GetObject("PanelContent.Image"), System.Drawing.Image)
        Me.PanelContent.Size = New System.Drawing.Size(767, 426)
        Me.PanelContent.Text = "Text bearbeiten"
        '
        'DialogCaption
        '
        Me.DialogCaption.Location = New System.Drawing.Point(54, 8)
        Me.DialogCaption.Size = New System.Drawing.Size(703, 32)
        Me.DialogCaption.Text = "Text bearbeiten"
        '
        'DialogCaptionDescription
        '
        Me.DialogCaptionDescription.Location = New System.Drawing.Point(55, 25)
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(659, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(617, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(575, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(532, -1)
        '
        'HtmlEditor
        '
        Me.HtmlEditor.BaseUrl = "C:\Temp\"
        Me.HtmlEditor.BodyHTML = ""
        Me.HtmlEditor.BodyText = ""
        Me.HtmlEditor.BorderWidth = 0
        Me.HtmlEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HtmlEditor.EditorMode = SpiceLogic.HtmlEditorControl.Domain.BOs.EditorModes.WYSIWYG
        Me.HtmlEditor.EnableInlineSpellCheck = True
        Me.HtmlEditor.IsReadOnly = False
        Me.HtmlEditor.Location = New System.Drawing.Point(0, 0)
        Me.HtmlEditor.Name = "HtmlEditor"
        Me.HtmlEditor.ShowFooterBar = False
        Me.HtmlEditor.ShowToolbar = True
        Me.HtmlEditor.ShowToolBarOnlyWhenFocused = False
        Me.HtmlEditor.Size = New System.Drawing.Size(767, 371)
        Me.HtmlEditor.SpellCheckAffixFile = ""
        Me.HtmlEditor.SpellCheckDictFile = ""
        Me.HtmlEditor.TabIndex = 1
        '
        'WinEditHTML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(767, 474)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.IsCaptionAreaIcon = True
        Me.MaximizeBox = True
        Me.Name = "WinEditHTML"
        Me.ShowInTaskbar = True
        Me.Text = "Texteditor"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.InnerPanelContent.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HtmlEditor As Quavitix.CERP.LibControls.HTMLEditor
End Class

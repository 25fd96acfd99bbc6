<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinCommonText
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OK

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.txtText = New Quavitix.CERP.LibControls.CERPRichText8()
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
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(584, 307)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.txtText)
        Me.InnerPanelContent.Size = New System.Drawing.Size(686, 290)
        '
        'CerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 286)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(802, 13)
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(686, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(686, 345), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(686, 345)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(686, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(686, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Size = New System.Drawing.Size(686, 345)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(596, 32)
        Me.DialogCaption.Text = "Textanzeige"
        '
        'DialogCaptionDescription
        '
        Me.DialogCaptionDescription.Size = New System.Drawing.Size(686, 15)
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(578, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(536, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(494, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(451, -1)
        '
        'txtText
        '
        Me.txtText.AcceptsTab = True
        Me.txtText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtText.EnableAutoDragDrop = False
        Me.txtText.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.txtText.innerBorderOfficeColor = True
        Me.txtText.InnerBorderWidth = 0
        Me.txtText.InnerPadding = New System.Windows.Forms.Padding(1)
        Me.txtText.Location = New System.Drawing.Point(0, 0)
        Me.txtText.Name = "txtText"
        Me.txtText.OfficeColorScheme = Nothing
        Me.txtText.OfficeCustomColor = Nothing
        Me.txtText.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.txtText.PlainTextMode = True
        Me.txtText.Rtf = ""
        Me.txtText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Both
        Me.txtText.ShowBorder = False
        Me.txtText.Size = New System.Drawing.Size(686, 290)
        Me.txtText.TabIndex = 0
        Me.txtText.ToolBarVisible = False
        '
        'WinCommonText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 393)
        Me.Name = "WinCommonText"
        Me.Text = "Textanzeige"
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
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtText As Quavitix.CERP.LibControls.CERPRichText8
End Class

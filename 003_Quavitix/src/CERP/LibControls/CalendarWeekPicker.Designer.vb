Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarWeekPicker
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalendarWeekPicker))
        Dim SuperTipSettings1 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings2 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings3 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Me.txtYear = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.cmdPickDate = New Janus.Windows.EditControls.UIButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbWeek = New Janus.Windows.EditControls.UIComboBox()
        Me.cmdPrevious = New Janus.Windows.EditControls.UIButton()
        Me.cmdNext = New Janus.Windows.EditControls.UIButton()
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.txtWeekNrPrompt = New Quavitix.CERP.LibControls.ShellControl.CueTextBox()
        Me.EditBox1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.SuspendLayout()
        '
        'txtYear
        '
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Maximum = 2999
        Me.txtYear.Name = "txtYear"
        Me.txtYear.UpDownStyle = Janus.Windows.GridEX.UpDownStyle.FutureUpGlobal
        Me.txtYear.Value = 2014
        Me.txtYear.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdPickDate
        '
        Me.cmdPickDate.Image = CType(resources.GetObject("cmdPickDate.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.cmdPickDate, "cmdPickDate")
        Me.cmdPickDate.Name = "cmdPickDate"
        SuperTipSettings1.ImageListProvider = Nothing
        resources.ApplyResources(SuperTipSettings1, "SuperTipSettings1")
        Me.JanusSuperTip.SetSuperTip(Me.cmdPickDate, SuperTipSettings1)
        Me.cmdPickDate.VisualStyle = Janus.Windows.UI.VisualStyle.VS2003
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbWeek
        '
        Me.cmbWeek.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbWeek, "cmbWeek")
        Me.cmbWeek.Name = "cmbWeek"
        Me.cmbWeek.VisualStyle = Janus.Windows.UI.VisualStyle.VS2003
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Image = CType(resources.GetObject("cmdPrevious.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.cmdPrevious, "cmdPrevious")
        Me.cmdPrevious.Name = "cmdPrevious"
        SuperTipSettings2.ImageListProvider = Nothing
        resources.ApplyResources(SuperTipSettings2, "SuperTipSettings2")
        Me.JanusSuperTip.SetSuperTip(Me.cmdPrevious, SuperTipSettings2)
        Me.cmdPrevious.VisualStyle = Janus.Windows.UI.VisualStyle.VS2003
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        SuperTipSettings3.ImageListProvider = Nothing
        resources.ApplyResources(SuperTipSettings3, "SuperTipSettings3")
        Me.JanusSuperTip.SetSuperTip(Me.cmdNext, SuperTipSettings3)
        Me.cmdNext.VisualStyle = Janus.Windows.UI.VisualStyle.VS2003
        '
        'JanusSuperTip
        '
        Me.JanusSuperTip.AutoPopDelay = 2000
        Me.JanusSuperTip.ImageList = Nothing
        '
        'txtWeekNrPrompt
        '
        Me.txtWeekNrPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtWeekNrPrompt, "txtWeekNrPrompt")
        Me.txtWeekNrPrompt.Name = "txtWeekNrPrompt"
        '
        'EditBox1
        '
        resources.ApplyResources(Me.EditBox1, "EditBox1")
        Me.EditBox1.Name = "EditBox1"
        Me.EditBox1.ReadOnly = True
        Me.EditBox1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'CalendarWeekPicker
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtWeekNrPrompt)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdPrevious)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.cmdPickDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbWeek)
        Me.Controls.Add(Me.EditBox1)
        Me.Name = "CalendarWeekPicker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtYear As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents cmdPickDate As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbWeek As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmdPrevious As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdNext As Janus.Windows.EditControls.UIButton
    Friend WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents txtWeekNrPrompt As Quavitix.CERP.LibControls.ShellControl.CueTextBox
    Friend WithEvents EditBox1 As Janus.Windows.GridEX.EditControls.EditBox
End Class
End Namespace

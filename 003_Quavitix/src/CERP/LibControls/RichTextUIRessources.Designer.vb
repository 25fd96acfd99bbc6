Imports System.ComponentModel

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RichTextUIRessources
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RichTextUIRessources))
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.FontPicker = New Janus.Windows.EditControls.UIFontPicker()
        Me.FontSizePicker = New Janus.Windows.EditControls.UIComboBox()
        Me.rtStart = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroupClipboard = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroupFont = New Janus.Windows.Ribbon.RibbonGroup()
        Me.CommandBox1 = New Janus.Windows.Ribbon.CommandBox()
        Me.ContainerControlCommand1 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.ContainerControlCommand2 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.CommandBox3 = New Janus.Windows.Ribbon.CommandBox()
        Me.rtgFontEnlarge = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgFontReduce = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CommandBox2 = New Janus.Windows.Ribbon.CommandBox()
        Me.CommandBox4 = New Janus.Windows.Ribbon.CommandBox()
        Me.rtgStartFontBold = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgStartFontItalic = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgStartFontUnderline = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgFontSuper = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgFontSub = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CommandBox6 = New Janus.Windows.Ribbon.CommandBox()
        Me.rtgFontColorForegorund = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ContainerControlCommand3 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.ColorPickerForeground = New Janus.Windows.EditControls.UIColorPicker()
        Me.RibbonGroupParagraph = New Janus.Windows.Ribbon.RibbonGroup()
        Me.CommandBox5 = New Janus.Windows.Ribbon.CommandBox()
        Me.CommandBox9 = New Janus.Windows.Ribbon.CommandBox()
        Me.rtgParagraphBulletU = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgParagraphBulletO = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand1 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand2 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand3 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand4 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand5 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand6 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.SeparatorCommand3 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand7 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand8 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.CommandBox10 = New Janus.Windows.Ribbon.CommandBox()
        Me.rtgParagraphOutdent = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgParagraphIndent = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CommandBox7 = New Janus.Windows.Ribbon.CommandBox()
        Me.CommandBox8 = New Janus.Windows.Ribbon.CommandBox()
        Me.rtgParagraphLeft = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgParagraphCenter = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgParagraphRight = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroupEdit = New Janus.Windows.Ribbon.RibbonGroup()
        Me.LabelCommandUndoRedo = New Janus.Windows.Ribbon.LabelCommand()
        Me.ButtonCommandUndo = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommandRedo = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommandEdit = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.LabelCommandEditSearch = New Janus.Windows.Ribbon.LabelCommand()
        Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand5 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.LabelCommand1 = New Janus.Windows.Ribbon.LabelCommand()
        Me.RibbonGroupReferences = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgReferencesFootnote = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ContainerControlCommand4 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.ContainerControlCommand5 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.deletefootnote = New Janus.Windows.UI.CommandBars.UICommand("deletefootnote")
        Me.ctxFootnotes = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.deletefootnote1 = New Janus.Windows.UI.CommandBars.UICommand("deletefootnote")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ribbon.SuspendLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxFootnotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>" &
    "File</Text></BackstageMenu>"
        Me.Ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.MinimizeCloseButtons
        Me.Ribbon.Controls.Add(Me.FontPicker)
        Me.Ribbon.Controls.Add(Me.FontSizePicker)
        Me.Ribbon.HandlesTitleBar = False
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon.MinimizeOnDoubleClick = False
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.OfficeScrollBarStyle = Janus.Windows.Ribbon.OfficeScrollBarStyle.Classic
        Me.Ribbon.ShowCaptionBar = False
        Me.Ribbon.Size = New System.Drawing.Size(1095, 113)
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.TabIndex = 0
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtStart})
        Me.Ribbon.TabStripHeight = 24
        Me.Ribbon.Text = ""
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'FontPicker
        '
        Me.FontPicker.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontPicker.Location = New System.Drawing.Point(107, 34)
        Me.FontPicker.Name = "FontPicker"
        Me.FontPicker.Size = New System.Drawing.Size(120, 22)
        Me.FontPicker.TabIndex = 1
        Me.FontPicker.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'FontSizePicker
        '
        Me.FontSizePicker.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontSizePicker.Location = New System.Drawing.Point(232, 34)
        Me.FontSizePicker.Name = "FontSizePicker"
        Me.FontSizePicker.Size = New System.Drawing.Size(70, 22)
        Me.FontSizePicker.TabIndex = 2
        Me.FontSizePicker.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroupClipboard, Me.RibbonGroupFont, Me.RibbonGroupParagraph, Me.RibbonGroupEdit, Me.RibbonGroupReferences})
        Me.rtStart.Key = "start"
        Me.rtStart.Name = "rtStart"
        Me.rtStart.Text = "Start"
        '
        'RibbonGroupClipboard
        '
        Me.RibbonGroupClipboard.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand1, Me.ButtonCommand2, Me.ButtonCommand3})
        Me.RibbonGroupClipboard.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupClipboard
        Me.RibbonGroupClipboard.Icon = CType(resources.GetObject("RibbonGroupClipboard.Icon"), System.Drawing.Icon)
        Me.RibbonGroupClipboard.ImageKey = ""
        Me.RibbonGroupClipboard.Key = "startclipboard"
        Me.RibbonGroupClipboard.MergeOrder = 2000
        Me.RibbonGroupClipboard.Name = "RibbonGroupClipboard"
        Me.RibbonGroupClipboard.Text = "Zwischenablage"
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.Icon = CType(resources.GetObject("ButtonCommand1.Icon"), System.Drawing.Icon)
        Me.ButtonCommand1.Key = "clipboardcut"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        Me.ButtonCommand1.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand1.Text = "Ausschneiden"
        '
        'ButtonCommand2
        '
        Me.ButtonCommand2.Icon = CType(resources.GetObject("ButtonCommand2.Icon"), System.Drawing.Icon)
        Me.ButtonCommand2.Key = "clipboardcopy"
        Me.ButtonCommand2.Name = "ButtonCommand2"
        Me.ButtonCommand2.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand2.Text = "Kopieren"
        '
        'ButtonCommand3
        '
        Me.ButtonCommand3.Icon = CType(resources.GetObject("ButtonCommand3.Icon"), System.Drawing.Icon)
        Me.ButtonCommand3.Key = "clipboardpaste"
        Me.ButtonCommand3.Name = "ButtonCommand3"
        Me.ButtonCommand3.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand3.Text = "Einfügen"
        '
        'RibbonGroupFont
        '
        Me.RibbonGroupFont.CenterItems = True
        Me.RibbonGroupFont.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CommandBox1, Me.CommandBox2})
        Me.RibbonGroupFont.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupFont
        Me.RibbonGroupFont.Icon = CType(resources.GetObject("RibbonGroupFont.Icon"), System.Drawing.Icon)
        Me.RibbonGroupFont.ImageKey = ""
        Me.RibbonGroupFont.Key = "startfont"
        Me.RibbonGroupFont.MergeOrder = 2100
        Me.RibbonGroupFont.Name = "RibbonGroupFont"
        Me.RibbonGroupFont.Text = "Schriftart"
        '
        'CommandBox1
        '
        Me.CommandBox1.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ContainerControlCommand1, Me.ContainerControlCommand2, Me.CommandBox3})
        Me.CommandBox1.ItemsSpace = 5
        Me.CommandBox1.Key = "CommandBox1"
        Me.CommandBox1.Name = "CommandBox1"
        '
        'ContainerControlCommand1
        '
        Me.ContainerControlCommand1.Control = Me.FontPicker
        Me.ContainerControlCommand1.ControlWidth = 120
        Me.ContainerControlCommand1.Key = "ContainerControlCommand1"
        Me.ContainerControlCommand1.Name = "ContainerControlCommand1"
        '
        'ContainerControlCommand2
        '
        Me.ContainerControlCommand2.Control = Me.FontSizePicker
        Me.ContainerControlCommand2.ControlWidth = 70
        Me.ContainerControlCommand2.Key = "ContainerControlCommand2"
        Me.ContainerControlCommand2.Name = "ContainerControlCommand2"
        '
        'CommandBox3
        '
        Me.CommandBox3.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox3.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgFontEnlarge, Me.rtgFontReduce})
        Me.CommandBox3.Key = "CommandBox1"
        Me.CommandBox3.Name = "CommandBox3"
        '
        'rtgFontEnlarge
        '
        Me.rtgFontEnlarge.Icon = CType(resources.GetObject("rtgFontEnlarge.Icon"), System.Drawing.Icon)
        Me.rtgFontEnlarge.Key = "fontenlarge"
        Me.rtgFontEnlarge.Name = "rtgFontEnlarge"
        Me.rtgFontEnlarge.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgFontEnlarge.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgFontEnlarge.Text = "Schrift größer"
        '
        'rtgFontReduce
        '
        Me.rtgFontReduce.Icon = CType(resources.GetObject("rtgFontReduce.Icon"), System.Drawing.Icon)
        Me.rtgFontReduce.Key = "fontreduce"
        Me.rtgFontReduce.Name = "rtgFontReduce"
        Me.rtgFontReduce.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgFontReduce.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgFontReduce.Text = "Schrift kleiner"
        '
        'CommandBox2
        '
        Me.CommandBox2.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CommandBox4, Me.CommandBox6})
        Me.CommandBox2.Key = "CommandBox2"
        Me.CommandBox2.Name = "CommandBox2"
        '
        'CommandBox4
        '
        Me.CommandBox4.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox4.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgStartFontBold, Me.rtgStartFontItalic, Me.rtgStartFontUnderline, Me.rtgFontSuper, Me.rtgFontSub})
        Me.CommandBox4.Key = "CommandBox1"
        Me.CommandBox4.Name = "CommandBox4"
        '
        'rtgStartFontBold
        '
        Me.rtgStartFontBold.Icon = CType(resources.GetObject("rtgStartFontBold.Icon"), System.Drawing.Icon)
        Me.rtgStartFontBold.Key = "fontbold"
        Me.rtgStartFontBold.Name = "rtgStartFontBold"
        Me.rtgStartFontBold.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF
        Me.rtgStartFontBold.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgStartFontBold.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgStartFontBold.Text = "Fett"
        '
        'rtgStartFontItalic
        '
        Me.rtgStartFontItalic.Icon = CType(resources.GetObject("rtgStartFontItalic.Icon"), System.Drawing.Icon)
        Me.rtgStartFontItalic.Key = "fontitalic"
        Me.rtgStartFontItalic.Name = "rtgStartFontItalic"
        Me.rtgStartFontItalic.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftK
        Me.rtgStartFontItalic.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgStartFontItalic.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgStartFontItalic.Text = "Kursiv"
        '
        'rtgStartFontUnderline
        '
        Me.rtgStartFontUnderline.Icon = CType(resources.GetObject("rtgStartFontUnderline.Icon"), System.Drawing.Icon)
        Me.rtgStartFontUnderline.Key = "fontunderline"
        Me.rtgStartFontUnderline.Name = "rtgStartFontUnderline"
        Me.rtgStartFontUnderline.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftU
        Me.rtgStartFontUnderline.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgStartFontUnderline.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgStartFontUnderline.Text = "Unterstrichen"
        '
        'rtgFontSuper
        '
        Me.rtgFontSuper.Icon = CType(resources.GetObject("rtgFontSuper.Icon"), System.Drawing.Icon)
        Me.rtgFontSuper.Key = "fontsuper"
        Me.rtgFontSuper.Name = "rtgFontSuper"
        Me.rtgFontSuper.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgFontSuper.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgFontSuper.Text = "Hochgestellt"
        '
        'rtgFontSub
        '
        Me.rtgFontSub.Icon = CType(resources.GetObject("rtgFontSub.Icon"), System.Drawing.Icon)
        Me.rtgFontSub.Key = "fontsub"
        Me.rtgFontSub.Name = "rtgFontSub"
        Me.rtgFontSub.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgFontSub.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgFontSub.Text = "Tiefergestellt"
        '
        'CommandBox6
        '
        Me.CommandBox6.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox6.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgFontColorForegorund})
        Me.CommandBox6.Key = "CommandBox2"
        Me.CommandBox6.Name = "CommandBox6"
        '
        'rtgFontColorForegorund
        '
        Me.rtgFontColorForegorund.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ContainerControlCommand3})
        Me.rtgFontColorForegorund.DropDownStyle = Janus.Windows.Ribbon.DropDownButtonStyle.MenuPopup
        Me.rtgFontColorForegorund.Icon = CType(resources.GetObject("rtgFontColorForegorund.Icon"), System.Drawing.Icon)
        Me.rtgFontColorForegorund.Key = "fontcolorforeground"
        Me.rtgFontColorForegorund.Name = "rtgFontColorForegorund"
        Me.rtgFontColorForegorund.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgFontColorForegorund.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgFontColorForegorund.Text = "DropDownCommand1"
        '
        'ContainerControlCommand3
        '
        Me.ContainerControlCommand3.Control = Me.ColorPickerForeground
        Me.ContainerControlCommand3.ControlWidth = 150
        Me.ContainerControlCommand3.Key = "ContainerControlCommand3"
        Me.ContainerControlCommand3.Name = "ContainerControlCommand3"
        Me.ContainerControlCommand3.Style = Janus.Windows.Ribbon.CommandStyle.Text
        '
        'ColorPickerForeground
        '
        Me.ColorPickerForeground.AutomaticButtonText = "Automatisch"
        Me.ColorPickerForeground.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.ColorPickerForeground.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorPickerForeground.Location = New System.Drawing.Point(24, 2)
        Me.ColorPickerForeground.MoreColorsButtonText = "Weitere Farben..."
        Me.ColorPickerForeground.Name = "ColorPickerForeground"
        Me.ColorPickerForeground.SelectedColor = System.Drawing.Color.Red
        Me.ColorPickerForeground.Size = New System.Drawing.Size(150, 150)
        Me.ColorPickerForeground.TabIndex = 1
        Me.ColorPickerForeground.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'RibbonGroupParagraph
        '
        Me.RibbonGroupParagraph.CenterItems = True
        Me.RibbonGroupParagraph.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CommandBox5, Me.CommandBox7})
        Me.RibbonGroupParagraph.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupParagraph
        Me.RibbonGroupParagraph.Icon = CType(resources.GetObject("RibbonGroupParagraph.Icon"), System.Drawing.Icon)
        Me.RibbonGroupParagraph.ImageKey = ""
        Me.RibbonGroupParagraph.Key = "startparagraph"
        Me.RibbonGroupParagraph.MergeOrder = 2200
        Me.RibbonGroupParagraph.Name = "RibbonGroupParagraph"
        Me.RibbonGroupParagraph.Text = "Absatz"
        '
        'CommandBox5
        '
        Me.CommandBox5.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox5.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CommandBox9, Me.CommandBox10})
        Me.CommandBox5.Key = "CommandBox5"
        Me.CommandBox5.Name = "CommandBox5"
        '
        'CommandBox9
        '
        Me.CommandBox9.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox9.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgParagraphBulletU, Me.rtgParagraphBulletO})
        Me.CommandBox9.Key = "CommandBox1"
        Me.CommandBox9.Name = "CommandBox9"
        '
        'rtgParagraphBulletU
        '
        Me.rtgParagraphBulletU.Icon = CType(resources.GetObject("rtgParagraphBulletU.Icon"), System.Drawing.Icon)
        Me.rtgParagraphBulletU.Key = "paragraphbulletu"
        Me.rtgParagraphBulletU.Name = "rtgParagraphBulletU"
        Me.rtgParagraphBulletU.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphBulletU.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphBulletU.Text = "Nicht nummerierte Liste"
        '
        'rtgParagraphBulletO
        '
        Me.rtgParagraphBulletO.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.DropDownCommand1, Me.DropDownCommand2, Me.SeparatorCommand1, Me.DropDownCommand3, Me.DropDownCommand4, Me.SeparatorCommand2, Me.DropDownCommand5, Me.DropDownCommand6, Me.SeparatorCommand3, Me.DropDownCommand7, Me.DropDownCommand8})
        Me.rtgParagraphBulletO.DropDownStyle = Janus.Windows.Ribbon.DropDownButtonStyle.MenuPopup
        Me.rtgParagraphBulletO.Icon = CType(resources.GetObject("rtgParagraphBulletO.Icon"), System.Drawing.Icon)
        Me.rtgParagraphBulletO.Key = "paragraphbulleto"
        Me.rtgParagraphBulletO.Name = "rtgParagraphBulletO"
        Me.rtgParagraphBulletO.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphBulletO.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphBulletO.Text = "Nummerierte Liste"
        '
        'DropDownCommand1
        '
        Me.DropDownCommand1.Key = "paragraphbulleto_nump"
        Me.DropDownCommand1.Name = "DropDownCommand1"
        Me.DropDownCommand1.Text = "Ziffern (Punkt)"
        '
        'DropDownCommand2
        '
        Me.DropDownCommand2.Key = "paragraphbulleto_numb"
        Me.DropDownCommand2.Name = "DropDownCommand2"
        Me.DropDownCommand2.Text = "Ziffern (Klammer)"
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        '
        'DropDownCommand3
        '
        Me.DropDownCommand3.Key = "paragraphbulleto_letsp"
        Me.DropDownCommand3.Name = "DropDownCommand3"
        Me.DropDownCommand3.Text = "Kleinbuchstaben (Punkt)"
        '
        'DropDownCommand4
        '
        Me.DropDownCommand4.Key = "paragraphbulleto_letsb"
        Me.DropDownCommand4.Name = "DropDownCommand4"
        Me.DropDownCommand4.Text = "Kleinbuchstaben (Klammer)"
        '
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        '
        'DropDownCommand5
        '
        Me.DropDownCommand5.Key = "paragraphbulleto_letbp"
        Me.DropDownCommand5.Name = "DropDownCommand5"
        Me.DropDownCommand5.Text = "Großbuchstaben (Punkt)"
        '
        'DropDownCommand6
        '
        Me.DropDownCommand6.Key = "paragraphbulleto_letbb"
        Me.DropDownCommand6.Name = "DropDownCommand6"
        Me.DropDownCommand6.Text = "Großbuchstaben (Klammer)"
        '
        'SeparatorCommand3
        '
        Me.SeparatorCommand3.Key = "SeparatorCommand3"
        Me.SeparatorCommand3.Name = "SeparatorCommand3"
        '
        'DropDownCommand7
        '
        Me.DropDownCommand7.Key = "paragraphbulleto_romp"
        Me.DropDownCommand7.Name = "DropDownCommand7"
        Me.DropDownCommand7.Text = "Römische Ziffern (Punkt)"
        '
        'DropDownCommand8
        '
        Me.DropDownCommand8.Key = "paragraphbulleto_romb"
        Me.DropDownCommand8.Name = "DropDownCommand8"
        Me.DropDownCommand8.Text = "Römische Ziffern (Klammer)"
        '
        'CommandBox10
        '
        Me.CommandBox10.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox10.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgParagraphOutdent, Me.rtgParagraphIndent})
        Me.CommandBox10.Key = "CommandBox2"
        Me.CommandBox10.Name = "CommandBox10"
        '
        'rtgParagraphOutdent
        '
        Me.rtgParagraphOutdent.Icon = CType(resources.GetObject("rtgParagraphOutdent.Icon"), System.Drawing.Icon)
        Me.rtgParagraphOutdent.Key = "paragraphoutdent"
        Me.rtgParagraphOutdent.Name = "rtgParagraphOutdent"
        Me.rtgParagraphOutdent.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphOutdent.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphOutdent.Text = "Einzug verkleinern"
        '
        'rtgParagraphIndent
        '
        Me.rtgParagraphIndent.Icon = CType(resources.GetObject("rtgParagraphIndent.Icon"), System.Drawing.Icon)
        Me.rtgParagraphIndent.Key = "paragraphindent"
        Me.rtgParagraphIndent.Name = "rtgParagraphIndent"
        Me.rtgParagraphIndent.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphIndent.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphIndent.Text = "Einzug vergrößern"
        '
        'CommandBox7
        '
        Me.CommandBox7.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox7.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CommandBox8})
        Me.CommandBox7.ItemsSpace = 15
        Me.CommandBox7.Key = "CommandBox7"
        Me.CommandBox7.Name = "CommandBox7"
        '
        'CommandBox8
        '
        Me.CommandBox8.BoxStyle = Janus.Windows.Ribbon.BoxStyle.Group
        Me.CommandBox8.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgParagraphLeft, Me.rtgParagraphCenter, Me.rtgParagraphRight})
        Me.CommandBox8.Key = "CommandBox8"
        Me.CommandBox8.Name = "CommandBox8"
        '
        'rtgParagraphLeft
        '
        Me.rtgParagraphLeft.Icon = CType(resources.GetObject("rtgParagraphLeft.Icon"), System.Drawing.Icon)
        Me.rtgParagraphLeft.Key = "paragraphleft"
        Me.rtgParagraphLeft.Name = "rtgParagraphLeft"
        Me.rtgParagraphLeft.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.rtgParagraphLeft.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphLeft.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphLeft.Text = "Linksbünding"
        '
        'rtgParagraphCenter
        '
        Me.rtgParagraphCenter.Icon = CType(resources.GetObject("rtgParagraphCenter.Icon"), System.Drawing.Icon)
        Me.rtgParagraphCenter.Key = "paragraphcenter"
        Me.rtgParagraphCenter.Name = "rtgParagraphCenter"
        Me.rtgParagraphCenter.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.rtgParagraphCenter.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphCenter.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphCenter.Text = "Zentriert"
        '
        'rtgParagraphRight
        '
        Me.rtgParagraphRight.Icon = CType(resources.GetObject("rtgParagraphRight.Icon"), System.Drawing.Icon)
        Me.rtgParagraphRight.Key = "paragraphright"
        Me.rtgParagraphRight.Name = "rtgParagraphRight"
        Me.rtgParagraphRight.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.rtgParagraphRight.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rtgParagraphRight.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.rtgParagraphRight.Text = "Rechtsbündig"
        '
        'RibbonGroupEdit
        '
        Me.RibbonGroupEdit.AllowAutoSizeItems = False
        Me.RibbonGroupEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.LabelCommandUndoRedo, Me.ButtonCommandUndo, Me.ButtonCommandRedo, Me.SeparatorCommandEdit, Me.LabelCommandEditSearch, Me.ButtonCommand4, Me.ButtonCommand5, Me.LabelCommand1})
        Me.RibbonGroupEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupEdit
        Me.RibbonGroupEdit.Icon = CType(resources.GetObject("RibbonGroupEdit.Icon"), System.Drawing.Icon)
        Me.RibbonGroupEdit.ImageKey = ""
        Me.RibbonGroupEdit.Key = "startedit"
        Me.RibbonGroupEdit.MergeOrder = 2300
        Me.RibbonGroupEdit.Name = "RibbonGroupEdit"
        Me.RibbonGroupEdit.Text = "Bearbeiten"
        '
        'LabelCommandUndoRedo
        '
        Me.LabelCommandUndoRedo.ForegroundStyle.FontBold = True
        Me.LabelCommandUndoRedo.Key = "LabelCommand3"
        Me.LabelCommandUndoRedo.Name = "LabelCommandUndoRedo"
        Me.LabelCommandUndoRedo.Text = "Letzte Aktionen"
        '
        'ButtonCommandUndo
        '
        Me.ButtonCommandUndo.Icon = CType(resources.GetObject("ButtonCommandUndo.Icon"), System.Drawing.Icon)
        Me.ButtonCommandUndo.Key = "editundo"
        Me.ButtonCommandUndo.Name = "ButtonCommandUndo"
        Me.ButtonCommandUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.ButtonCommandUndo.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommandUndo.Text = "Rückgängig"
        '
        'ButtonCommandRedo
        '
        Me.ButtonCommandRedo.Icon = CType(resources.GetObject("ButtonCommandRedo.Icon"), System.Drawing.Icon)
        Me.ButtonCommandRedo.Key = "editredo"
        Me.ButtonCommandRedo.Name = "ButtonCommandRedo"
        Me.ButtonCommandRedo.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.ButtonCommandRedo.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommandRedo.Text = "Wiederholen"
        '
        'SeparatorCommandEdit
        '
        Me.SeparatorCommandEdit.Key = "SeparatorCommand4"
        Me.SeparatorCommandEdit.Name = "SeparatorCommandEdit"
        '
        'LabelCommandEditSearch
        '
        Me.LabelCommandEditSearch.ForegroundStyle.FontBold = True
        Me.LabelCommandEditSearch.Key = "LabelCommand2"
        Me.LabelCommandEditSearch.Name = "LabelCommandEditSearch"
        Me.LabelCommandEditSearch.Text = "Text suchen"
        '
        'ButtonCommand4
        '
        Me.ButtonCommand4.Icon = CType(resources.GetObject("ButtonCommand4.Icon"), System.Drawing.Icon)
        Me.ButtonCommand4.Key = "editfind"
        Me.ButtonCommand4.Name = "ButtonCommand4"
        Me.ButtonCommand4.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand4.Text = "Suchen"
        '
        'ButtonCommand5
        '
        Me.ButtonCommand5.Icon = CType(resources.GetObject("ButtonCommand5.Icon"), System.Drawing.Icon)
        Me.ButtonCommand5.Key = "editreplace"
        Me.ButtonCommand5.Name = "ButtonCommand5"
        Me.ButtonCommand5.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand5.Text = "Ersetzen"
        '
        'LabelCommand1
        '
        Me.LabelCommand1.Key = "LabelCommand1"
        Me.LabelCommand1.Name = "LabelCommand1"
        '
        'RibbonGroupReferences
        '
        Me.RibbonGroupReferences.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgReferencesFootnote})
        Me.RibbonGroupReferences.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupReferences
        Me.RibbonGroupReferences.Icon = CType(resources.GetObject("RibbonGroupReferences.Icon"), System.Drawing.Icon)
        Me.RibbonGroupReferences.ImageKey = ""
        Me.RibbonGroupReferences.Key = "startreferences"
        Me.RibbonGroupReferences.MergeOrder = 2400
        Me.RibbonGroupReferences.Name = "RibbonGroupReferences"
        Me.RibbonGroupReferences.Text = "Referenzen"
        '
        'rtgReferencesFootnote
        '
        Me.rtgReferencesFootnote.Icon = CType(resources.GetObject("rtgReferencesFootnote.Icon"), System.Drawing.Icon)
        Me.rtgReferencesFootnote.Key = "referencesfootnote"
        Me.rtgReferencesFootnote.Name = "rtgReferencesFootnote"
        Me.rtgReferencesFootnote.Text = "Fußnote einfügen"
        '
        'ContainerControlCommand4
        '
        Me.ContainerControlCommand4.ControlWidth = 150
        Me.ContainerControlCommand4.Key = "ContainerControlCommand3"
        Me.ContainerControlCommand4.Name = "ContainerControlCommand3"
        Me.ContainerControlCommand4.Style = Janus.Windows.Ribbon.CommandStyle.Text
        '
        'ContainerControlCommand5
        '
        Me.ContainerControlCommand5.ControlWidth = 150
        Me.ContainerControlCommand5.Key = "ContainerControlCommand3"
        Me.ContainerControlCommand5.Name = "ContainerControlCommand3"
        Me.ContainerControlCommand5.Style = Janus.Windows.Ribbon.CommandStyle.Text
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.deletefootnote})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxFootnotes})
        Me.CommandManager.EditContextMenu.Key = ""
        Me.CommandManager.Id = New System.Guid("871660e7-c8f3-48d9-875c-f6c2b02be5f1")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 444)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(1095, 0)
        '
        'deletefootnote
        '
        Me.deletefootnote.Key = "deletefootnote"
        Me.deletefootnote.Name = "deletefootnote"
        Me.deletefootnote.Text = "Fußnote entfernen"
        '
        'ctxFootnotes
        '
        Me.ctxFootnotes.CommandManager = Me.CommandManager
        Me.ctxFootnotes.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.deletefootnote1})
        Me.ctxFootnotes.Key = "footnotes"
        Me.ctxFootnotes.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'deletefootnote1
        '
        Me.deletefootnote1.Key = "deletefootnote"
        Me.deletefootnote1.Name = "deletefootnote1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 444)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(1095, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 444)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(1095, 0)
        '
        'RichTextUIRessources
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.TopRebar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "RichTextUIRessources"
        Me.Size = New System.Drawing.Size(1095, 444)
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ribbon.ResumeLayout(False)
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxFootnotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtStart As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand2 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand3 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CommandBox1 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents ContainerControlCommand1 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents ContainerControlCommand2 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CommandBox3 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents rtgFontEnlarge As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgFontReduce As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CommandBox2 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents CommandBox4 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents rtgFontSuper As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgFontSub As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CommandBox6 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents rtgFontColorForegorund As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ContainerControlCommand3 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CommandBox5 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents CommandBox9 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents rtgParagraphBulletU As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgParagraphBulletO As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand1 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand2 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents DropDownCommand3 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand4 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand2 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents DropDownCommand5 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand6 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand3 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents DropDownCommand7 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand8 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents CommandBox10 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents rtgParagraphOutdent As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgParagraphIndent As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CommandBox7 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents CommandBox8 As Janus.Windows.Ribbon.CommandBox
    Friend WithEvents rtgParagraphLeft As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgParagraphCenter As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgParagraphRight As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand4 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand5 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgReferencesFootnote As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents RibbonGroupClipboard As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents RibbonGroupFont As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents RibbonGroupParagraph As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents RibbonGroupEdit As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents RibbonGroupReferences As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents FontPicker As Janus.Windows.EditControls.UIFontPicker
    Public WithEvents FontSizePicker As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents ColorPickerForeground As Janus.Windows.EditControls.UIColorPicker
    Friend WithEvents ContainerControlCommand4 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents ContainerControlCommand5 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents deletefootnote As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxFootnotes As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents deletefootnote1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents SeparatorCommandEdit As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents LabelCommandEditSearch As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents LabelCommand1 As Janus.Windows.Ribbon.LabelCommand
    Public WithEvents LabelCommandUndoRedo As Janus.Windows.Ribbon.LabelCommand
    Public WithEvents ButtonCommandUndo As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents ButtonCommandRedo As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgStartFontBold As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgStartFontItalic As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgStartFontUnderline As Janus.Windows.Ribbon.ButtonCommand
End Class
End Namespace

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Partial Class CERPPreviewPanel
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridLeft_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridRight_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPPreviewPanel))
        Me.UiPanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GridLeft = New Janus.Windows.GridEX.GridEX
        Me.PicturePreview = New System.Windows.Forms.PictureBox
        Me.GridRight = New Janus.Windows.GridEX.GridEX
        Me.LabelPreviewRow = New System.Windows.Forms.Label
        CType(Me.UiPanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GridLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicturePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager
        '
        Me.UiPanelManager.ContainerControl = Me
        Me.UiPanelManager.PanelPadding.Bottom = CType(resources.GetObject("UiPanelManager.PanelPadding.Bottom"), Integer)
        Me.UiPanelManager.PanelPadding.Left = CType(resources.GetObject("UiPanelManager.PanelPadding.Left"), Integer)
        Me.UiPanelManager.PanelPadding.Right = CType(resources.GetObject("UiPanelManager.PanelPadding.Right"), Integer)
        Me.UiPanelManager.PanelPadding.Top = CType(resources.GetObject("UiPanelManager.PanelPadding.Top"), Integer)
        Me.UiPanelManager.SplitterSize = 2
        Me.UiPanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.VS2005
        Me.uiPanel0.Id = New System.Guid("ee33c528-7ff1-49cf-9a27-55feea1ad2f9")
        Me.UiPanelManager.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager.BeginPanelInfo()
        Me.UiPanelManager.AddDockPanelInfo(New System.Guid("ee33c528-7ff1-49cf-9a27-55feea1ad2f9"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(546, 284), True)
        Me.UiPanelManager.AddFloatingPanelInfo(New System.Guid("ee33c528-7ff1-49cf-9a27-55feea1ad2f9"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseControlBackColor
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        resources.ApplyResources(Me.uiPanel0, "uiPanel0")
        Me.uiPanel0.Name = "uiPanel0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.uiPanel0Container, "uiPanel0Container")
        Me.uiPanel0Container.Name = "uiPanel0Container"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GridLeft, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PicturePreview, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GridRight, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelPreviewRow, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'GridLeft
        '
        Me.GridLeft.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GridLeft.CardBorders = False
        Me.GridLeft.CardCaptionFormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridLeft.CardCaptionFormatStyle.BackColorGradient = System.Drawing.Color.Empty
        Me.GridLeft.CardHeaders = False
        Me.GridLeft.CardWidth = 212
        Me.GridLeft.CenterSingleCard = False
        resources.ApplyResources(GridLeft_DesignTimeLayout, "GridLeft_DesignTimeLayout")
        Me.GridLeft.DesignTimeLayout = GridLeft_DesignTimeLayout
        resources.ApplyResources(Me.GridLeft, "GridLeft")
        Me.GridLeft.ExpandableCards = False
        Me.GridLeft.GroupByBoxVisible = False
        Me.GridLeft.Name = "GridLeft"
        Me.GridLeft.RowFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridLeft.ShowEmptyFields = False
        Me.GridLeft.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlFirst
        Me.GridLeft.View = Janus.Windows.GridEX.View.CardView
        Me.GridLeft.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'PicturePreview
        '
        resources.ApplyResources(Me.PicturePreview, "PicturePreview")
        Me.PicturePreview.Name = "PicturePreview"
        Me.PicturePreview.TabStop = False
        '
        'GridRight
        '
        Me.GridRight.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GridRight.CardBorders = False
        Me.GridRight.CardCaptionFormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridRight.CardCaptionFormatStyle.BackColorGradient = System.Drawing.Color.Empty
        Me.GridRight.CardHeaders = False
        Me.GridRight.CardWidth = 212
        Me.GridRight.CenterSingleCard = False
        resources.ApplyResources(GridRight_DesignTimeLayout, "GridRight_DesignTimeLayout")
        Me.GridRight.DesignTimeLayout = GridRight_DesignTimeLayout
        resources.ApplyResources(Me.GridRight, "GridRight")
        Me.GridRight.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.GridRight.ExpandableCards = False
        Me.GridRight.GroupByBoxVisible = False
        Me.GridRight.Name = "GridRight"
        Me.GridRight.RowFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridRight.ShowEmptyFields = False
        Me.GridRight.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlFirst
        Me.GridRight.View = Janus.Windows.GridEX.View.CardView
        Me.GridRight.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'LabelPreviewRow
        '
        resources.ApplyResources(Me.LabelPreviewRow, "LabelPreviewRow")
        Me.TableLayoutPanel1.SetColumnSpan(Me.LabelPreviewRow, 2)
        Me.LabelPreviewRow.Name = "LabelPreviewRow"
        '
        'CERPPreviewPanel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Controls.Add(Me.uiPanel0)
        Me.DoubleBuffered = True
        Me.Name = "CERPPreviewPanel"
        CType(Me.UiPanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.GridLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicturePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents GridLeft As Janus.Windows.GridEX.GridEX
    Public WithEvents GridRight As Janus.Windows.GridEX.GridEX
    Public WithEvents LabelPreviewRow As System.Windows.Forms.Label
    Public WithEvents PicturePreview As PictureBox
End Class
End Namespace

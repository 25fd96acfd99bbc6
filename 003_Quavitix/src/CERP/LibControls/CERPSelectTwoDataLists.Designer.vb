Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPSelectTwoDataLists
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPSelectTwoDataLists))
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.gridLeft = New Quavitix.CERP.LibControls.CERPSelectDataList()
        Me.gridRight = New Quavitix.CERP.LibControls.CERPSelectDataList()
        Me.CERPLine1 = New Quavitix.CERP.LibControls.CERPLine()
        Me.TableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayout
        '
        resources.ApplyResources(Me.TableLayout, "TableLayout")
        Me.TableLayout.Controls.Add(Me.gridLeft, 0, 1)
        Me.TableLayout.Controls.Add(Me.gridRight, 1, 1)
        Me.TableLayout.Controls.Add(Me.CERPLine1, 0, 0)
        Me.TableLayout.Name = "TableLayout"
        '
        'gridLeft
        '
        Me.gridLeft.ColumnCaption = "Name"
        Me.gridLeft.DataColumnMember = Nothing
        Me.gridLeft.DataMember = Nothing
        Me.gridLeft.DataSource = Nothing
        resources.ApplyResources(Me.gridLeft, "gridLeft")
        Me.gridLeft.Image = CType(resources.GetObject("gridLeft.Image"), System.Drawing.Bitmap)
        Me.gridLeft.ImageDisabled = Nothing
        Me.gridLeft.Name = "gridLeft"
        Me.gridLeft.ProposedID = 0
        Me.gridLeft.RadiobuttonSelectItemText = "D&ieses Element verwenden:"
        Me.gridLeft.RadiobuttonSelectNoneText = "K&eine Element verwenden"
        Me.gridLeft.ReturnsItem = True
        Me.gridLeft.RowIndex = -3
        Me.gridLeft.ShowAllButton = True
        Me.gridLeft.ShowAllButtonEnabled = True
        Me.gridLeft.TopBorder = False
        '
        'gridRight
        '
        Me.gridRight.ColumnCaption = "Name"
        Me.gridRight.DataColumnMember = Nothing
        Me.gridRight.DataMember = Nothing
        Me.gridRight.DataSource = Nothing
        resources.ApplyResources(Me.gridRight, "gridRight")
        Me.gridRight.Image = CType(resources.GetObject("gridRight.Image"), System.Drawing.Bitmap)
        Me.gridRight.ImageDisabled = Nothing
        Me.gridRight.Name = "gridRight"
        Me.gridRight.ProposedID = 0
        Me.gridRight.RadiobuttonSelectItemText = "D&ieses Element verwenden:"
        Me.gridRight.RadiobuttonSelectNoneText = "K&eine Element verwenden"
        Me.gridRight.ReturnsItem = True
        Me.gridRight.RowIndex = -3
        Me.gridRight.ShowAllButton = True
        Me.gridRight.ShowAllButtonEnabled = True
        Me.gridRight.TopBorder = False
        '
        'CERPLine1
        '
        Me.TableLayout.SetColumnSpan(Me.CERPLine1, 2)
        resources.ApplyResources(Me.CERPLine1, "CERPLine1")
        Me.CERPLine1.LineColor = System.Drawing.Color.Empty
        Me.CERPLine1.LineOfficeColor = True
        Me.CERPLine1.LineWidth = 0
        Me.CERPLine1.Name = "CERPLine1"
        Me.CERPLine1.set3DStyle = False
        '
        'CERPSelectTwoDataLists
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayout)
        Me.Name = "CERPSelectTwoDataLists"
        Me.TableLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayout As TableLayoutPanel
    Friend WithEvents gridLeft As CERPSelectDataList
    Friend WithEvents gridRight As CERPSelectDataList
    Friend WithEvents CERPLine1 As CERPLine
End Class
End Namespace

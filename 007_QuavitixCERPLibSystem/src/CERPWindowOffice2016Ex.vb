' Provides a dialog window base with a header area (caption text, optional description line,
' optional icon and a logo pinned to the right edge) whose layout is rebuilt whenever a caption
' setting changes. Each caption property setter stores its value and then calls
' InitializeDialogAppearance, which sets fonts, positions and panel visibility and copies the
' caption image and text into the content panel. OnLoad applies the framework dialog options,
' starts a 100 ms timer and then forces OnResize so the caption width leaves room for the logo.
' OnFormClosed stops and disposes that timer. OnSetAppearance colours the title panel, and
' ApplyFilterBase turns a grid's filter row into a filter condition.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports Janus.Windows.GridEX
Imports System.Data

Public Class CERPWindowOffice2016Ex

    ''' <summary>
    ''' Stored for derived dialogs through DataObject and DataRow; nothing in this class reads
    ''' either field.
    ''' </summary>
    Protected m_dataObject As Object
    Protected m_row As DataRow
    ''' <summary>
    ''' Started in OnLoad with a 100 ms interval and stopped and disposed in OnFormClosed;
    ''' WithEvents lets derived dialogs handle its Tick.
    ''' </summary>
    Protected WithEvents m_updatetimer As New Timer

    ''' <summary>
    ''' With these defaults the caption area is shown, the description line is hidden and the
    ''' old-style panel caption is off.
    ''' </summary>
    Private mIsCaptionArea As Boolean = True
    Private mIsCaptionAreaIcon As Boolean
    Private mIsCaptionAreaTextSmall As Boolean
    Private mIsCaptionDescription As Boolean = False
    Private mIsCaptionOldStyle As Boolean = False
    Protected mCaptionText As String = ""
    Protected mCaptionDescription As String = ""
    Protected mCaptionImage As Image
    ''' <summary>
    ''' Filled only through AddMandatoryControlsListText; nothing in this class reads the list.
    ''' </summary>
    Public Property MandatoryControlsText As List(Of Object) = New List(Of Object)

    <Obsolete("This method is deprecated, use DialogCaption.Text instead.")> _
    Public Property Caption As String
        Get
            Return mCaptionText
        End Get
        Set(ByVal value As String)
            ' DialogCaption.Text has to be set before the relayout, because
            ' InitializeDialogAppearance copies it into PanelContent.Text.
            mCaptionText = value
            Me.DialogCaption.Text = value
            Me.InitializeDialogAppearance()
        End Set
    End Property
    Public Property CaptionDescription As String
        Get
            Return mCaptionDescription
        End Get
        Set(ByVal value As String)
            ' The relayout only shows or hides the description label; the label's text is copied
            ' from this field in OnLoad.
            mCaptionDescription = value
            Me.InitializeDialogAppearance()
        End Set
    End Property
    Public Property CaptionImage As Image
        Get
            Return mCaptionImage
        End Get
        Set(ByVal value As Image)
            mCaptionImage = value
            Me.InitializeDialogAppearance()
        End Set
    End Property

    Public Property DataObject As Object
        Get
            Return m_dataObject
        End Get
        Set(ByVal value As Object)
            m_dataObject = value
        End Set
    End Property

    Public Property DataRow As DataRow
        Get
            Return m_row
        End Get
        Set(ByVal value As DataRow)
            m_row = value
        End Set
    End Property
    Public Property IsCaptionArea As Boolean
        Get
            Return mIsCaptionArea
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionArea = value
            Me.InitializeDialogAppearance()
        End Set
    End Property
    ''' <summary>
    ''' OnLoad assigns this property rather than the field, so an override is also called when the
    ''' framework suppresses the icon.
    ''' </summary>
    Public Overridable Property IsCaptionAreaIcon As Boolean
        Get
            Return mIsCaptionAreaIcon
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionAreaIcon = value
            Me.InitializeDialogAppearance()
        End Set
    End Property
    Public Property IsCaptionAreaTextSmall As Boolean
        Get
            Return mIsCaptionAreaTextSmall
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionAreaTextSmall = value
            Me.InitializeDialogAppearance()
        End Set
    End Property
    Public Property IsCaptionDescription As Boolean
        Get
            Return mIsCaptionDescription
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionDescription = value
            Me.InitializeDialogAppearance()
        End Set
    End Property
    Public Property IsCaptionOldStyle As Boolean
        Get
            Return mIsCaptionOldStyle
        End Get
        Set(ByVal value As Boolean)
            mIsCaptionOldStyle = value
            Me.InitializeDialogAppearance()
        End Set
    End Property

    Public Property PictureLogoImage() As Image
        Get
            Return picLogo.Image
        End Get
        Set(ByVal value As Image)
            ' Writes straight to the picture box and does no relayout.
            picLogo.Image = value
        End Set
    End Property

    Public ReadOnly Property PictureLogo As PictureBox
        Get
            Return picLogo
        End Get
    End Property

    Public Sub New()
        ' Set before InitializeComponent, which must run before InitializeDialogAppearance because
        ' the latter touches the designer controls.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.InitializeDialogAppearance()

    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        ' The timer is stopped before it is disposed, so no Tick arrives during disposal.
        If Not (m_updatetimer Is Nothing) Then m_updatetimer.Stop()
        Memory.DisposeObject(m_updatetimer)
    End Sub

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        Dim col As Color
        MyBase.OnSetAppearance(bDontStyle)

        CERPAppearance.Set(PanelManager, False)
        CERPAppearance.Set(JanusSuperTip, False)

        ' With enhanced titles, the title background runs diagonally from BackColor3 at brightness
        ' factor 1.06 to a second colour. That second colour comes from the modified-container
        ' colour if PanelContent's id is listed, and otherwise from the same base colour at factor
        ' 1.
        If CERPAppearance.EnableEnhancedWindowTitles Then
            col = PanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.BackColor3)
            PanelTitle.InnerContainerFormatStyle.BackColor = RGBHSL.ModifyBrightness(col, 1.06)

            If (CERPAppearance.ModifiedContainerPanels.Contains(PanelContent.Id)) Then
                PanelTitle.InnerContainerFormatStyle.BackColorGradient = CERPAppearance.GetModifiedOffice2010PanelContainerBackcolor(PanelManager)
            Else
                PanelTitle.InnerContainerFormatStyle.BackColorGradient = RGBHSL.ModifyBrightness(col, 1)
            End If
            PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal

        Else
            PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.None
            PanelTitle.InnerContainerFormatStyle.BackColorGradient = CERPAppearance.GetPanelBackgroundColor(PanelManager)
            PanelTitle.InnerContainerFormatStyle.BackColor = CERPAppearance.GetPanelBackgroundColor(PanelManager)
        End If

    End Sub

    Protected Sub InitializeDialogAppearance()
        ' Panels(1) shows its built-in caption only in old style; Panels(0), the header area, is
        ' closed further down when IsCaptionArea is False.
        If mIsCaptionOldStyle Then
            PanelManager.Panels(1).CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Else
            PanelManager.Panels(1).CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        End If

        ' Small text is 9 pt, top-aligned and 22 px high; otherwise the text is 14 pt,
        ' middle-aligned and 32 px high.
        If mIsCaptionAreaTextSmall Then
            Me.DialogCaption.Font = New Font(Me.DialogCaption.Font.Name, 9)
            Me.DialogCaption.TextAlign = ContentAlignment.TopLeft
            Me.DialogCaption.Top = 8
            Me.DialogCaption.Height = 22
        Else
            Me.DialogCaption.Font = New Font(Me.DialogCaption.Font.Name, 14)
            Me.DialogCaption.TextAlign = ContentAlignment.MiddleLeft
            Me.DialogCaption.Top = 8
            Me.DialogCaption.Height = 32
        End If

        ' This block comes after the size block and overrides it: with a description the caption
        ' is always 11 pt bold, Top 4, 22 px, whatever IsCaptionAreaTextSmall says.
        If mIsCaptionDescription Then
            Me.DialogCaptionDescription.Show()
            Me.DialogCaptionDescription.Font = New Font(Me.DialogCaption.Font.Name, 9, FontStyle.Regular)
            Me.DialogCaption.Font = New Font(Me.DialogCaption.Font.Name, 11, FontStyle.Bold)
            Me.DialogCaption.Top = 4
            Me.DialogCaption.Height = 22
            Me.DialogCaption.TextAlign = ContentAlignment.TopLeft
        Else
            Me.DialogCaptionDescription.Hide()
        End If

        ' The caption width ignores the logo here, e.g. ClientSize.Width 600 without an icon gives
        ' Left 10 and Width 580; OnResize narrows it again afterwards.
        If mIsCaptionAreaIcon Then
            Me.picDialogIcon.Show()
            Me.DialogCaption.Left = picDialogIcon.Left + picDialogIcon.Width + 10
            Me.DialogCaption.Width = Me.ClientSize.Width - 10 - Me.DialogCaption.Left
        Else
            Me.picDialogIcon.Hide()
            Me.DialogCaption.Left = 10
            Me.DialogCaption.Width = Me.ClientSize.Width - 10 - Me.DialogCaption.Left
        End If
        ' The description follows the caption's final Left, so it must be set after the icon
        ' block.
        Me.DialogCaptionDescription.Left = DialogCaption.Left + 1

        Me.PanelManager.Panels(0).Closed = Not mIsCaptionArea

        ' Both the content panel and the header icon show the same CaptionImage, which can be
        ' Nothing.
        Me.PanelContent.Image = mCaptionImage
        picDialogIcon.Image = mCaptionImage
        PanelContent.Text = DialogCaption.Text

        ' Clears the placeholder text so an unused description label stays empty.
        If Me.DialogCaptionDescription.Text = "Description (optional)" Then
            Me.DialogCaptionDescription.Text = ""
        End If

    End Sub

    Public Sub AddMandatoryControlsListText(element As Object)
        MandatoryControlsText.Add(element)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        MyBase.OnLoad(e)

        ' Pins the logo to the right edge.
        picLogo.Left = Me.ClientSize.Width - picLogo.Width

        DialogCaptionDescription.Text = mCaptionDescription

        ' For example, ClientSize.Width 600, DialogCaption.Left 10 and a logo 120 px wide give a
        ' caption width of 600 - 10 - 120 - 5 = 465.
        DialogCaption.Width = Me.ClientSize.Width - DialogCaption.Left - ((picLogo.Width)) - 5

        If FrameWork.Options_Dialog.HeaderLogo IsNot Nothing Then picLogo.BackgroundImage = FrameWork.Options_Dialog.HeaderLogo

        ' Assigning the property triggers a relayout, which resets the caption width without the
        ' logo margin; the OnResize call below restores the margin.
        If FrameWork.Options_Dialog.SuppressCaptionAreaIcon Then IsCaptionAreaIcon = False

        m_updatetimer.Interval = 100

        m_updatetimer.Start()
        ' Runs last, so the logo-aware width wins over any width set by the relayouts above.
        Me.OnResize(New EventArgs())

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' The checks skip layout while the designer controls are still Nothing.
        If picLogo IsNot Nothing Then
            picLogo.Left = Me.ClientSize.Width - picLogo.Width
            If DialogCaption IsNot Nothing Then DialogCaption.Width = Me.ClientSize.Width - DialogCaption.Left - ((picLogo.Width)) - 5
        End If
    End Sub

    ''' <summary>
    ''' Each filter-row cell with a non-Nothing value becomes one condition. The first becomes the
    ''' root condition and later ones are added to it, e.g. Id = 5 and Name = "Sm" give Id Equal 5
    ''' with Name BeginsWith "Sm" added.
    ''' </summary>
    Protected Sub ApplyFilterBase(ByVal grid As GridEX)
        Dim op As Janus.Windows.GridEX.GridEXFilterCondition = New Janus.Windows.GridEX.GridEXFilterCondition
        Dim cond As Janus.Windows.GridEX.GridEXFilterCondition
        Dim val As Object
        Dim first As Boolean = True
        Dim fFilterSet As Boolean = False

        ' Without a filter row the grid's existing filter is left unchanged.
        If grid.FilterRow Is Nothing Then Exit Sub

        For Each cll As GridEXCell In grid.FilterRow.Cells

            val = cll.Value

            If Not val Is Nothing Then

                fFilterSet = True

                If first Then
                    first = False

                    op.Column = cll.Column
                    op.Value1 = val
                    ' Matched on the lower-cased full type name: only Int32 and DateTime get
                    ' Equal, and every other type, including other numeric types, gets BeginsWith.
                    Select Case val.GetType().ToString.ToLower
                        Case "system.int32"
                            op.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            op.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            op.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    End Select

                Else

                    cond = New Janus.Windows.GridEX.GridEXFilterCondition
                    cond.Column = cll.Column
                    cond.Value1 = val
                    Select Case val.GetType().ToString.ToLower
                        Case "system.int32"
                            cond.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            cond.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            cond.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    End Select

                    op.AddCondition(cond)

                End If

            End If

        Next

        ' If every cell was Nothing, the grid's filter is cleared instead of being set to an empty
        ' condition.
        If fFilterSet Then
            grid.RootTable.FilterCondition = op
        Else
            grid.RootTable.FilterCondition = Nothing
        End If

    End Sub

End Class

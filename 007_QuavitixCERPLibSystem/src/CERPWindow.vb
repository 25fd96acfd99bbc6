' Base form for the application's windows, tying them into the shared appearance, localisation and
' help systems. On load the control texts are localised, an inherited help-button mode is resolved
' from the global dialog options, and a 100 ms timer starts that calls OnFormUpdate until the form
' closes. The form is registered with CERPAppearance while its window handle exists, and
' OnSetAppearance decides whether an Office-style frame adorner is kept. Subclasses also get
' helpers for filtering a GridEX from its filter row, binding combo boxes to DataSet columns,
' pausing redraw and listing nested controls.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI
Imports Janus.Windows.Ribbon


Public Class CERPWindow
    Inherits System.Windows.Forms.Form
    Implements IContentUpdatable
    Implements IAppearanceCustom

    ' Notwendig, um die UI zu sperren
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As IntPtr
    ''' <summary>
    ''' Window message passed to SendMessage by SuspendDrawing and ResumeDrawing; a zero wParam
    ''' turns redraw off and a nonzero one turns it back on.
    ''' </summary>
    Private Const WM_SETREDRAW = 11

    ''' <summary>
    ''' Declared WithEvents so the Tick handler below can use Handles. It runs only between OnLoad
    ''' and OnClosed.
    ''' </summary>
    Protected WithEvents m_updatetimer As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Read only by OnSetAppearance, so a change takes effect on the next appearance pass, not at
    ''' once.
    ''' </summary>
    Private mIsOfficeStyle As Boolean = True

    Public Property IsOfficeStyle() As Boolean
        Get
            Return mIsOfficeStyle
        End Get
        Set(ByVal Value As Boolean)
            mIsOfficeStyle = Value
        End Set
    End Property
    ''' <summary>
    ''' Created lazily by OnSetAppearance and disposed there whenever the Office-style conditions no
    ''' longer hold.
    ''' </summary>
    Private mOfficeAdorner As OfficeFormAdorner

    ' Wenn auf False gesetzt, wird CERPAppearance.Set bei OnLoad
    ' nicht aufgerufen, falls mAutoAdorner nicht ausgeschaltet wird
    ' (wie bei Mahnungsdruck)
    Protected m_autoappearance As Boolean = True
    ''' <summary>
    ''' When False, no adorner is created even under an Office base style, and any existing one is
    ''' disposed.
    ''' </summary>
    Protected m_useadorner As Boolean = True

    ''' <summary>
    ''' Inherited is replaced in OnLoad by Enabled or Disabled, so after loading this holds one of
    ''' those two unless it is set again.
    ''' </summary>
    Protected m_helpbuttonmode As CERPDialog.HelpButtonModes = CERPDialog.HelpButtonModes.Inherited
    ''' <summary>
    ''' A context that is empty after trimming counts as none: the title-bar help button stays
    ''' hidden, and F1 and help clicks do nothing.
    ''' </summary>
    Protected m_helpcontext As String = ""

    Public Property HelpButtonMode() As CERPDialog.HelpButtonModes
        Get
            Return m_helpbuttonmode
        End Get
        Set(ByVal Value As CERPDialog.HelpButtonModes)
            m_helpbuttonmode = Value
        End Set
    End Property
    Public Property HelpContext() As String
        Get
            Return m_helpcontext
        End Get
        Set(ByVal Value As String)
            m_helpcontext = Value
        End Set
    End Property
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overridable Sub DisposeDataResources()
    End Sub

    ''' <summary>
    ''' Empty IContentUpdatable hooks that subclasses override to refresh their content.
    ''' </summary>
    Public Overridable Sub ContentUpdate() Implements IContentUpdatable.ContentUpdate
    End Sub
    Public Overridable Sub ContentUpdateFinished() Implements IContentUpdatable.ContentUpdateFinished
    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises Load, so CERPWindow_Load applies the appearance and sets texts before
    ''' the rest of this method runs.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        CERPResourceManager.SetTextForAllControls(Me)

        If m_helpbuttonmode = CERPDialog.HelpButtonModes.Inherited Then
            If FrameWork.Options_Dialog.IsHelpButton Then
                m_helpbuttonmode = CERPDialog.HelpButtonModes.Enabled
            Else
                m_helpbuttonmode = CERPDialog.HelpButtonModes.Disabled
            End If
        End If

        ' The help button shows only if a context exists and the resolved mode is Enabled. For
        ' example, with Inherited mode, IsHelpButton True and context "Orders", the button shows;
        ' with context "  " it stays hidden whatever the mode.
        If HelpContext.Trim.Length > 0 Then
            MyBase.HelpButton = (m_helpbuttonmode = CERPDialog.HelpButtonModes.Enabled)
        Else
            MyBase.HelpButton = False

        End If

        Me.m_updatetimer.Interval = 100
        Me.m_updatetimer.Start()
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' The timer is stopped before the base close logic so no OnFormUpdate tick arrives for a
        ' closed form.
        Me.m_updatetimer.Stop()
        MyBase.OnClosed(e)
    End Sub
    Private Sub m_updatetimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        OnFormUpdate()
    End Sub
    Protected Overridable Sub OnFormUpdate()
    End Sub


    Private Sub CERPWindow_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops Windows Forms from entering its own context-help cursor mode. TopMost
        ' is cleared so the help window can appear above this form.
        e.Cancel = True
        If HelpContext.Trim.Length > 0 Then
            MyBase.TopMost = False
            HelpSystem.ShowContextHelp(HelpContext)
        End If
    End Sub
    Private Sub CERPWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help only when the resolved mode is Enabled, which matches the rule for the
        ' title-bar button.
        If e.KeyCode = System.Windows.Forms.Keys.F1 And Me.HelpButtonMode = CERPDialog.HelpButtonModes.Enabled Then
            If HelpContext.Trim.Length > 0 Then
                MyBase.TopMost = False
                HelpSystem.ShowContextHelp(HelpContext)
            End If
        End If
    End Sub

    ''' <summary>
    '''  Wendet die Werte der Filterzeile als Filter auf das Grid an
    ''' </summary>
    ''' <param name="grid"></param>
    ''' <remarks></remarks>
    Protected Sub ApplyFilterBase(ByVal grid As Janus.Windows.GridEX.GridEX)
        ' Builds a single condition tree. The first filter-row cell with a value becomes the main
        ' condition, and each later one is attached to it with AddCondition. For example, Int32 42
        ' in column A and "Mü" in column B give "A Equal 42" with "B BeginsWith Mü" added beneath
        ' it.
        Dim cell As Janus.Windows.GridEX.GridEXCell
        Dim mainfilter As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim subfilter As Janus.Windows.GridEX.GridEXFilterCondition
        Dim value As Object
        Dim isfirst As Boolean = True
        Dim hasfilter As Boolean = False

        ' Without a filter row the grid's current filter is left untouched.
        If grid.FilterRow Is Nothing Then
            Exit Sub
        End If

        For Each cell In grid.FilterRow.Cells


            value = cell.Value

            If Not value Is Nothing Then
                hasfilter = True
                If isfirst Then
                    isfirst = False

                    mainfilter.Column = cell.Column
                    mainfilter.Value1 = value

                    ' The runtime type name is compared in lower case. Only Int32 and DateTime
                    ' match exactly; strings, Decimal, Int64 and every other type use a prefix
                    ' match.
                    Select Case value.GetType.ToString.ToLower
                        Case "system.int32" ' ist es Integer, dann exakt filtern
                            mainfilter.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            mainfilter.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            mainfilter.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    End Select

                Else


                    subfilter = New Janus.Windows.GridEX.GridEXFilterCondition
                    subfilter.Column = cell.Column
                    subfilter.Value1 = value


                    ' As with the first condition, Int32 and DateTime values filter exactly.
                    Select Case value.GetType.ToString.ToLower
                        Case "system.int32" ' ist es Integer, dann exakt filtern
                            subfilter.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            subfilter.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            subfilter.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    End Select

                    mainfilter.AddCondition(subfilter)
                End If
            End If
        Next

        ' If every cell was Nothing, the filter is removed so all rows show again.
        If hasfilter Then ' überhaupt was gefilltert?
            grid.RootTable.FilterCondition = mainfilter
        Else
            grid.RootTable.FilterCondition = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Registration follows the handle's lifetime, so a recreated handle registers the form again.
    ''' </summary>
    Private Sub CERPWindow_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        CERPAppearance.RegisterForm(Me)

    End Sub

    Private Sub CERPWindow_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        CERPAppearance.UnregisterForm(Me)
    End Sub

    Private Sub CERPWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Er gibt einen Fehler, wenn die Komponente Mainwindow abgeleitet wird, deshalb wird eine Abänderung vorgenommen
        If Not Me.DesignMode Then
            ' Skipped in the designer so runtime styling does not run on the design surface.
            CERPAppearance.Set(Me, False)
        End If

        CERPResourceManager.SetTextForAllControls(Me)
    End Sub

#Region "Appearance"

    ''' <summary>
    ''' When automatic appearance is off, bDontStyle is set through ByRef to tell the caller to skip
    ''' styling, and nothing here is touched. Otherwise the adorner is kept only when IsOfficeStyle,
    ''' m_useadorner and CERPAppearance.UseWindowAdorner all hold and the base style is Office or
    ''' Office2007. PanelManager, the super-tip and any adorner are then styled.
    ''' </summary>
    Public Overridable Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

        If Not Me.m_autoappearance Then
            bDontStyle = True
            Exit Sub
        End If


        If mIsOfficeStyle Then
            If m_useadorner And CERPAppearance.UseWindowAdorner And (CERPAppearance.BaseStyle = CERPAppearance.BaseStyles.Office2007 Or CERPAppearance.BaseStyle = CERPAppearance.BaseStyles.Office) Then
                'Custom frame color
                If mOfficeAdorner Is Nothing Then
                    mOfficeAdorner = New OfficeFormAdorner

                    ' Glass is read only at creation, so a later change to
                    ' CERPAppearance.EnableGlassEffect does not reach an existing adorner.
                    mOfficeAdorner.EnableGlassEffect = CERPAppearance.EnableGlassEffect

                    mOfficeAdorner.Form = Me
                    ' The form shrinks once, when the adorner is created. For example,
                    ' 500x400 becomes 490x390.
                    Me.Width = Me.Width - 10
                    Me.Height = Me.Height - 10
                End If

            Else
                If mOfficeAdorner IsNot Nothing Then
                    mOfficeAdorner.Dispose()
                    mOfficeAdorner = Nothing
                End If
            End If
        Else
            If mOfficeAdorner IsNot Nothing Then
                mOfficeAdorner.Dispose()
                mOfficeAdorner = Nothing
            End If
        End If

        ' These calls run on every path through the branches above, so the adorner is styled only
        ' if it survived them.
        CERPAppearance.Set(Me.PanelManager, False)
        CERPAppearance.Set(Me.JanusSuperTip, False)
        If mOfficeAdorner IsNot Nothing Then
            CERPAppearance.Set(mOfficeAdorner, False)
        End If

    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub


#End Region

    Public Function GetAllControls() As List(Of Control)
        ' Returns a depth-first pre-order list in which each control comes before its descendants.
        ' A panel P holding buttons B1 and B2, followed by textbox T, gives P, B1, B2, T.
        Return GetAllControlsRec(Me.Controls)
    End Function
    Protected Function GetAllControlsRec(ByVal ctls As IList) As List(Of Control)
        Dim result As New List(Of Control)
        For Each ctl As Control In ctls
            result.Add(ctl)
            result.AddRange(GetAllControlsRec(ctl.Controls))
        Next

        Return result
    End Function
    Protected Sub AddComboBinding(ByVal ctl As Janus.Windows.EditControls.UIComboBox, ByVal propertyname As String, ByVal bindingsource As DataSet, ByVal bindingtable As String, ByVal bindingmember As String, ByVal displaysource As DataSet, ByVal displaytable As String, ByVal displaymember As String, ByVal valuemember As String)

        ' Only the binding side is checked. If the table or column is missing, a message is shown
        ' instead of an exception being thrown, and the combo keeps its existing bindings and
        ' source.
        If bindingsource.Tables.Contains(bindingtable) AndAlso bindingsource.Tables(bindingtable).Columns.Contains(bindingmember) Then
            ' With no value member, the display column also supplies the bound value.
            If valuemember = "" Then
                valuemember = displaymember
            End If
            ' Existing bindings are cleared first, so calling this again for the same property
            ' does not add a second binding.
            ctl.DataBindings.Clear()
            ctl.DataSource = displaysource
            ctl.DataMember = displaytable
            ctl.DisplayMember = displaymember
            ctl.ValueMember = valuemember

            ' Set before Add so the new binding writes the selection back to the DataSet as soon
            ' as it changes, not on validation.
            ctl.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

            ' The data member path is "table.column" against the DataSet itself.
            ctl.DataBindings.Add(propertyname, bindingsource, bindingtable & "." & bindingmember)

        Else
            CERPException.ShowException(New CERPException(0, "Die Spalte '" & bindingmember & "' konnte in der Tabelle '" & bindingtable & "' nicht gefunden werden. Die Datenbindung an diese Spalte wird nicht durchgeführt.", Nothing, False), False, Nothing)
        End If

    End Sub


    ''' <summary>
    ''' Stoppt das Aktualisieren des Formulars
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SuspendDrawing()
        Try
            ' Reading Handle creates the handle if needed. Errors are swallowed here, unlike in
            ' ResumeDrawing, and each call should be paired with a ResumeDrawing.
            SendMessage(Me.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stoppt das Aktualisieren eines Controls
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SuspendDrawing(ByVal ctl As System.Windows.Forms.Control)
        Try
            SendMessage(ctl.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Startet das Aktualisieren des Formulars
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ResumeDrawing(Optional ByVal forcerefresh As Boolean = False)
        ' Turning redraw back on does not repaint what changed meanwhile, hence the optional
        ' Refresh.
        SendMessage(Me.Handle, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            Me.Refresh()
        End If
    End Sub

    Public Sub ResumeDrawing(ByVal ctl As Control, Optional ByVal forcerefresh As Boolean = False)
        SendMessage(ctl.Handle, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            ctl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Gibt darüber Auskunft, ob das Fenster bereits aufgebaut ist
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsCreated() As Boolean Implements IContentUpdatable.IsCreated
        ' Reports whether the form's underlying window has been created, which callers of
        ' IContentUpdatable can check before updating content.
        Return MyBase.Created
    End Function


End Class

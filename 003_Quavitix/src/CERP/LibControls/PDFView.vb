' Wraps a PDF viewer ActiveX control, hosted through a nested `AxHost` subclass, behind a typed
' WinForms API. Display settings are stored in fields and also pushed to the viewer. `LoadFile`
' pushes them again after each successful load. Every viewer call is late-bound on an `Object`, so
' methods are resolved by name at run time. Any exception from a call, including one from a
' missing viewer, reaches the caller.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CERP.LibControls
Public Class PDFView

    ''' <summary>
    ''' Returned by `isInitialized`; nothing in this class changes it from `False`.
    ''' </summary>
    Private m_isInitialized As Boolean = False
    ''' <summary>
    ''' These fields keep each setting the caller chose, independent of the viewer, so `LoadFile`
    ''' can apply them to a newly loaded document.
    ''' </summary>
    Private m_ShowToolBar As Boolean = True
    Private m_ShowScrollBars As Boolean = True
    Private m_LayoutMode As PDFLayoutMode = PDFLayoutMode.DontCare
    Private m_PageMode As PDFPageMode = PDFPageMode.none
    Private m_ViewMode As PDFViewMode = PDFViewMode.Fit

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Class PDFHost. 
    ''' </summary>
    Private Class PDFHost
        Inherits System.Windows.Forms.AxHost
        ''' <summary>
        ''' The string is the class ID of the ActiveX control that `AxHost` creates and hosts.
        ''' </summary>
        Public Sub New(ByVal sCLSID As String)
            MyBase.New(sCLSID)
        End Sub
        'interface to Adobe PDF ActiveX control
        Public ReadOnly Property Viewer() As Object
            Get
                ' Returns the underlying control object, or `Nothing` if it cannot be obtained, so
                ' callers must expect `Nothing`.
                Try
                    Return Me.GetOcx
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property

        'override the dispose method which releases 
        'the resources used by our AxHost derived class
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Errors from releasing the viewer are swallowed, so the base `Dispose` always runs.
            Try
                ' Calls `Viewer` twice, and each call asks `GetOcx` again.
                If Me.Viewer IsNot Nothing Then Me.Viewer.Dispose()
            Catch ex As Exception
            End Try
            MyBase.Dispose(disposing)
        End Sub
    End Class 'PDFHost.

#Region "Properties"
    <Browsable(False)> _
    Public ReadOnly Property isInitialized() As Boolean
        Get
            Return m_isInitialized
        End Get
    End Property
    ''' <summary>
    ''' Page and document layout options include the following.
    ''' </summary>
    <Category("Darstellung")> _
    <Description("Legt den Layout Modus für das PDF-Dokument fest, oder liest diese aus.")> _
    <DefaultValue(GetType(PDFLayoutMode), "DontCare")> _
    Public Property LayoutMode() As PDFLayoutMode
        Get
            Return m_LayoutMode
        End Get
        Set(ByVal Value As PDFLayoutMode)
            ' The field is stored before the viewer call, so it keeps the new value even if that
            ' call fails.
            m_LayoutMode = Value
            Try
                ' The enum member name is passed as the string, e.g. `PDFLayoutMode.DontCare`
                ' becomes "DontCare".
                m_PDFHost.Viewer.setLayoutMode(m_LayoutMode.ToString())
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Page and document layout options include the following.
    ''' </summary>
    <Category("Darstellung")> _
    <Description("Legt den Modus für die Seitendarstellung fest,oder liest diese aus.")> _
    <DefaultValue(GetType(PDFPageMode), "none")> _
    Public Property PageMode() As PDFPageMode
        Get
            Return m_PageMode
        End Get
        Set(ByVal Value As PDFPageMode)
            m_PageMode = Value
            Try
                ' Same pattern as `LayoutMode`: the member name, such as "none", goes to the
                ' viewer's `setPageMode`.
                m_PDFHost.Viewer.setPageMode(m_PageMode.ToString())
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Determines whether the toolbar is hidden or shown in the contorl.
    ''' </summary>
    <Category("Layout")> _
    <Description("Bestimmt, ob die ToolBar angezeigt werden soll.")> _
    <DefaultValue(True)> _
    Public Property ShowToolBar() As Boolean
        Get
            Return m_ShowToolBar
        End Get
        Set(ByVal Value As Boolean)
            m_ShowToolBar = Value
            Try
                ' The Boolean is passed straight to the viewer; the cached field still decides the
                ' value reapplied on the next load.
                m_PDFHost.Viewer.setShowToolbar(Value)
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Determines whether the scroll bar is visible in the control.
    ''' </summary>
    <Category("Layout")> _
    <Description("Bestimmt, ob die ScrollBars angezeigt werden sollen.")> _
    <DefaultValue(True)> _
    Public Property ShowScrollBars() As Boolean
        Get
            Return m_ShowScrollBars
        End Get
        Set(ByVal Value As Boolean)
            m_ShowScrollBars = Value
            Try
                m_PDFHost.Viewer.setShowScrollbars(Value)
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    '''<summary>
    ''' Possible values: 
    ''' None - no scaling is performed. 
    ''' H - Fit the page width to the viewing area.
    ''' V – Fit the page height to the viewing area.
    ''' Fit – Fit the entire page to the viewing area.
    '''</summary>
    <Category("Darstellung")> _
    <Description("Legt den Modus für die Seiteneinpassung fest, oder liest diese aus.")> _
    <DefaultValue(GetType(PDFViewMode), "Fit")> _
    Public Property ViewMode() As PDFViewMode
        Get
            Return m_ViewMode
        End Get
        Set(ByVal Value As PDFViewMode)
            ' Cached first, so `LoadFile` reapplies this fit mode to documents opened later.
            m_ViewMode = Value
            Try
                ' For example, `PDFViewMode.Fit` sends "Fit" to `setView`.
                m_PDFHost.Viewer.setView(m_ViewMode.ToString())
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

#End Region

#Region "Methods"
    Public Sub GoBackward()
        Try
            ' Moves back through the viewer's own navigation history, not through page numbers.
            m_PDFHost.Viewer.GoBackwardStack()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub GoForward()
        Try
            m_PDFHost.Viewer.GoForwardStack()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub GotoPage(ByVal PageNumber As Integer)
        Try
            ' The number goes to the viewer unchanged; this class does no range check.
            m_PDFHost.Viewer.setCurrentPage(PageNumber)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub GotoFirstPage()
        Try
            m_PDFHost.Viewer.GotoFirstPage()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub GotoLastPage()
        Try
            m_PDFHost.Viewer.GotoLastPage()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub GotoNextPage()
        Try
            m_PDFHost.Viewer.GotoNextPage()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub GotoPreviousPage()
        Try
            m_PDFHost.Viewer.GotoPreviousPage()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads the PDF file into the control.
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <returns>
    '''    true - if succeeded, false otherwise.
    ''' </returns>
    Public Function LoadFile(ByVal FileName As String) As Boolean
        ' Settings are reapplied only when the viewer reports a successful load.
        Try

            Dim res As Boolean
            ' The late-bound result is converted to `Boolean`; a result that cannot be converted
            ' throws and is rethrown below.
            res = m_PDFHost.Viewer.LoadFile(FileName)
            If res Then
                ' Goes through the property setters, so each stored value is sent to the viewer
                ' again. If any of these calls throws, the caller gets an exception instead of
                ' `True`.
                ShowToolBar = m_ShowToolBar
                ShowScrollBars = m_ShowScrollBars
                LayoutMode = m_LayoutMode
                PageMode = m_PageMode
                ViewMode = m_ViewMode
            End If
            ' `False` means the viewer refused the file; the previous settings are then not pushed
            ' again.
            Return res
        Catch ex As Exception
            Throw ex
        End Try
    End Function 'LoadFile

    Public Sub PrintWithDialog()
        Try
            ' Opens the viewer's own print dialog.
            m_PDFHost.Viewer.PrintWithDialog()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub PrintWithoutDialog()
        Try
            ' Prints all pages with no dialog, by calling the viewer's `PrintAll`.
            m_PDFHost.Viewer.PrintAll()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Zoom(ByVal Percent As Single)
        Try
            ' The percentage goes to `setZoom` as given, for example 100 for actual size; this
            ' class does not validate it.
            m_PDFHost.Viewer.setZoom(Percent)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class

End Namespace

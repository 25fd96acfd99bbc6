Imports Janus.Windows.UI.Dock
Imports System.Windows.Forms

''' <summary>
''' The work area of the main window, which the current folder fills through IFolderHost: the
''' caption of the content, the folder's client area (Client1), an additional client area at the
''' right (AdditionalClient1) and one at the bottom (AdditionalClient2), and the places of the
''' folder's menu and ribbon at the top.
''' </summary>
Public Class Workplace
    Inherits UserControl
    Implements IFolderHost

    ''' <summary>
    ''' Each member takes the value of its IFolderHost counterpart, so casting between the two enums
    ''' keeps the meaning.
    ''' </summary>
    Public Enum UserInterfaceAreas
        Menu = IFolderHost.UserInterfaceAreas.Menu
        AdditionalClient1 = IFolderHost.UserInterfaceAreas.AdditionalClient1
        AdditionalClient2 = IFolderHost.UserInterfaceAreas.AdditionalClient2
        Client1 = IFolderHost.UserInterfaceAreas.Client1
        Content = IFolderHost.UserInterfaceAreas.Content
        Ribbon = IFolderHost.UserInterfaceAreas.Ribbon
    End Enum

    ''' <summary>
    ''' Only the Fill panels, Client1 and Content, start visible. The right and bottom areas stay
    ''' hidden until InterfaceStatus shows them.
    ''' </summary>
    Public ReadOnly uiContentClient1 As UIPanel = NewPanel(DockStyle.Fill)
    Public ReadOnly uiAdditionalClient1 As UIPanel = NewPanel(DockStyle.Right)
    Public ReadOnly uiAdditionalClient2 As UIPanel = NewPanel(DockStyle.Bottom)
    Public ReadOnly uiContent As UIPanel = NewPanel(DockStyle.Fill)
    Private ReadOnly m_top As New Panel With {.Dock = DockStyle.Top, .AutoSize = True}
    ''' <summary>
    ''' Last visibility requested per area. Areas never set here keep whatever visibility they have
    ''' when InterfaceSet runs.
    ''' </summary>
    Private ReadOnly m_status As New Dictionary(Of IFolderHost.UserInterfaceAreas, Boolean)
    Private m_ribbon As Janus.Windows.Ribbon.Ribbon

    ''' <summary>
    ''' The folder shown in the work area.
    ''' </summary>
    Public Property CurrentFolder As FolderBase

    ''' <summary>
    ''' The height of the bottom area, read from and written to its panel.
    ''' </summary>
    Public Property LayoutAddClientHeight As Integer
        Get
            Return uiAdditionalClient2.Height
        End Get
        Set(value As Integer)
            uiAdditionalClient2.Height = value
        End Set
    End Property

    ''' <summary>
    ''' The width of the right area, read from and written to its panel.
    ''' </summary>
    Public Property LayoutAddClient1Width As Integer
        Get
            Return uiAdditionalClient1.Width
        End Get
        Set(value As Integer)
            uiAdditionalClient1.Width = value
        End Set
    End Property

    Public Sub New()
        ' The three client panels live inside Content's inner container, so hiding Content hides
        ' them as well.
        uiContent.InnerContainer.Controls.AddRange({uiContentClient1, uiAdditionalClient1, uiAdditionalClient2})
        Controls.Add(uiContent)
        ' m_top is added after uiContent, so it docks first at the top and uiContent fills the
        ' space below it.
        Controls.Add(m_top)
    End Sub

    Private Shared Function NewPanel(dock As DockStyle) As UIPanel
        ' A panel starts visible only when it is docked Fill.
        Return New UIPanel With {.Dock = dock, .InnerContainer = New UIPanelInnerContainer, .Visible = dock = DockStyle.Fill}
    End Function

    ''' <summary>
    ''' Menu and Ribbon have no panel and return Nothing. Every caller checks for that.
    ''' </summary>
    Private Function GetPanel(area As IFolderHost.UserInterfaceAreas) As UIPanel
        Select Case area
            Case IFolderHost.UserInterfaceAreas.Client1 : Return uiContentClient1
            Case IFolderHost.UserInterfaceAreas.AdditionalClient1 : Return uiAdditionalClient1
            Case IFolderHost.UserInterfaceAreas.AdditionalClient2 : Return uiAdditionalClient2
            Case IFolderHost.UserInterfaceAreas.Content : Return uiContent
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows the areas as InterfaceStatus set them.
    ''' </summary>
    Public Sub InterfaceSet() Implements IFolderHost.InterfaceSet
        ' Only areas in m_status are touched.
        For Each area In m_status.Keys
            If GetPanel(area) IsNot Nothing Then GetPanel(area).Visible = m_status(area)
        Next
        ' The top strip shows only when it holds a control and the Ribbon area is not set hidden.
        ' For example, InterfaceStatus(Ribbon, False) hides it even with a ribbon loaded. Menu
        ' status plays no part here.
        m_top.Visible = m_top.Controls.Count > 0 AndAlso (Not m_status.ContainsKey(IFolderHost.UserInterfaceAreas.Ribbon) OrElse m_status(IFolderHost.UserInterfaceAreas.Ribbon))
    End Sub

    ''' <summary>
    ''' Puts the control into the area, in place of the one that was there. A menu's command
    ''' manager shows its command bars at the top.
    ''' </summary>
    Public Sub InterfaceAdd(ByVal area As IFolderHost.UserInterfaceAreas, ByVal control As Object) Implements IFolderHost.InterfaceAdd
        Dim panel As UIPanel = GetPanel(area)
        If panel IsNot Nothing Then
            ' Content keeps its children, the three client panels. A control put there is brought
            ' in front of them rather than replacing them.
            If area <> IFolderHost.UserInterfaceAreas.Content Then panel.InnerContainer.Controls.Clear()
            ' An object that is not a Control is not added, but a panel area other than Content
            ' has already been cleared.
            If TypeOf control Is Control Then
                CType(control, Control).Dock = DockStyle.Fill
                panel.InnerContainer.Controls.Add(CType(control, Control))
                CType(control, Control).BringToFront()
            End If
        ElseIf TypeOf control Is Janus.Windows.Ribbon.Ribbon Then
            m_ribbon = CType(control, Janus.Windows.Ribbon.Ribbon)
            m_top.Controls.Clear()
            m_ribbon.Dock = DockStyle.Top
            m_top.Controls.Add(m_ribbon)
            m_status(IFolderHost.UserInterfaceAreas.Ribbon) = True
        ElseIf TypeOf control Is Janus.Windows.UI.CommandBars.UICommandManager Then
            ' The command manager draws its bars in m_top. The existing controls there are not
            ' cleared, and no status is recorded.
            CType(control, Janus.Windows.UI.CommandBars.UICommandManager).ContainerControl = m_top
        End If
        InterfaceSet()
    End Sub

    Public Sub InterfaceStatus(ByVal area As IFolderHost.UserInterfaceAreas, Optional ByVal visible As Boolean = True) Implements IFolderHost.InterfaceStatus
        ' Stored first, so every later InterfaceSet keeps applying it.
        m_status(area) = visible
        InterfaceSet()
    End Sub

    Public Sub InterfaceAreaStyle(ByVal area As IFolderHost.UserInterfaceAreas, ByVal style As PanelInnerAreaStyle) Implements IFolderHost.InterfaceAreaStyle
        ' Menu and Ribbon have no panel, so the style is silently dropped for them.
        If GetPanel(area) IsNot Nothing Then GetPanel(area).InnerAreaStyle = style
    End Sub

    Public Sub InterfaceCaption(ByVal area As IFolderHost.UserInterfaceAreas, ByVal caption As String) Implements IFolderHost.InterfaceCaption
        ' Menu and Ribbon have no panel, so the caption is silently dropped for them.
        If GetPanel(area) IsNot Nothing Then GetPanel(area).Text = caption
    End Sub

    Public Function GetRibbon() As Janus.Windows.Ribbon.Ribbon Implements IFolderHost.GetRibbon
        Return m_ribbon
    End Function

    Public Function GetContentClient1() As UIPanel Implements IFolderHost.GetContentClient1
        Return uiContentClient1
    End Function

    Public Function GetAdditionalContent1() As UIPanel Implements IFolderHost.GetAdditionalContent1
        Return uiAdditionalClient1
    End Function

    Public Function GetAdditionalContent2() As UIPanel Implements IFolderHost.GetAdditionalContent2
        Return uiAdditionalClient2
    End Function

    Public Function GetContentList() As UIPanel Implements IFolderHost.GetContentList
        Return uiContent
    End Function

End Class

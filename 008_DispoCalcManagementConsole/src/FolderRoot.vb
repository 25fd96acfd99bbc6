''' <summary>
''' Represents a user interface root inside the Explorer Panel on the left side. This class is using a selfdefined layout with all needed controls to show different pages of DispoCalc Management
''' </summary>
Public Class FolderRoot
    Inherits Folder


    Public Sub New(ByVal Parameters As System.Collections.SortedList, ByVal folderfilter As String)
        MyBase.New(Parameters, folderfilter)
    End Sub

    Dim m_rootcontrol As FolderRootControl
    Dim m_contentshown As Boolean = False

    Protected Overrides Sub OnCreateControls()
        MyBase.OnCreateControls()
        m_rootcontrol = New FolderRootControl
    End Sub

    Protected Overrides Sub OnDisposeControls()
        MyBase.OnDisposeControls()
        Quavitix.CERP.LibSystem.Memory.DisposeObject(m_rootcontrol)
    End Sub

    Protected Overrides Sub OnShow()
        MyBase.OnShow()
        ' The content stays hidden until ShowContent has been called once. After that, every show
        ' reveals it.
        If m_contentshown Then
            m_rootcontrol.Visible = True
        End If
    End Sub

    Protected Overrides Sub SetInterface()
        ' ------------- Set interface information
        With m_MainUserInterface
            .InterfaceCaption(Workplace.UserInterfaceAreas.Content, FolderTitle)
            ' An optional "clienttitle" parameter overrides the client caption. Otherwise
            ' FolderTitle is used.
            .InterfaceCaption(Workplace.UserInterfaceAreas.Client1, If(Parameters.ContainsKey("clienttitle"), Parameters("clienttitle").ToString, FolderTitle))
            .InterfaceAdd(Workplace.UserInterfaceAreas.Client1, m_rootcontrol)
            .InterfaceStatus(Workplace.UserInterfaceAreas.Client1, True)
            ' Hidden until ShowContent is called.
            m_rootcontrol.Visible = False
        End With
    End Sub

    Public Sub ShowContent()
        m_rootcontrol.Visible = True
        m_contentshown = True
    End Sub


End Class

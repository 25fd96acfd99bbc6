' Stand-in for the Janus WinForms controls: Janus.Windows.UI.Tab and Janus.Windows.UI.StatusBar.
Imports System.ComponentModel

Namespace Janus.Windows.UI.Tab

    Public Class TabEventArgs
        Inherits EventArgs
        Public Sub New(page As UITabPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As UITabPage
    End Class

    Public Class TabCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(page As UITabPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As UITabPage
    End Class

    Public Class UITabPage
        Inherits TabPage
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
        Public Property Key As String
        Public Property Image As Image
        ''' <summary>
        ''' TabVisible is only stored: a page set to False still shows its tab in this stub, unlike
        ''' Janus, which hides that tab.
        ''' </summary>
        Public Property TabVisible As Boolean = True
        Public Property StateStyles As Object
        Public ReadOnly Property PanelFormatStyle As New Janus.Windows.UI.FormatStyle
        Public ReadOnly Property Index As Integer
            Get
                Dim t = TryCast(Parent, TabControl)
                Return If(t Is Nothing, -1, t.TabPages.IndexOf(Me))
            End Get
        End Property
        Public ReadOnly Property Selected As Boolean
            Get
                Dim t = TryCast(Parent, TabControl)
                Return t IsNot Nothing AndAlso t.SelectedTab Is Me
            End Get
        End Property
    End Class

    Public Class UITabPageCollection
        Implements IEnumerable
        Private m_tab As UITab
        Friend Sub New(tab As UITab)
            m_tab = tab
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As UITabPage
            Get
                Return CType(m_tab.BaseTabPages(index), UITabPage)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As UITabPage
            Get
                For Each p As UITabPage In m_tab.BaseTabPages
                    If p.Key = key OrElse p.Name = key Then Return p
                Next
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return m_tab.BaseTabPages.Count
            End Get
        End Property
        Public Sub Add(p As UITabPage)
            m_tab.BaseTabPages.Add(p)
        End Sub
        Public Function Add(text As String) As UITabPage
            Dim p As New UITabPage(text)
            Add(p)
            Return p
        End Function
        Public Sub AddRange(pages As UITabPage())
            m_tab.BaseTabPages.AddRange(pages)
        End Sub
        Public Sub Remove(p As UITabPage)
            m_tab.BaseTabPages.Remove(p)
        End Sub
        Public Sub Clear()
            m_tab.BaseTabPages.Clear()
        End Sub
        Public Function IndexOf(p As UITabPage) As Integer
            Return m_tab.BaseTabPages.IndexOf(p)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_tab.BaseTabPages.GetEnumerator
        End Function
    End Class

    ''' <summary>Stand-in: a TabControl of UITabPages; raises SelectedTabChanged.</summary>
    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize
        Public Event SelectedTabChanged As EventHandler(Of TabEventArgs)
        Public Event SelectingTab As EventHandler(Of TabCancelEventArgs)
        Public Sub New()
            TabPages = New UITabPageCollection(Me)
        End Sub
        Friend ReadOnly Property BaseTabPages As TabControl.TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property
        Public Shadows ReadOnly Property TabPages As UITabPageCollection
        Public Property VisualStyle As TabVisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property PageBorder As PageBorder
        Public Property TabStripAlignment As TabStripAlignment
        Public Property BackgroundImageDrawMode As Object
        Public Property FlatBorderColor As Color
        Public Property TabsStateStyles As New Janus.Windows.EditControls.UIStateStyles
        Public Property ShowCloseButton As Boolean
        ''' <summary>
        ''' TabStripVisible and ShowCloseButton are only stored, so here the tab strip always shows
        ''' and has no close buttons, unlike Janus, which applies both.
        ''' </summary>
        Public Property TabStripVisible As Boolean = True
        ''' <summary>Fixed tabs of ItemSize width 0 are sized to their texts (a WinForms tab of width 0 would hide its text).</summary>
        Public Shadows Property SizeMode As TabSizeMode
            Get
                Return MyBase.SizeMode
            End Get
            Set(value As TabSizeMode)
                MyBase.SizeMode = If(value = TabSizeMode.Fixed AndAlso ItemSize.Width = 0, TabSizeMode.Normal, value)
            End Set
        End Property
        Public Shadows Property SelectedTab As UITabPage
            Get
                Return TryCast(MyBase.SelectedTab, UITabPage)
            End Get
            Set(value As UITabPage)
                MyBase.SelectedTab = value
            End Set
        End Property
        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            Dim a As New TabCancelEventArgs(TryCast(e.TabPage, UITabPage))
            RaiseEvent SelectingTab(Me, a)
            e.Cancel = a.Cancel
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedTabChanged(Me, New TabEventArgs(SelectedTab))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.UI.StatusBar

    Public Class UIStatusBarPanel
        Inherits Component
        Public Property Key As String
        Public Property Text As String
        Public Property Width As Integer = 100
        Public Property AutoSize As Object
        Public Property Image As Image
        Public Property ToolTipText As String
        Friend Item As New ToolStripStatusLabel
    End Class

    ''' <summary>Stand-in: a StatusStrip showing its panels' texts.</summary>
    Public Class UIStatusBar
        Inherits StatusStrip
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property PanelsBorderColor As Color
        ''' <summary>
        ''' Panels is a plain list, and nothing here adds a panel's Item label to the strip, so
        ''' added panels show no text, unlike Janus, which displays each panel.
        ''' </summary>
        Public Property Panels As New List(Of UIStatusBarPanel)
    End Class

End Namespace

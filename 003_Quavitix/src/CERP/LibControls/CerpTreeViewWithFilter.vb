' Pairs a tree view with a filter text box so that typing narrows the tree. SaveState copies the
' current nodes into a hidden backing tree. Each text change restarts a timer whose tick rebuilds
' the visible tree from that copy and then removes the nodes that don't match. SaveState must run
' after the tree is filled: until then the backing tree is empty, and the first filter pass clears
' the view. SaveCurrentNode and LoadCurrentNode remember the selection by index, for the top two
' levels only.
Imports System.Windows.Forms
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class CerpTreeViewWithFilter
    Implements IAppearanceCustom
    Private m_searchlevel As Integer = 0
    ''' <summary>
    ''' Holds the unfiltered snapshot. It is never shown, and every filter pass rebuilds the visible
    ''' tree from it.
    ''' </summary>
    Private m_originalTreeView As CERPTreeView = New CERPTreeView()
    ''' <summary>
    ''' Stays Nothing until SaveCurrentNode records a node at level 0 or 1.
    ''' </summary>
    Private m_currentNodePosition As NodePosition = Nothing

    Public Property Searchlevel() As Integer
        Get
            Return m_searchlevel
        End Get
        Set(ByVal value As Integer)
            m_searchlevel = value
        End Set
    End Property
    Public ReadOnly Property GetTreeView() As CERPTreeView
        Get
            Return Me.TreeView
        End Get
    End Property
    Public ReadOnly Property GetTextBox() As ShellControl.CueTextBox
        Get
            Return Me.txtFilterTextbox
        End Get
    End Property

    Public Property WaterMark() As String
        Get
            Return txtFilterTextbox.CueText
        End Get
        Set(ByVal value As String)
            txtFilterTextbox.CueText = value
        End Set
    End Property

    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel d'InitializeComponent().

    End Sub
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        ' do NOT change the code over here
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
        ' do NOT change the code over here
    End Sub
    ''' <summary>
    ''' Filters the nodes in place and returns True if any node at this level or below matches.
    ''' Matching ignores case and surrounding spaces. For example, with filter "ab", a root "Root"
    ''' whose child is "cAB" is kept and expanded, and its non-matching siblings are removed.
    ''' </summary>
    Private Function SearchTreeViewRecursive(ByRef nodes As TreeNodeCollection) As Boolean

        Dim ReturnValue As Boolean = False
        ' Removal is deferred until after the loop, because removing nodes while For Each walks
        ' the same collection would break the enumeration.
        Dim namesToDelete As New List(Of TreeNode)()
        ReturnValue = False
        For Each parentEntry As TreeNode In nodes
            Dim entryFound As Boolean = False
            ' An empty filter is contained in every string, so every top-level node matches and
            ' the full snapshot stays visible.
            If parentEntry.Text.Trim.ToLower.Contains(txtFilterTextbox.Text.Trim.ToLower) Then
                'If found then show the node in its current state expanded/collapsed
                ReturnValue = True
                entryFound = True
            Else
                ' Name is set to Text, and the entry itself is collected for removal.
                parentEntry.Name = parentEntry.Text
                namesToDelete.Add(parentEntry)
            End If
            ' Only non-matching nodes are searched further, so a matching node keeps its whole
            ' subtree unfiltered.
            If (parentEntry.Nodes.Count > 0 And entryFound = False) Then
                If (SearchTreeViewRecursive(parentEntry.Nodes)) Then
                    namesToDelete.Remove(parentEntry)
                    parentEntry.Expand()
                    ReturnValue = True
                End If
            End If
        Next
        For Each entryNode As TreeNode In namesToDelete
            nodes.Remove(entryNode)
        Next
        namesToDelete.Clear()
        Return ReturnValue
    End Function
    Private Sub CueTextBox_TextChanged(sender As Object, e As EventArgs) Handles txtFilterTextbox.TextChanged
        ' Stopping and then starting resets the interval, so filtering runs once after typing
        ' pauses instead of on every keystroke.
        Timer.Stop()
        Timer.Start()

    End Sub

    Public Sub SaveState()
        CloneTreeView(Me.TreeView, m_originalTreeView)
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' TreeNode.Clone copies each root together with its subtree. Later edits to either tree
    ''' therefore don't reach the other, and only the root level is expanded.
    ''' </summary>
    Private Sub CloneTreeView(originalTree As CERPTreeView, cloneTreeView As CERPTreeView)
        If cloneTreeView.Nodes IsNot Nothing Then
            cloneTreeView.Nodes.Clear()
        End If
        For Each originalTreeNode As TreeNode In originalTree.Nodes
            Dim clonedTreeNode As TreeNode
            clonedTreeNode = CType(originalTreeNode.Clone(), TreeNode)
            clonedTreeNode.Expand()
            cloneTreeView.Nodes.Add(clonedTreeNode)
        Next
    End Sub

    ''' <summary>
    ''' Compares exact, case-sensitive text against the visible tree, which may be filtered. A level
    ''' of 0 checks root nodes and 1 checks their direct children. Any other level returns False.
    ''' </summary>
    Public Function IsDoubletteTreeView(nodeName As String, Optional searchLevel As Integer = 0) As Boolean
        Dim isDouble As Boolean = False
        If GetTreeView.Nodes.Count > 0 Then
            If searchLevel = 0 Then
                For Each parentEntry As TreeNode In GetTreeView.Nodes
                    If parentEntry.Text = nodeName Then
                        isDouble = True
                    End If
                Next
            End If
            If searchLevel = 1 Then
                For Each parentEntry As TreeNode In GetTreeView.Nodes
                    If parentEntry.Nodes.Count > 0 Then
                        For Each childEntry As TreeNode In parentEntry.Nodes
                            If childEntry.Text = nodeName Then
                                isDouble = True
                            End If
                        Next
                    End If
                Next
            End If
        End If
        Return isDouble
    End Function

    ''' <summary>
    ''' A child index of -1 marks a root node. Selections deeper than level 1 leave the previous
    ''' position unchanged.
    ''' </summary>
    Public Sub SaveCurrentNode()
        If TreeView.SelectedNode IsNot Nothing Then
            If TreeView.SelectedNode.Level = 0 Then
                m_currentNodePosition = New NodePosition(TreeView.SelectedNode.Index, -1)
            End If
            If TreeView.SelectedNode.Level = 1 Then
                m_currentNodePosition = New NodePosition(TreeView.SelectedNode.Parent.Index, TreeView.SelectedNode.Index)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores the selection by index and checks the bounds first. If the tree changed shape, the
    ''' same indices may select a different node, or none if they are out of range.
    ''' </summary>
    Public Sub LoadCurrentNode()
        If m_currentNodePosition IsNot Nothing Then
            If m_currentNodePosition.ChildeIndex <> -1 Then
                If TreeView.Nodes.Count > m_currentNodePosition.ParentIndex Then
                    If TreeView.Nodes.Item(m_currentNodePosition.ParentIndex).Nodes.Count > m_currentNodePosition.ChildeIndex Then
                        TreeView.SelectedNode = TreeView.Nodes.Item(m_currentNodePosition.ParentIndex).Nodes.Item(m_currentNodePosition.ChildeIndex)
                    End If
                End If
            Else
                If TreeView.Nodes.Count > m_currentNodePosition.ParentIndex Then
                    TreeView.SelectedNode = TreeView.Nodes.Item(m_currentNodePosition.ParentIndex)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Stops first so that one pause in typing produces exactly one pass. Restoring from the
    ''' snapshot comes before filtering, so each pass starts from the full tree.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        Timer.Stop()
        CloneTreeView(Me.m_originalTreeView, Me.TreeView)
        SearchTreeViewRecursive(Me.TreeView.Nodes)

    End Sub

    ''' <summary>
    ''' Tab moves focus to the tree. SuppressKeyPress keeps the Tab character out of the text box.
    ''' </summary>
    Private Sub txtFilterTextbox_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilterTextbox.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.SuppressKeyPress = True
            e.Handled = True
            TreeView.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An index pair locating a selected node. ChildeIndex is -1 when the node is a root.
    ''' </summary>
    Private Class NodePosition
        Private m_childIndex As Integer
        Private m_parentIndex As Integer

        Public Property ChildeIndex() As Integer
            Get
                Return m_childIndex
            End Get
            Set(value As Integer)
                m_childIndex = value
            End Set
        End Property

        Public Property ParentIndex() As Integer
            Get
                Return m_parentIndex
            End Get
            Set(value As Integer)
                m_parentIndex = value
            End Set
        End Property

        Public Sub New(parentIndex As Integer, childIndex As Integer)
            m_parentIndex = parentIndex
            m_childIndex = childIndex
        End Sub
    End Class
End Class
End Namespace

' Edits a per-object-type structure of folders and predefined files, stored as XML in one database
' row per object type and shown in a tree view. Picking an object type loads that row, creating it
' first if it is missing, and rebuilds the tree from its XML. Each context-menu command finds the
' XML node behind the clicked tree node by its path and changes the XML, and for file commands
' also the storage folder on disk. After each command the tree is rebuilt from the XML and the XML
' is written back to the row. The tree is only a view: every change goes through the XML document.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports System.Xml

Public Class WinDocumentCreateFileAndDataStructureBase


#Region "Member"
    ''' <summary>
    ''' Query result for the selected object type; its first row's "structure" column holds the XML,
    ''' and every command writes back through it.
    ''' </summary>
    Private m_structure_data As CERPSqlDataObject
    ''' <summary>
    ''' Tree node the next command acts on; Nothing means the click was on empty space, so new
    ''' folders and files go under the root element.
    ''' </summary>
    Private m_currentNode As TreeNode = Nothing
    ''' <summary>
    ''' Document the tree is built from and that commands change; the root element is "fss".
    ''' </summary>
    Private m_currentXML As XmlDocument
    Private m_currentObjecttype As String
    Private m_filestoragePath As String
    Private m_database As CERPSqlDatabase
    Private m_comboItemList As SortedList(Of String, Object)
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The storage root, database and combo entries are only stored here; they are used once the
    ''' form loads.
    ''' </summary>
    Public Sub New(ByVal filestoragePath As String, ByVal database As CERPSqlDatabase, ByVal comboItemList As SortedList(Of String, Object))

        m_filestoragePath = filestoragePath
        m_database = database
        m_comboItemList = comboItemList
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stays False while the combo is being filled, so the change handler skips the database query
    ''' until the first item is selected on purpose.
    ''' </summary>
    Private m_isInitialized As Boolean = False

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        Call CERPAppearance.SetAppearance4Object(CommandManager)

        ' Adding items can fire the change handler while the flag is False; m_structure_data is
        ' then still Nothing, so the load call there does nothing.
        For Each entry As KeyValuePair(Of String, Object) In m_comboItemList
            cmbObjecttype.Items.Add(entry.Key, entry.Value)
        Next

        m_isInitialized = True

        ' Selecting index 0 after setting the flag fires the change handler and loads the first
        ' object type's structure.
        If cmbObjecttype.Items.Count > 0 Then
            cmbObjecttype.SelectedIndex = 0
        End If

    End Sub


#End Region


    Private Sub cmbObjecttype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObjecttype.SelectedValueChanged
        If m_isInitialized Then

            m_currentObjecttype = cmbObjecttype.SelectedValue.ToString()
            ' Single quotes are doubled so an object type containing one stays inside the SQL
            ' string literal.
            m_structure_data = m_database.GetData("exec global.sel_filestorage_structure '" + m_currentObjecttype.Replace("'", "''") + "'", Nothing, "structure", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)

        End If
        LoadFileStrucutre(m_currentObjecttype)


    End Sub

    Private Sub SelectNode(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView.NodeMouseClick
        m_currentNode = e.Node
    End Sub

    Private Sub LoadFileStrucutre(ByVal objecttype As String)

        ' Without a row for the object type, one is added with only objecttype set and saved. The
        ' recursive call then sees that row; its empty structure becomes an empty root element.
        If Not m_structure_data Is Nothing Then
            If m_structure_data.Dataset.Tables(0).Rows.Count > 0 Then
                Dim xmlstruct As String = Conv.ToString(m_structure_data.Dataset.Tables(0).Rows(0).Item("structure"), "")
                If xmlstruct = "" Then
                    xmlstruct = "<fss></fss>"
                End If
                CreateFolderStructure(xmlstruct)
            Else
                Dim row As DataRow = m_structure_data.Dataset.Tables(0).NewRow
                row.Item("objecttype") = objecttype
                m_structure_data.Dataset.Tables(0).Rows.Add(row)
                m_structure_data.Update()
                LoadFileStrucutre(objecttype)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Baut aus einem String im XML-Format die Ordnerstruktur im TreeView auf
    ''' </summary>
    ''' <param name="xmlstruct">Ordnerstruktur im XML Format</param>
    ''' <remarks></remarks>
    Private Sub CreateFolderStructure(ByVal xmlstruct As String)

        ' The tree is rebuilt from scratch on every call, so earlier tree nodes, and any reference
        ' to them, no longer belong to the view.
        TreeView.Nodes.Clear()
        TreeView.ImageList = Me.ImageList

        m_currentXML = New XmlDocument()
        m_currentXML.LoadXml(xmlstruct)

        ' The node list holds just the root element. It is neither "folder" nor "file", so it gets
        ' no tree node, and its children are added at the top level with a Nothing parent.
        CreateFolderStructureRecursive(m_currentXML.SelectNodes("/fss"), Nothing)

        TreeView.ExpandAll()

    End Sub


    ''' <summary>
    ''' Baut rekursive aus XML-Nodes Tree-Nodes für den TreeView
    ''' </summary>
    ''' <param name="nodes">Liste der Xml-Nodes</param>
    ''' <param name="treeNode">Tree-Node unter dem die Xml-Nodes einzufügen sind</param>
    ''' <remarks></remarks>
    Private Sub CreateFolderStructureRecursive(ByVal nodes As XmlNodeList, ByVal treeNode As TreeNode)

        For Each xmlNode As XmlNode In nodes

            Dim currentTreeNode As TreeNode = Nothing
            ' A fresh GUID per node keeps tree keys unique even when sibling folders share a name.
            Dim key As String = Guid.NewGuid.ToString()

            ' Only elements named "folder" that carry a name attribute become folder nodes; the
            ' tag is what the context menu later reads.
            If Not xmlNode.Attributes("name") Is Nothing And xmlNode.Name = "folder" Then
                Dim name As String = xmlNode.Attributes("name").InnerText
                If treeNode Is Nothing Then
                    currentTreeNode = TreeView.Nodes.Add(key, name, "png_16_folders.png", "png_16_folders.png")
                Else
                    currentTreeNode = treeNode.Nodes.Add(key, name, "png_16_folders.png", "png_16_folders.png")
                End If
                currentTreeNode.Tag = "folder"
            End If

            ' A file element needs a path attribute to be shown, but its label comes from the
            ' filename attribute.
            If Not xmlNode.Attributes("path") Is Nothing And xmlNode.Name = "file" Then
                Dim info As String = xmlNode.Attributes("filename").InnerText
                If treeNode Is Nothing Then
                    currentTreeNode = TreeView.Nodes.Add(key, info, "file1.ico", "file1.ico")
                Else
                    currentTreeNode = treeNode.Nodes.Add(key, info, "file1.ico", "file1.ico")
                End If
                currentTreeNode.Tag = "file"

            End If

            ' If this element produced no tree node, currentTreeNode is Nothing and its children
            ' are added at the top level.
            If xmlNode.HasChildNodes Then
                CreateFolderStructureRecursive(xmlNode.ChildNodes, currentTreeNode)
            Else

            End If

        Next

    End Sub


    Private Sub ExecuteCommand(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        Dim currentXmlNode As XmlNode = Nothing

        Dim currentTreeViewNodePath As String = ""

        ' FullPath joins node texts with the tree's separator, a backslash by default, which the
        ' path lookup splits on.
        If Not m_currentNode Is Nothing Then
            currentTreeViewNodePath = m_currentNode.FullPath

            ' This lookup treats every segment as a folder, so for a file node it finds nothing;
            ' the file commands resolve the node again as a file path.
            currentXmlNode = GetXmlNodeFromTreeViewNodePath(currentTreeViewNodePath)
        End If

        Select Case e.Command.Key.ToLower
            Case "folder_rename"

                Dim dlg As New SingleValueDialog()
                ' With no node resolved, the dialog still shows, but confirming changes nothing.
                If Not currentXmlNode Is Nothing Then dlg.txtInput.Text = currentXmlNode.Attributes("name").Value
                dlg.Caption = "Ordner umbenennen"

                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    If Not currentXmlNode Is Nothing Then
                        currentXmlNode.Attributes("name").Value = dlg.txtInput.Text
                    End If
                End If

            Case "folder_delete"
                If Not currentXmlNode Is Nothing Then
                    If LibSystem.MessageBox.Show("Wollen Sie den Ordner '" + currentXmlNode.Attributes("name").Value + "' wirklich löschen?", MsgBoxStyle.YesNo, "Ordner löschen", Nothing) = Windows.Forms.DialogResult.Yes Then
                        ' Removing the element removes its whole subtree, including file entries;
                        ' their stored files on disk are not deleted here.
                        currentXmlNode.ParentNode.RemoveChild(currentXmlNode)
                    End If
                End If

            Case "folder_add"

                Dim dlg As New SingleValueDialog()
                dlg.Caption = "Ordner erzeugen"

                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim element As XmlElement = m_currentXML.CreateElement("folder")
                    element.SetAttribute("name", dlg.txtInput.Text)

                    If Not currentXmlNode Is Nothing Then
                        currentXmlNode.AppendChild(element)
                    Else
                        ' With no target node, the new folder goes directly under the root
                        ' element, that is, at the tree's top level.
                        m_currentXML.DocumentElement.AppendChild(element)
                    End If

                End If
            Case "file_add"
                Dim newFilePath As String = "Kein gültiger Zielpfad"
                Dim dialog As New OpenFileDialog()

                Try
                    If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                        ' The returned location is one path segment that is put into the stored
                        ' path below.
                        Dim fileStoragelocation As String = FilestorageUtil.CreateNextFilepointer(m_filestoragePath,
                                                                                   dialog.FileName,
                                                                                   IO.Path.GetFileName(dialog.FileName),
                                                                                   IO.Path.GetFileName(dialog.FileName),
                                                                                   m_currentObjecttype + "/_PredefinedFiles",
                                                                                   FilestorageDataProvider.FileStorageStructureTypes.EncryptedFolders, "", True)

                        Dim element As XmlElement = m_currentXML.CreateElement("file")
                        ' For storage root S, object type T, location L and file a.pdf, the stored
                        ' path is S\T\_PredefinedFiles\L\a.pdf.
                        newFilePath = m_filestoragePath + "\" + m_currentObjecttype + "\" + "_PredefinedFiles\" + fileStoragelocation + "\" + IO.Path.GetFileName(dialog.FileName)

                        element.SetAttribute("path", newFilePath)
                        element.SetAttribute("filename", IO.Path.GetFileName(dialog.FileName))

                        If Not currentXmlNode Is Nothing Then
                            currentXmlNode.AppendChild(element)
                        Else
                            m_currentXML.DocumentElement.AppendChild(element)
                        End If
                    End If
                Catch ex As Exception

                    Call CERPException.Show(ex, "Die Datei kann nicht hinzugefügt werden." & vbNewLine & "Dateizielpfad: " & newFilePath & vbNewLine & "DateiQuellPfad: " & dialog.FileName, False, Nothing)
                    ' Exit Select only leaves the Select block, so the tree is still rebuilt and
                    ' the XML still saved after a failed add.
                    Exit Select

                End Try


            Case "file_open"
                Dim filePath As String
                Try
                    ' If no file element matches, currentXmlNode is Nothing and reading its
                    ' attributes throws, which the Catch below reports.
                    currentXmlNode = GetXmlNodeFromTreeViewNodePath(currentTreeViewNodePath, True)

                    If Not currentXmlNode.Attributes("path") Is Nothing Then
                        filePath = currentXmlNode.Attributes("path").Value
                        Process.Start(filePath)
                    End If

                Catch ex As Exception

                    Call CERPException.Show(ex, "Die Datei kann nicht geöffnet werden", False, Nothing)

                End Try
                Exit Select

            Case "file_delete"
                Dim filePath As String
                Try
                    currentXmlNode = GetXmlNodeFromTreeViewNodePath(currentTreeViewNodePath, True)

                    If Not currentXmlNode Is Nothing Then
                        If LibSystem.MessageBox.Show("Wollen Sie die Datei '" + currentTreeViewNodePath + "' wirklich löschen?", MsgBoxStyle.YesNo, "Datei löschen", Nothing) = Windows.Forms.DialogResult.Yes Then
                            filePath = currentXmlNode.Attributes("path").Value
                            Dim directory As String = IO.Path.GetDirectoryName(filePath)
                            ' The file's whole containing folder is deleted recursively before the
                            ' XML entry is removed. If the delete throws, the entry stays in the
                            ' structure.
                            IO.Directory.Delete(directory, True)
                            currentXmlNode.ParentNode.RemoveChild(currentXmlNode)
                        End If
                    End If

                Catch ex As Exception

                    Call CERPException.Show(ex, "Die Datei kann nicht gelöscht werden", False, Nothing)

                End Try
                Exit Select

            Case "file_rename"
                currentXmlNode = GetXmlNodeFromTreeViewNodePath(currentTreeViewNodePath, True)

                Dim dlg As New SingleValueDialog()
                If Not currentXmlNode Is Nothing Then dlg.txtInput.Text = currentXmlNode.Attributes("filename").Value
                dlg.Caption = "Datei umbenennen"

                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Not currentXmlNode Is Nothing Then
                        currentXmlNode.Attributes("filename").Value = dlg.txtInput.Text
                    End If
                End If

        End Select

        ' This runs after every command, including cancelled dialogs and unknown keys, so the row
        ' is saved each time.
        Me.CreateFolderStructure(m_currentXML.InnerXml)

        m_structure_data.SetValue("structure", m_currentXML.InnerXml)

        m_structure_data.Update()
    End Sub


    ''' <summary>
    ''' Tree node texts match the name or filename attributes, so a tree path maps to an XPath.
    ''' Where siblings share a name, the single-node lookup returns the first match in document
    ''' order, and a path with no match returns Nothing.
    ''' </summary>
    Private Function GetXmlNodeFromTreeViewNodePath(ByVal treeViewNodePath As String, Optional ByVal isFilePath As Boolean = False) As XmlNode

        Dim nodes() As String = treeViewNodePath.Split("\"c)
        Dim pathINXML As String = ""
        Dim filePathINXML As String = ""

        For i As Integer = 0 To nodes.Length - 1
            Dim node As String = nodes(i)
            ' Without isFilePath every segment becomes a folder step. With it, the last segment
            ' becomes the file step, matched by its filename attribute.
            If i < nodes.Length - 1 Or isFilePath = False Then
                pathINXML = pathINXML + "/folder[@name=" + XPathLiteral(node) + "]"
            Else
                If isFilePath Then
                    filePathINXML = "/file[@filename=" + XPathLiteral(node) + "]"
                End If
            End If
        Next
        ' The path "Docs\Contracts\a.pdf" with isFilePath gives
        ' "/fss/folder[@name='Docs']/folder[@name='Contracts']/file[@filename='a.pdf']". The
        ' first folder step is a direct child of the root element.
        Return m_currentXML.SelectSingleNode("/fss" + pathINXML + filePathINXML)
    End Function

    ''' <summary>
    ''' XPath 1.0 string literals have no escape character, so a quote that does not occur in the
    ''' value is chosen as the delimiter. A value with both kinds is split at each single quote:
    ''' a'b"c becomes concat('a',"'",'b"c').
    ''' </summary>
    Private Function XPathLiteral(ByVal value As String) As String
        If Not value.Contains("'") Then
            Return "'" + value + "'"
        End If
        If Not value.Contains("""") Then
            Return """" + value + """"
        End If
        Return "concat('" + value.Replace("'", "',""'"",'") + "')"
    End Function

    Private Sub TreeView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView.MouseDown

        ' Left clicks only set the current node through the mouse-click handler; a right click
        ' also sets it and builds the context menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Dim hti As TreeViewHitTestInfo = TreeView.HitTest(New Point(e.X, e.Y))
            ' The menu is rebuilt on every right click, so its commands always match the clicked
            ' spot: empty space, a folder or a file.
            ctxTreeView.Commands.Clear()
            If hti.Node Is Nothing Then
                m_currentNode = Nothing
                ctxTreeView.Commands.Add(CommandManager.Commands("folder_add"))
                ctxTreeView.Commands.Add(CommandManager.Commands("file_add"))
            Else
                m_currentNode = hti.Node
                TreeView.SelectedNode = m_currentNode
                Dim tag As String = Conv.ToString(m_currentNode.Tag, "")
                Select Case tag
                    Case "folder"
                        ctxTreeView.Commands.Add(CommandManager.Commands("folder_add"))
                        ctxTreeView.Commands.Add(CommandManager.Commands("folder_rename"))
                        ctxTreeView.Commands.Add(CommandManager.Commands("folder_delete"))
                        ctxTreeView.Commands.Add(CommandManager.Commands("file_add"))

                    Case "file"
                        ctxTreeView.Commands.Add(CommandManager.Commands("file_open"))
                        ctxTreeView.Commands.Add(CommandManager.Commands("file_rename"))
                        ctxTreeView.Commands.Add(CommandManager.Commands("file_delete"))

                    ' A node without a known tag gets an empty menu.
                    Case Else

                End Select
            End If

            TreeView.Focus()
            ctxTreeView.Show()

        End If

    End Sub

End Class

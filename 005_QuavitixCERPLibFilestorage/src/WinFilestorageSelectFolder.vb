''' <summary>
''' Folder-picking dialog that works through a provider supplied by the caller, which must be
''' assigned before the form loads. On load it registers its tree with that provider and reloads the
''' tree with the flag False. Double-clicking the tree sets DialogResult to OK and closes the form.
''' On closing, whatever the outcome, it copies the provider's current folder guid, and its default
''' indexed value read with False, into the fields behind CurrentFolderGuid and CurrentFolderPath.
''' These stay empty if no provider was set.
''' </summary>
Public Class WinFilestorageSelectFolder

#Region "Members"
    Protected m_filestoragedataprovider As FilestorageDataProvider





    Protected m_currentfolderguid As String = ""
    Protected m_currentfolderpath_visible As String = ""
    Protected m_currentfolderpath_internal As String = ""
#End Region

#Region "Properties"
    ReadOnly Property CurrentFolderGuid As String
        Get
            Return m_currentfolderguid
        End Get
    End Property

    ReadOnly Property CurrentFolderPath As String
        Get
            Return m_currentfolderpath_visible
        End Get
    End Property

    Property FilestorageDataProvider As FilestorageDataProvider
        Get
            Return m_filestoragedataprovider
        End Get
        Set(value As FilestorageDataProvider)
            m_filestoragedataprovider = value
        End Set
    End Property
#End Region

#Region "UI"
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        If m_filestoragedataprovider IsNot Nothing Then
            m_filestoragedataprovider.RegisterControl(Me.tree)
            Me.tree.ReloadData(False)
        End If

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        MyBase.OnClosing(e)
        If m_filestoragedataprovider IsNot Nothing Then
            m_currentfolderguid = m_filestoragedataprovider.FolderGuidCurrent
            m_currentfolderpath_visible = m_filestoragedataprovider(False)
        End If

    End Sub
    Private Sub tree_DoubleClick(sender As Object, e As EventArgs) Handles tree.DoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class

Imports Quavitix.CERP.LibControls
Imports Janus.Windows.GridEX
Imports Janus.Windows.EditControls
Imports System.ComponentModel
Imports Quavitix.CERP.LibSecurity

''' <summary>
''' Class providing a container for filestorage tools
''' to be used in CERP.
''' </summary>
''' <remarks></remarks>
Public Class FilestorageObjectContainer
    Implements IFilestorageControl

    Protected m_filestoragedataprovider As FilestorageDataProvider

    ''' <summary>
    ''' Trigger data save in filestorage.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event Save()
    ''' <summary>
    ''' Trigger file sending of some files.
    ''' </summary>
    ''' <param name="fileList">The list of files to send.</param>
    ''' <remarks></remarks>
    Public Event SendEMail(ByVal fileList As List(Of FileStorageFile))
    Public Event BeforeOnContextMenuShow(ctx As Janus.Windows.UI.CommandBars.UIContextMenu)
    ''' <summary>
    ''' Triggered when trying to execute an unhandled command.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExecuteUnhandledCommand()

    ''' <summary>
    ''' Data provider property. This sets sub data provider.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property FilestorageDataProvider As FilestorageDataProvider
        Get
            Return m_filestoragedataprovider
        End Get
        Set(ByVal Value As FilestorageDataProvider)
            m_filestoragedataprovider = Value
            ' All three tools get the same provider so they show one record. Setting it
            ' neither reloads data nor updates visibility.
            FilestorageBreadcrumb.FilestorageDataProvider = Value
            FilestorageBrowser.FilestorageDataProvider = Value
            FilestorageTreeview.FilestorageDataProvider = Value
        End Set
    End Property

    ''' <summary>
    ''' Triggers an unhandled commad event.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RaiseUnhandledCommand()
        RaiseEvent ExecuteUnhandledCommand()
    End Sub

    ''' <summary>
    ''' Triggers the RaiseOnBeforeContextMenuShow event
    ''' </summary>
    ''' <param name="ctx"></param>
    ''' <remarks></remarks>
    Public Sub RaiseOnBeforeContextMenuShow(ByRef ctx As Janus.Windows.UI.CommandBars.UIContextMenu)
        ' The event passes ctx by value, so handlers can alter this menu object but cannot
        ' replace the caller's reference.
        RaiseEvent BeforeOnContextMenuShow(ctx)
    End Sub

    ''' <summary>
    ''' Triggers the send e-mail event.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RaiseSendEMail(ByVal fileList As List(Of FileStorageFile))
        RaiseEvent SendEMail(fileList)
    End Sub

    ''' <summary>
    ''' Reloads all filestbrowser, filestreeview and filestoragebreadcrumb.
    ''' </summary>
    ''' <param name="IsNoTreeChange">determine whether treeview will be changed or not when reloading. Default value is false </param>
    ''' <remarks></remarks>
    Public Overloads Sub ReloadData(Optional ByVal IsNoTreeChange As Boolean = False) Implements IFilestorageControl.ReloadData

        ' Reloads only for a positive ObjectID. An ObjectID of zero skips the reload, yet
        ' UpdateState below still shows the tools with their previous content.
        If Not (Me.m_filestoragedataprovider Is Nothing) AndAlso Me.m_filestoragedataprovider.ObjectID > 0 Then
            Me.FilestorageBreadcrumb.ReloadData(IsNoTreeChange)
            Me.FilestorageTreeview.ReloadData(IsNoTreeChange)
            Me.FilestorageBrowser.ReloadData(IsNoTreeChange)
        End If
        ' Runs even without a provider, so a missing provider shows the no-access notice
        ' instead of leaving the tools visible.
        Me.UpdateState()
    End Sub

    ''' <summary>
    ''' Accomodate the behavior based on whether the ObjectID is
    ''' negative or anything non-negative.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateState()
        If Me.m_filestoragedataprovider Is Nothing Then
            Me.PanelNoAccess.Show()
            Me.FilestorageBreadcrumb.Hide()
            Me.FilestorageBrowser.Hide()
            Me.FilestorageTreeview.Hide()
        Else
            ' Only a negative ObjectID means no access. Zero still shows the tools, unlike the
            ' positive-only reload guard in ReloadData.
            If (Me.m_filestoragedataprovider.ObjectID < 0) Then
                'NoAccess
                Me.PanelNoAccess.Show()
                Me.FilestorageBreadcrumb.Hide()
                Me.FilestorageBrowser.Hide()
                Me.FilestorageTreeview.Hide()
            Else
                Me.FilestorageBreadcrumb.Show()
                Me.FilestorageBrowser.Show()
                Me.FilestorageTreeview.Show()
                Me.PanelNoAccess.Hide()
            End If
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Only asks the host to save. The tools appear after the host sets a provider with a
        ' non-negative ObjectID and calls UpdateState or ReloadData.
        RaiseEvent Save()
    End Sub
End Class

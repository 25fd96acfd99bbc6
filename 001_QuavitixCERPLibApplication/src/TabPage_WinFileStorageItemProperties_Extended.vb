' Forwards the select and delete actions of the txtReturn4File and txtOwnUser1 lookup boxes to the
' host as argument-free events, and lets the host fill the cmbOptions drop-down with type and
' description rows.
Option Explicit On

Imports System
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI

Public Class TabPage_WinFileStorageItemProperties_Extended


    ''' <summary>
    ''' These events carry no arguments, so a handler must read the control's own state to learn
    ''' what was chosen or cleared.
    ''' </summary>
    Public Event DeleteReturn4File()
    Public Event SelectReturn4File()

    Private Sub txtReturn4File_DeleteItem(sender As Object) Handles txtReturn4File.DeleteItem
        RaiseEvent DeleteReturn4File()
    End Sub

    Private Sub TxtReturn4File_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReturn4File.TextChanged

    End Sub

    Private Sub txtReturn4File_SelectItem(sender As Object) Handles txtReturn4File.SelectItem
        RaiseEvent SelectReturn4File()
    End Sub


    ''' <summary>
    ''' Each call appends one row without checking for duplicates; BeginEdit and EndEdit wrap both
    ''' cell writes so the row commits them together.
    ''' </summary>
    Public Sub AddObjectType(ByVal t As String, ByVal d As String)
        Dim r As GridEXRow

        With cmbOptions.DropDownList
            r = .AddItem
            r.BeginEdit()
            r.Cells("attachmenttype").Value = t
            r.Cells("attachmenttype_description").Value = d
            r.EndEdit()
        End With
    End Sub

    Public Event DeleteOwnUser1()
    Public Event SelectOwnUser1()

    Private Sub txtOwnUser1_SelectItem(sender As Object) Handles txtOwnUser1.SelectItem
        RaiseEvent SelectOwnUser1()
    End Sub

    Private Sub txtOwnUser1_DeleteItem(sender As Object) Handles txtOwnUser1.DeleteItem
        RaiseEvent DeleteOwnUser1()
    End Sub
End Class

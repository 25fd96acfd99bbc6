''' <summary>
''' Lets the user pick attachment-type options for a set of file storage items. AddObjectTypes adds
''' each key with its description as a row in the checked drop-down, in the SortedList's key order.
''' On OK, the checked values are joined as one semicolon-terminated string, so checking "A" and "B"
''' gives "A;B;". That same string is written to Options on each FileStorageFile in
''' FileStorageItems, and other item types are skipped. When CheckedValues returns Nothing, Options
''' is set to DBNull.Value instead.
''' </summary>
Public Class WinFileStorageItemOptions
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel


    Private _FileStorageItems As List(Of FileStorageItem) = New List(Of FileStorageItem)

    Public ReadOnly Property FileStorageItems As List(Of FileStorageItem)
        Get
            Return _FileStorageItems
        End Get
    End Property

    Public Sub AddObjectType(t As String, d As String)
        Dim r As Janus.Windows.GridEX.GridEXRow
        With cmbOptions.DropDownList
            r = .AddItem
            r.BeginEdit()
            r.Cells.Item("attachmenttype").Value = t
            r.Cells.Item("attachmenttype_description").Value = d
            r.EndEdit()
        End With
    End Sub

    Public Sub AddObjectTypes(attachmenttypes As SortedList(Of String, String))
        For Each s As String In attachmenttypes.Keys
            AddObjectType(s, attachmenttypes(s))
        Next
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        For Each o As FileStorageItem In Me.FileStorageItems
            If TypeOf o Is FileStorageFile Then
                With CType(o, FileStorageFile)

                    Dim selections As Object() = cmbOptions.CheckedValues
                    If selections IsNot Nothing Then
                        Dim options As String = ""
                        For Each row As Object In selections
                            options &= row.ToString & ";"
                        Next
                        .Options = options
                    Else
                        .Options = DBNull.Value
                    End If
                End With
            End If
        Next
    End Sub

End Class

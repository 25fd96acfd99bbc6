' Lets the user edit the description held in a file storage item's extended metadata. Loading
' fetches the metadata and fills the text box, so FileStorageItem must be set before the form
' loads. Showing the form puts focus on the text box, and closing with OK writes the text back and
' saves it.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Public Class WinFileStorageItemExtendedMetadata
    Inherits LibSystem.CERPWindowOffice2016ExDialog_OKCancel


    Public Property Filestorage As FileStorage

    Public Property FileStorageItem As FileStorageItem


#Region "Protected Methods"

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        Me.FileStorageItem.LoadExtendedMetaData()
        Me.txtDescription.Text = Me.FileStorageItem.ExtendedMetaData.Description

    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        Me.txtDescription.Focus()

    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' Only an OK close saves; Cancel or any other result discards the edited text.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub

        Try
            Me.FileStorageItem.ExtendedMetaData.Description = Me.txtDescription.Text
            Me.FileStorageItem.ExtendedMetaData.Save()
        Catch ex As Exception
            Quavitix.CERP.LibSystem.ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die erweiterten Informationen können nicht gespeichert werden.", "Fehler", True)
            ' If saving fails, the error is shown and the close is cancelled, so the dialog stays
            ' open and the user can retry or cancel.
            e.Cancel = True
        End Try

    End Sub
#End Region

End Class

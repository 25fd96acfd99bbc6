' Hosts a VB.NET-highlighted code editor for one Program inside an Environment. On load, the
' editor is set to UTF-8 with changed-line marks, and its own Ctrl+S and Ctrl+N bindings are
' removed; the form's KeyDown handler maps Ctrl+S, Ctrl+N and F5 instead. Once
' ChangeDetectionEnabled is set, each text change is copied into the Environment's entry for this
' program and marks it dirty. Save either stores directly through Environment.Save or, for new
' programs and save-as, first takes a name and ID from a storage dialog. FormClosing offers that
' save and then closes the program in the Environment.
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Quavitix.CERP.LibSystem
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml

Namespace ACPL
    Public Class WinProgram

        ''' <summary>
        ''' While False, TextChanged does nothing, so text put into the editor is not copied to the
        ''' Environment or marked dirty.
        ''' </summary>
        Public Property ChangeDetectionEnabled As Boolean = False

        Public Property Environment As Environment

        Public Property Program As Program

        Public Sub New()

            '' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            '' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        End Sub

        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)

            Me.EditControl1.ApplyConfiguration(KnownLanguages.VBNET)
            Me.EditControl1.KeyBinder.RemoveBinding(Keys.Control Or Keys.S)
            Me.EditControl1.KeyBinder.RemoveBinding(Keys.Control Or Keys.N)

            Me.EditControl1.SetEncoding(System.Text.Encoding.UTF8)
            Me.EditControl1.MarkChangedLines = True
            Me.EditControl1.SaveOnClose = False
        End Sub

        Private Sub EditControl1_TextChanged(sender As Object, e As EventArgs) Handles EditControl1.TextChanged
            If Me.ChangeDetectionEnabled Then
                ' The entry is looked up by TempGUID, not ProgramID; if no entry has that key, the
                ' change is not recorded anywhere.
                Dim key As String = Me.Program.TempGUID.ToString
                If Me.Environment.Programs.ContainsKey(key) Then
                    Me.Environment.Programs(key).ProgramCode = Me.EditControl1.Text
                    Me.Environment.Programs(key).IsDirty = True
                End If
            End If
        End Sub

        Private Sub WinProgram_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
            ' IsDirty is read from Me.Program, whereas TextChanged writes it on the
            ' Environment.Programs entry keyed by TempGUID.
            If Me.Program.IsDirty Then
                Select Case LibSystem.MessageBox.Show($"Die Codeunit '{Me.Program.Name}' wurde geändert." & vbNewLine & vbNewLine &
                                      "Sollen die Änderungen gespeichert werden?",
                                      MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel,
                                      "Speichern")
                    ' Cancel keeps the form open, while No falls through and closes without
                    ' saving.
                    Case DialogResult.Cancel
                        e.Cancel = True
                        Exit Sub
                    Case DialogResult.Yes

                        If Me.Program.IsNew Then
                            Me.Save()
                            ' Save leaves IsNew True when the dialog is cancelled or storing
                            ' fails, so the close is aborted and the edits stay in the editor.
                            If Me.Program.IsNew Then
                                e.Cancel = True
                                Exit Sub
                            End If
                        ElseIf Not Me.Environment.Save(Me.Program) Then
                            e.Cancel = True
                            Exit Sub
                        End If
                End Select
            End If

            ' Reached on No, after a successful save, or when nothing was changed.
            Me.Environment.Close(Me.Program)
        End Sub

        Private Sub WinProgram_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If (e.KeyCode = Keys.S And e.Modifiers = Keys.Control) Then
                Me.Save()

                e.Handled = True
            End If

            If (e.KeyCode = Keys.N And e.Modifiers = Keys.Control) Then
                Me.Environment.Create(Program.ProgramTypes.ACPL)

                e.Handled = True
            End If

            If (e.KeyCode = Keys.F5) Then
                ' The MDI parent must be a WinIDE, because DirectCast throws for any other type.
                DirectCast(Me.MdiParent, WinIDE).ExecuteCommand("runprogram")
                e.Handled = True
            End If
        End Sub

        Public Sub Save(Optional isSaveAs As Boolean = False)
            ' A new program has no stored identity yet, so it always goes through the dialog, just
            ' like save-as.
            If Me.Program.IsNew Or isSaveAs Then
                ' The storage is created for the lowercased program type and is disposed in
                ' Finally, even when the dialog throws.
                Dim dstore As FileStorage_SQLInternal = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "", 0, "",
                                                                                      Me.Program.ProgramType.ToString.ToLower, Nothing, Nothing)
                Try
                    Dim ofn As New WinFileStorageFileDialog(dstore, WinFileStorageFileDialog.DialogModes.FileSave)

                    ofn.DefaultExtension = "acpl"
                    ofn.RootName = If(Me.Program.ProgramType = Program.ProgramTypes.ACPLS, "Serverseitige Codeunits", "Clientseitige Codeunits")
                    ofn.ShowFileGUID = True
                    ofn.DialogTitle = "ACPL-Codeunit speichern unter"
                    ofn.Filename = Me.Program.Name
                    ofn.AddFilter("ACPL-Codeunits (*.acpl)", "acpl")
                    If ofn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' The previous values are kept so that a failed Environment.Save restores
                        ' the program to its state before the dialog.
                        Dim oldIsNew As Boolean = Me.Program.IsNew
                        Dim oldId As String = Me.Program.ProgramID
                        Dim oldName As String = Me.Program.Name
                        Me.Program.IsNew = False
                        Me.Program.ProgramID = ofn.SelectedFile.UniqueId.ToString
                        Me.Program.Name = ofn.SelectedFile.Name
                        If Me.Environment.Save(Me.Program) Then
                            ' The editor's change state is flushed only after a successful store.
                            Me.EditControl1.FlushChanges()
                        Else
                            Me.Program.IsNew = oldIsNew
                            Me.Program.ProgramID = oldId
                            Me.Program.Name = oldName
                        End If
                    End If
                Finally
                    If Not dstore Is Nothing Then dstore.Dispose()
                End Try
            Else
                If Me.Environment.Save(Me.Program) Then
                    Me.EditControl1.FlushChanges()
                End If
            End If
        End Sub

    End Class
End Namespace

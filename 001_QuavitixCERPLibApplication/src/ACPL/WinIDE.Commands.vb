' Maps IDE command strings to actions on the MDI child windows: the start page, creating, opening
' and saving codeunits, editor edits, running the active program, and inserting object references
' from the object explorer tree. Each program window's Tag holds the key of its program in
' Environment.Programs, and GetCurrentProgram and GetCurrentProgramWindow use it to resolve the
' active child. The error, memory and symbol grids are rebuilt from that program when a run
' finishes and when another child is activated. A timer tick keeps window captions and command
' enabled states in line with the active program and the environment's running state.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibApplication.Position
Imports Quavitix.CERP.LibControls

Namespace ACPL

Partial Public Class WinIDE
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016Ex

    ''' <summary>
    ''' Runs the action for one command key. Keys starting with "contextadd_" are handled before the
    ''' Select Case, and none of its cases match them.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal cmd As String)
        If cmd.StartsWith("contextadd_") Then
            ' Everything after the first underscore is the object type, so "contextadd_value"
            ' gives type "value" and scope name "currentvalue".
            Dim objecttype As String = cmd.Substring(cmd.IndexOf("_") + 1)
            AddObject(objecttype, "current" & objecttype)
        End If

        Select Case cmd
            Case "copy_fileguid"
                If gridCodeunits.IsRecord Then
                    ' A null or missing unique id falls back to "", and then nothing is copied to
                    ' the clipboard.
                    Dim guid As String = Conv.ToString(gridCodeunits.GetRow.Cells("uniqueid").Value, "")
                    If guid.Length > 0 Then
                        System.Windows.Forms.Clipboard.SetText(guid)
                    End If
                End If

            Case "filestartpage"
                ' An existing start page is reused. Return leaves ExecuteCommand entirely, so a
                ' second start page is created only when none is open.
                For Each frm As Windows.Forms.Form In Me.MdiChildren
                    If TypeOf frm Is WinIDEStartPage Then
                        ActivateMdiChild(frm)
                        Return
                    End If
                Next

                Dim newSt As New WinIDEStartPage
                newSt.MdiParent = Me
                newSt.Show()

            Case "filenew_client", "filenew_server"
                ' The server variant creates an ACPLS program and the client variant an ACPL
                ' program.
                Environment.Create(If(cmd = "filenew_server", Program.ProgramTypes.ACPLS, Program.ProgramTypes.ACPL))

            Case "fileopen_client", "fileopen_server"
                ' The storage is created for the lower-cased program type name, so the dialog
                ' works on server or client codeunits only. Using disposes the storage after the
                ' dialog closes and any open call returns.
                Using storage As FileStorage_SQLInternal = CType(FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "", 0, "", If(cmd = "fileopen_server", Program.ProgramTypes.ACPLS.ToString.ToLower, Program.ProgramTypes.ACPL.ToString.ToLower), Nothing, Nothing), FileStorage_SQLInternal)
                    Dim dlg As New WinFileStorageFileDialog(storage, WinFileStorageFileDialog.DialogModes.FileOpen)
                    dlg.RootName = If(cmd = "fileopen_server", "Serverseitige Codeunits", "Clientseitige Codeunits")
                    dlg.DefaultExtension = "acpl"
                    dlg.ShowFileGUID = True
                    dlg.DialogTitle = "ACPL-Codeunit öffnen"
                    dlg.AddFilter("ACPL-Codeunits (*.acpl)", "acpl")
                    If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        Try
                            ' The Finally restores the default cursor even if Environment.Open
                            ' throws.
                            Me.SetCursor(Cursors.WaitCursor)
                            ' The selected file's unique id, as a string, is the key handed to the
                            ' environment for loading.
                            Environment.Open(If(cmd = "fileopen_server", Program.ProgramTypes.ACPLS, Program.ProgramTypes.ACPL), dlg.SelectedFile.UniqueId.ToString)
                        Finally
                            Me.SetCursor(Cursors.Default)
                        End Try

                    End If
                End Using

            Case "filesaveall"
                For Each frm As Windows.Forms.Form In Me.MdiChildren
                    ' The start page is skipped. Every other child is cast to WinProgram, so this
                    ' loop relies on program windows being the only other MDI child type.
                    If TryCast(frm, WinIDEStartPage) IsNot Nothing Then Continue For
                    Dim pw As WinProgram = CType(frm, WinProgram)
                    ' False is the plain save, matching "filesave" below, where only "filesaveas"
                    ' passes True.
                    pw.Save(False)
                Next


            Case "filesave", "filesaveas"
                Dim pw As WinProgram = GetCurrentProgramWindow()
                If pw IsNot Nothing Then
                    pw.Save(cmd = "filesaveas")
                End If

            Case "fileclose"
                Dim pw As WinProgram = GetCurrentProgramWindow()
                If pw IsNot Nothing Then
                    pw.Close()
                End If

            Case "editselectall"
                If GetCurrentProgramWindow() IsNot Nothing Then
                    ' The active window is resolved again after the null check, so both calls see
                    ' the same active child.
                    GetCurrentProgramWindow.EditControl1.SelectAll()
                End If

            Case "editundo"
                If GetCurrentProgramWindow() IsNot Nothing Then
                    GetCurrentProgramWindow.EditControl1.Undo()
                End If

            Case "editredo"
                If GetCurrentProgramWindow() IsNot Nothing Then
                    GetCurrentProgramWindow.EditControl1.Redo()
                End If

            Case "runprogrambreak"
                ' Break is only requested while a program is running, so the command is harmless
                ' when idle.
                If Me.Environment.IsRunning Then
                    Me.Environment.Break()
                End If

            Case "runprogram"
                Dim prog As Program = GetCurrentProgram()
                If prog IsNot Nothing Then
                    ' The grids are emptied and the error and symbol lists are filled before Run,
                    ' so stale rows from an earlier run do not remain while it executes.
                    gridMemoryList.ClearItems()
                    gridSymbolsList.ClearItems()
                    gridErrorList.ClearItems()

                    UpdateErrorList(prog)
                    UpdateSymbolsList(prog)

                    Me.Environment.Run(prog)

                    ' After Run returns, all three lists are rebuilt from the program's new
                    ' errors, memory and symbols.
                    UpdateErrorList(prog)
                    UpdateMemoryList(prog)
                    UpdateSymbolsList(prog)

                    ' When errors exist, the error list panel is brought forward, either as the
                    ' selected panel of its group or by activating it alone.
                    If gridErrorList.GetDataRows.Length > 0 Then
                        If PanelErrorlist.ParentGroup IsNot Nothing Then
                            PanelErrorlist.ParentGroup.SelectedPanel = Me.PanelErrorlist
                        Else
                            Me.PanelErrorlist.Activate()
                        End If
                    Else
                        ' With no errors, the output panel is shown, unless the group currently
                        ' shows the direct panel, which is then left as the user had it.
                        If PanelErrorlist.ParentGroup.SelectedPanel Is PanelDirect Then
                            ' Do nothing
                        Else
                            PanelErrorlist.ParentGroup.SelectedPanel = Me.PanelOutput
                        End If
                    End If

                    ' Hands activation back to the active child after the panels changed.
                    ActiveMdiChild.Activate()
                End If

            Case "object_addidentifier"
                If GetCurrentProgramWindow() IsNot Nothing Then
                    ' Root nodes of the object tree are type groups; only their children are
                    ' objects that can be inserted. Without a selected node nothing is
                    ' inserted.
                    If treeObjectExplorer.SelectedNode Is Nothing OrElse treeObjectExplorer.SelectedNode.Parent Is Nothing Then
                        Return
                    End If
                    ' Text is inserted at the caret's current line and column.
                    Dim line As Integer = GetCurrentProgramWindow.EditControl1.CurrentLine
                    Dim column As Integer = GetCurrentProgramWindow.EditControl1.CurrentColumn

                    Dim objectname As String = treeObjectExplorer.SelectedNode.Name
                    Dim objecttype As String = treeObjectExplorer.SelectedNode.Parent.Name

                    ' Inserts "<group>.<object>", built from the parent node's Name and the
                    ' selected node's Name.
                    GetCurrentProgramWindow.EditControl1.InsertText(line, column, objecttype & "." & objectname & "")

                    ' Editor focus is restored through a delayed call rather than directly here.
                    FocusProgramWindowLater()


                End If


            Case "object_addgetobject"
                If GetCurrentProgramWindow() IsNot Nothing Then
                    ' Same guard as above: a selected node under a group node is required.
                    If treeObjectExplorer.SelectedNode Is Nothing OrElse treeObjectExplorer.SelectedNode.Parent Is Nothing Then
                        Return
                    End If
                    Dim line As Integer = GetCurrentProgramWindow.EditControl1.CurrentLine
                    Dim column As Integer = GetCurrentProgramWindow.EditControl1.CurrentColumn

                    Dim objectname As String = treeObjectExplorer.SelectedNode.Name
                    Dim objecttype As String = treeObjectExplorer.SelectedNode.Parent.Name

                    ' Inserts the reference as a quoted argument, for example
                    ' GetInstance("<group>.<object>").
                    GetCurrentProgramWindow.EditControl1.InsertText(line, column, "GetInstance(" & """" & objecttype & "." & objectname & """" & ")")

                    FocusProgramWindowLater()


                End If

        End Select

    End Sub


    ''' <summary>
    ''' A new thread waits 200 ms and then marshals activation back to the UI thread through Invoke,
    ''' so the activation runs after this command has finished. An InvalidOperationException from
    ''' Invoke, for example once the form's handle is gone, is swallowed.
    ''' </summary>
    Private Sub FocusProgramWindowLater()
        Dim t As Threading.Thread = New Threading.Thread(Sub()
                                                             Threading.Thread.Sleep(200)
                                                             Try
                                                                 Me.Invoke(New MethodInvoker(Sub()
                                                                                                 Dim w As WinProgram = GetCurrentProgramWindow()
                                                                                                 If w IsNot Nothing Then
                                                                                                     w.Activate()
                                                                                                     w.EditControl1.Focus()
                                                                                                 End If
                                                                                             End Sub))
                                                             Catch ex As InvalidOperationException
                                                             End Try
                                                         End Sub)
        t.Start()
    End Sub

    ''' <summary>
    ''' Shows the add-object dialog. For "value", a new string ACPLValue is prepared and the value
    ''' and type inputs are enabled. Any other type comes from CERPApplication.GetACPLObject, and a
    ''' False result cancels. On OK, the edited object is added to the environment's current
    ''' context.
    ''' </summary>
    Protected Sub AddObject(ByVal objecttype As String, ByVal scopename As String)
        Using dlg As New WinAddObject
        Dim newObj As ACPLObject = Nothing

        Select Case objecttype
            Case "value"
                dlg.txtValue.Enabled = True
                dlg.cmbType.Enabled = True
                newObj = New ACPLValue("value", "Wert", "", ACPLValue.ValueTypes.String)
            Case Else
                Dim obj As Object = Nothing
                If CERPApplication.Instance.GetACPLObject(Me, objecttype, obj, scopename) = False Then
                    ' Returning here still disposes the dialog, because the Return sits inside the
                    ' Using block.
                    Return
                End If
                dlg.txtValue.Enabled = False
                dlg.cmbType.Enabled = False
                dlg.cmbType.Text = "Object"
                newObj = CType(obj, ACPLObject)
        End Select

        ' The items are added in the order integer, real, string, and the SelectedIndex values 0,
        ' 1 and 2 below depend on that order.
        dlg.cmbType.Items.Add("integer", "Integer")
        dlg.cmbType.Items.Add("real", "Real")
        dlg.cmbType.Items.Add("string", "String")

        ' Shows the uppercased text after the last dot of the object's ToString. For example,
        ' "A.B.ACPLValue" gives "ACPLVALUE".
        dlg.lblACPLType.Text = newObj.ToString.ToUpper.Substring(newObj.ToString.LastIndexOf(".") + 1)
        dlg.lblObjectType.Text = objecttype.ToUpper

        dlg.txtIdentifier.Text = newObj.ObjectIdentifier
        dlg.txtName.Text = newObj.ObjectName

        If TypeOf newObj Is ACPLValue Then
            Select Case CType(newObj, ACPLValue).ValueType
                Case ACPLValue.ValueTypes.Integer
                    dlg.cmbType.SelectedIndex = 0
                Case ACPLValue.ValueTypes.Real
                    dlg.cmbType.SelectedIndex = 1
                Case ACPLValue.ValueTypes.String
                    dlg.cmbType.SelectedIndex = 2
            End Select
        End If

        ' Nothing changes unless the dialog returns OK.
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            newObj.ObjectIdentifier = dlg.txtIdentifier.Text
            newObj.ObjectName = dlg.txtName.Text

            If TypeOf (newObj) Is ACPLValue Then
                ' The selected item's key picks the value type. Input that does not parse falls
                ' back, for example "abc" with Integer stores 0.
                Select Case dlg.cmbType.SelectedValue.ToString.ToLower
                    Case "integer"
                        CType(newObj, ACPLValue).ValueType = ACPLValue.ValueTypes.Integer
                        CType(newObj, ACPLValue).Value = Conv.ToInteger(dlg.txtValue.Text, 0)
                    Case "real"
                        CType(newObj, ACPLValue).ValueType = ACPLValue.ValueTypes.Real
                        CType(newObj, ACPLValue).Value = Conv.ToDouble(dlg.txtValue.Text, 0)
                    Case "string"
                        CType(newObj, ACPLValue).ValueType = ACPLValue.ValueTypes.String
                        CType(newObj, ACPLValue).Value = Conv.ToString(dlg.txtValue.Text, "")
                End Select
            End If

            ' A failure to add the object is shown as a soft exception instead of propagating out
            ' of the command.
            Try
                Me.Environment.AddObject(Environment.ACPLObjectScopes.CurrentContext, newObj, "")
            Catch ex As Exception
                CERPException.ShowSoftException("Objekt hinzufügen", "Das Objekt konnte nicht hinzugefügt werden.", ex)
            End Try
        End If

        End Using

    End Sub

    ''' <summary>
    ''' Runs periodically. It refreshes captions, then sets the enabled state of each command from
    ''' the explorer focus, the active program and whether the environment is running.
    ''' </summary>
    Private Sub m_updatetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick

        For Each frm As System.Windows.Forms.Form In Me.MdiChildren
            If TypeOf frm Is WinIDEStartPage Then Continue For

            Dim p As Program = Nothing
            ' Windows whose Tag is not a program key keep their caption. Otherwise the caption
            ' becomes "[S] name" or "[C] name", with "*" appended when dirty.
            If Environment.Programs.ContainsKey(CStr(frm.Tag)) Then
                p = Environment.Programs(CStr(frm.Tag))
                Dim newText As String = If(p.ProgramType = Program.ProgramTypes.ACPLS, "[S]", "[C]") & " " & p.Name()
                If p.IsDirty Then newText &= "*"
                ' The caption is assigned only when it differs, so an unchanged state causes no
                ' update.
                If frm.Text <> newText Then
                    frm.Text = newText
                End If
            End If
        Next

        ' "contextremove" is enabled only while the object explorer itself has focus and its
        ' selected node is tagged "object".
        If treeObjectExplorer.SelectedNode IsNot Nothing AndAlso Conv.ToString(treeObjectExplorer.SelectedNode.Tag, "") = "object" AndAlso MyBase.FindFocusedControl() IsNot Nothing AndAlso MyBase.FindFocusedControl() Is treeObjectExplorer Then
            Me.CommandManager.Commands("contextremove").Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            Me.CommandManager.Commands("contextremove").Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

        ' No program: run, break, save, close and insert commands are disabled.
        If Me.GetCurrentProgram() Is Nothing Then
            Me.CommandManager.Commands("runprogram").IsEnabled = False
            Me.CommandManager.Commands("runprogrambreak").IsEnabled = False
            Me.CommandManager.Commands("filesave").IsEnabled = False
            Me.CommandManager.Commands("filesaveas").IsEnabled = False
            Me.CommandManager.Commands("fileclose").IsEnabled = False
            Me.SetLeftStatusText("common", "Bereit.")

            Me.CommandManager.Commands("object_addidentifier").IsEnabled = False
            Me.CommandManager.Commands("object_addgetobject").IsEnabled = False
        Else
            ' Empty code: saving, closing and inserting are allowed, but running is not.
            If Me.GetCurrentProgram.ProgramCode.Length = 0 Then
                Me.CommandManager.Commands("runprogram").IsEnabled = False
                Me.CommandManager.Commands("runprogrambreak").IsEnabled = False
                Me.CommandManager.Commands("filesave").IsEnabled = True
                Me.CommandManager.Commands("filesaveas").IsEnabled = True
                Me.CommandManager.Commands("fileclose").IsEnabled = True
                Me.SetLeftStatusText("common", "Bereit.")

                Me.CommandManager.Commands("object_addidentifier").IsEnabled = True
                Me.CommandManager.Commands("object_addgetobject").IsEnabled = True
            Else
                ' While running, only break is offered in place of run, and the status shows the
                ' running text.
                If Me.Environment.IsRunning Then
                    Me.CommandManager.Commands("runprogram").IsEnabled = False
                    Me.CommandManager.Commands("runprogrambreak").IsEnabled = True
                    Me.CommandManager.Commands("filesave").IsEnabled = True
                    Me.CommandManager.Commands("filesaveas").IsEnabled = True
                    Me.CommandManager.Commands("fileclose").IsEnabled = True
                    Me.SetLeftStatusText("common", "Ausführen...")
                    Me.CommandManager.Commands("object_addidentifier").IsEnabled = True
                    Me.CommandManager.Commands("object_addgetobject").IsEnabled = True
                Else
                    ' Idle with code present: run is enabled and break is disabled.
                    Me.SetLeftStatusText("common", "Bereit.")

                    Me.CommandManager.Commands("runprogram").IsEnabled = True
                    Me.CommandManager.Commands("runprogrambreak").IsEnabled = False
                    Me.CommandManager.Commands("filesave").IsEnabled = True
                    Me.CommandManager.Commands("filesaveas").IsEnabled = True
                    Me.CommandManager.Commands("fileclose").IsEnabled = True
                    Me.CommandManager.Commands("object_addidentifier").IsEnabled = True
                    Me.CommandManager.Commands("object_addgetobject").IsEnabled = True
                End If
            End If
        End If

        ' Save-all and select-all depend only on any MDI child being open. Undo and redo follow
        ' the active editor's CanUndo and CanRedo.
        If MyBase.MdiChildren.Length > 0 Then
            Me.CommandManager.Commands("filesaveall").IsEnabled = True
            Me.CommandManager.Commands("editselectall").IsEnabled = True

            If Me.GetCurrentProgramWindow() IsNot Nothing AndAlso Me.GetCurrentProgramWindow.EditControl1.CanUndo Then
                Me.CommandManager.Commands("editundo").IsEnabled = True
            Else
                Me.CommandManager.Commands("editundo").IsEnabled = False
            End If
            If Me.GetCurrentProgramWindow() IsNot Nothing AndAlso Me.GetCurrentProgramWindow.EditControl1.CanRedo Then
                Me.CommandManager.Commands("editredo").IsEnabled = True
            Else
                Me.CommandManager.Commands("editredo").IsEnabled = False
            End If
        Else
            Me.CommandManager.Commands("editundo").IsEnabled = False
            Me.CommandManager.Commands("editredo").IsEnabled = False
            Me.CommandManager.Commands("filesaveall").IsEnabled = False
            Me.CommandManager.Commands("editselectall").IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Activating the start page leaves the grids unchanged. When no child is active, the CType
    ''' yields Nothing and all three grids are cleared. Otherwise they are rebuilt from the active
    ''' window's program. Open codeunits are synced in every case.
    ''' </summary>
    Private Sub WinIDE_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate

        If TypeOf (MyBase.ActiveMdiChild) Is WinIDEStartPage Then
            'Do nothing
        Else
            Dim w As WinProgram = CType(MyBase.ActiveMdiChild, WinProgram)
            If w Is Nothing Then
                UpdateErrorList(Nothing)
                UpdateMemoryList(Nothing)
                UpdateSymbolsList(Nothing)
            Else
                Dim prgname As String = Conv.ToString(w.Tag, "")
                ' Relies on the window's Tag being a key in Environment.Programs, because the
                ' indexer is used without a ContainsKey check.
                Dim prg As Program = Me.Environment.Programs(prgname)

                UpdateErrorList(prg)
                UpdateMemoryList(prg)
                UpdateSymbolsList(prg)
            End If
        End If

        SyncOpenCodeunits()
    End Sub

    ''' <summary>
    ''' Returns Nothing when no child is active, when the start page is active, or when the active
    ''' child's Tag is not a known program key.
    ''' </summary>
    Protected Function GetCurrentProgram() As Program
        If MyBase.ActiveMdiChild IsNot Nothing Then
            If TypeOf (Me.ActiveMdiChild) Is WinIDEStartPage Then
                Return Nothing
            Else
                Dim prgname As String = Conv.ToString(MyBase.ActiveMdiChild.Tag, "")
                If Me.Environment.Programs.ContainsKey(prgname) = True Then
                    Return Me.Environment.Programs(prgname)
                Else
                    Return Nothing
                End If
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing unless the active MDI child is a WinProgram.
    ''' </summary>
    Protected Function GetCurrentProgramWindow() As WinProgram
        If MyBase.ActiveMdiChild IsNot Nothing Then
            If TypeOf (MyBase.ActiveMdiChild) Is WinProgram Then
                Return CType(Me.ActiveMdiChild, WinProgram)
            End If
        End If
        Return Nothing
    End Function

    Protected Sub UpdateErrorList(ByVal prg As Program)
        Me.gridErrorList.ClearItems()
        If prg IsNot Nothing Then
            For Each e As ACPLException In prg.Errors

                Dim pos As Integer = Conv.ToInteger(e.Data("position"), 0)
                ' The offsets are measured against the active window's editor text, not text read
                ' from prg.
                Dim x As String = Me.GetCurrentProgramWindow.EditControl1.Text
                Dim i As Integer = 0
                Dim posnumber As Integer = 0

                Dim lnnumber As Integer = 1
                Dim clmnumber As Integer = 1

                ' The scan stops at the error offset or at the end of the text, whichever comes
                ' first. An offset past the end therefore gives the last line.
                While i < pos And i < x.Length
                    Dim c As String = x.Substring(i, 1)
                    If c = Chr(&HD) Then
                        If x.Length > i + 1 AndAlso x.Substring(i + 1, 1) = Chr(&HA) Then
                            i += 1
                        End If
                        ' \r ist zeilenumbruch
                        lnnumber += 1
                        ' Reset to 0 because the increment below brings the first column of the
                        ' new line to 1.
                        clmnumber = 0
                    End If
                    i += 1
                    posnumber += 1
                    clmnumber += 1
                End While

                ' Columns are: blank, kind (RuntimeException is shown as a runtime error, anything
                ' else as a parser error), message, position, line, column.
                gridErrorList.AddItem(New Object() {"", If(TypeOf (e) Is RuntimeException, "Laufzeitfehler", "Parserfehler"), e.Message, posnumber.ToString(), lnnumber, clmnumber})
            Next

        End If

    End Sub

    ''' <summary>
    ''' Adds one row per variable, listing each scope level's entries with the scope string, the
    ''' name, the value type and the value.
    ''' </summary>
    Protected Sub UpdateMemoryList(ByVal prg As Program)

        Me.gridMemoryList.ClearItems()

        If prg IsNot Nothing Then
            If prg.Memory IsNot Nothing Then
                For Each key As ScopeLevel In prg.Memory.Keys
                    For Each key2 As String In prg.Memory(key).Keys
                        Dim mv As MemoryValue = prg.Memory(key)(key2)

                        Me.gridMemoryList.AddItem(New Object() {"", key.CurrentScopeString, key2, mv.ValueType.ToString, mv.Value})
                    Next
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one row per symbol under each key of the symbol table. A missing signature or constant
    ''' value is shown as "".
    ''' </summary>
    Protected Sub UpdateSymbolsList(ByVal prg As Program)
        Me.gridSymbolsList.ClearItems()

        If prg IsNot Nothing Then
            If prg.Symbols IsNot Nothing Then
                For Each key As String In prg.Symbols.Keys
                    For Each sym As Symbol In prg.Symbols(key).Values
                        Me.gridSymbolsList.AddItem(New Object() {"", key, sym.SymbolName, sym.SymbolType.ToString, _
                                                                                                            sym.Usage.ToString, If(sym.SymbolSignature IsNot Nothing, sym.SymbolSignature.ToString, ""), _
                                                                                                              Conv.ToString(If(sym.SymbolConstantValue IsNot Nothing, sym.SymbolConstantValue.Value, ""), "")})

                    Next
                Next
            End If
        End If

    End Sub

    'grid errors

    Private Sub gridErrorList_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridErrorList.RowDoubleClick
        ' Only record rows react. The caret goes to the start and then moves right once per
        ' counted position, the same count that UpdateErrorList computed.
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim pos As Integer = Conv.ToInteger(e.Row.Cells("position").Value, 0)

            Dim w As WinProgram = GetCurrentProgramWindow()
            If w IsNot Nothing Then
                w.EditControl1.MoveToBeginning()
                For i As Integer = 1 To pos
                    w.EditControl1.MoveRight()
                Next
                w.EditControl1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the base closing handling runs, the window is hidden.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        MyBase.Hide()
    End Sub
    ''' <summary>
    ''' Clears mReadData and pumps Windows messages until other code sets it True. The caller is
    ''' blocked while the UI stays responsive, and the loop spins with no wait between DoEvents
    ''' calls.
    ''' </summary>
    Public Sub ReadData()
        mReadData = False
        While Not mReadData
            Windows.Forms.Application.DoEvents()
        End While
    End Sub

End Class

End Namespace

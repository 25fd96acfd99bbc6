Option Strict On
Option Explicit On

Imports Quavitix.CERP.LibControls.RichText
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class CERPRichTextWithRibbon
    Inherits CERPRichText

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach the ribbon's command, picker and
    ''' color events to this control.
    ''' </summary>
    Protected WithEvents m_uiresources As New RichTextUIRessources

    ''' <summary>
    ''' True only while UpdateFontSettings writes the picker values, so the picker value-changed
    ''' handlers can tell a sync from a user choice and skip applying it to the text.
    ''' </summary>
    Protected m_isupdatingribbon As Boolean = False
    ''' <summary>
    ''' True while SetFont, SetFontSize, SetFontStyles or SetFontSuper change the text;
    ''' UpdateFontSettings returns at once while it is set, so selection changes caused by the
    ''' formatting code itself do not re-sync the ribbon midway.
    ''' </summary>
    Protected m_issettingfont As Boolean = False
    ''' <summary>
    ''' Set to RichTextBox in OnLoad; until then it is Nothing, and UpdateFontSettings and the color
    ''' handler return early.
    ''' </summary>
    Protected m_rtf As RichTextBoxEx

    ''' <summary>
    ''' Color applied by the "fontcolorforeground" command; Red until the foreground picker reports
    ''' a choice.
    ''' </summary>
    Protected m_rtf_currentcolor_foreground As Color = Color.Red

    ''' <summary>
    ''' Maps footnote number (1, 2, 3… in document order) to the decoded note text; cleared and
    ''' refilled on every UpdateFootnoteLinks.
    ''' </summary>
    Protected m_footnotes As New SortedList(Of Integer, String)

    ''' <summary>
    ''' Raised for any command string ExecuteCommandInternal has no case for, so a host can add its
    ''' own ribbon commands.
    ''' </summary>
    Public Event ExecuteCommand(ByVal cmd As String)

    ''' <summary>
    ''' Applies the base appearance, then also styles the ribbon's font name and font size pickers.
    ''' </summary>
    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)

        MyBase.OnSetAppearance(bDontStyle)

        CERPAppearance.Set(m_uiresources.FontPicker, False)
        CERPAppearance.Set(m_uiresources.FontSizePicker, False)

    End Sub

    ''' <summary>
    ''' Exposes the ribbon held by m_uiresources so a host can place or adjust it.
    ''' </summary>
    Public ReadOnly Property Ribbon As Janus.Windows.Ribbon.Ribbon
        Get
            Return Me.m_uiresources.Ribbon
        End Get
    End Property


    ''' <summary>
    ''' Read once in OnLoad to show or hide the references ribbon group, so it has to be set before
    ''' the control loads.
    ''' </summary>
    Public Property CanHandleReferences As Boolean = False

    ''' <summary>
    ''' Read once in OnLoad; False hides the undo/redo buttons and clears their shortcuts.
    ''' </summary>
    Public Property CanHandleUndoRedoCommands As Boolean = True

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Fills the size picker, binds m_rtf, sets the starting font and selection, adapts the ribbon
    ''' to the two properties, sets up the footnote grid and finally syncs footnotes and ribbon with
    ''' the loaded text.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ' Fixed list of point sizes offered in the size picker; the grow and shrink commands step
        ' by 1 and may leave this list.
        Me.m_uiresources.FontSizePicker.Items.Add(8)
        Me.m_uiresources.FontSizePicker.Items.Add(9)
        Me.m_uiresources.FontSizePicker.Items.Add(10)
        Me.m_uiresources.FontSizePicker.Items.Add(11)
        Me.m_uiresources.FontSizePicker.Items.Add(12)
        Me.m_uiresources.FontSizePicker.Items.Add(14)
        Me.m_uiresources.FontSizePicker.Items.Add(16)
        Me.m_uiresources.FontSizePicker.Items.Add(18)
        Me.m_uiresources.FontSizePicker.Items.Add(20)
        Me.m_uiresources.FontSizePicker.Items.Add(22)
        Me.m_uiresources.FontSizePicker.Items.Add(24)
        Me.m_uiresources.FontSizePicker.Items.Add(26)
        Me.m_uiresources.FontSizePicker.Items.Add(28)
        Me.m_uiresources.FontSizePicker.Items.Add(36)
        Me.m_uiresources.FontSizePicker.Items.Add(48)

        ' From here on the formatting methods can work, as they all go through m_rtf.
        Me.m_rtf = Me.RichTextBox
        Me.m_rtf.DetectUrls = True


        ' hochgerutschten SplitContainer.Panel2 per default ausblenden
        SplitContainer.Panel2Collapsed = True

        '  Die ersten 10 Zeichen müssen eingeben sein, weil sonst das erste nicht als Formatiert werden kann...
        Me.RichTextBox.Font = New Font("Calibri", 11, FontStyle.Regular, GraphicsUnit.Point)
        Me.RichTextBox.SelectionFont = New Font("Calibri", 11, FontStyle.Regular, GraphicsUnit.Point)

        ' Ermöglicht das verfolgen des SelectionStart auch im "DesignMode" / Verhindert auch das Toggeln der Namen im Schriftartcombo
        ' https://msdn.microsoft.com/en-us/library/windows/desktop/bb787873(v=vs.85).aspx
        RichTextBox.SelectionStart = 0
        RichTextBox.SelectionLength = 0
        RichTextBox.HideSelection = False

        ' Verhindert weiteres Toggeln der Selection und dem Positionssprung bei einem neuen Klick in das RichTextFeld.
        RichTextBox.SelectionStart = 0
        RichTextBox.SelectionLength = 0

        ' Visibility is fixed at load, so changing CanHandleReferences later has no effect on the
        ' ribbon.
        Me.m_uiresources.RibbonGroupReferences.Visible = Me.CanHandleReferences

        ' Besides hiding the buttons, the shortcuts are set to None so the keys no longer trigger
        ' undo or redo through the ribbon.
        If Not Me.CanHandleUndoRedoCommands Then
            With Me.m_uiresources
                .LabelCommandUndoRedo.Visible = False
                .ButtonCommandUndo.Shortcut = Shortcut.None
                .ButtonCommandUndo.Visible = False
                .ButtonCommandRedo.Shortcut = Shortcut.None
                .ButtonCommandRedo.Visible = False
                .SeparatorCommandEdit.Visible = False
                .LabelCommandEditSearch.Visible = False
                .RibbonGroupEdit.CenterItems = True
            End With
        End If

        ' Footnote grid with two columns: the number, which is fixed, and the note text, which is
        ' editable; an edit ends in GridFootNotesCellEdited.
        With gridFootNotes

            .RootTable.RowHeight = 23

            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound

            ' Number column: created non-editable, then given a fixed width of 80 that the user
            ' cannot resize.
            With .AddColumn("number", "Nr", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
                .AllowSize = False
                .Width = 80
            End With

            ' Created with NoEdit like the number column, then switched to TextBox editing so note
            ' texts can be changed in the grid.
            With .AddColumn("text", "Text", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
                .EditType = Janus.Windows.GridEX.EditType.TextBox
            End With

            .FilterMode = Janus.Windows.GridEX.FilterMode.None
            .ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.False

        End With

        ' With updateRTF False the existing links are only read into m_footnotes and the grid; the
        ' RTF keeps its current link labels.
        UpdateFootnoteLinks(updateRTF:=False)

        ' Syncs the ribbon pickers and toggles with the starting Calibri 11 selection.
        UpdateFontSettings(forcedUpdate:=True)

    End Sub

    ''' <summary>
    ''' Every ribbon command goes through the same dispatcher as the keyboard shortcuts.
    ''' </summary>
    Private Sub m_uiresources_ExecuteCommand(ByVal cmd As String) Handles m_uiresources.ExecuteCommand
        Me.ExecuteCommandInternal(cmd)
    End Sub

    ''' <summary>
    ''' Dispatches a command string to a formatting, clipboard, edit or footnote action; strings
    ''' without a case are raised outward through ExecuteCommand.
    ''' </summary>
    Protected Sub ExecuteCommandInternal(ByVal cmd As String)

        Select Case cmd

            ' The toggle's checked state is flipped first because SetFontStyles copies that state
            ' onto the selection; the click itself does not read the text's current boldness.
            Case "fontbold"
                Me.m_uiresources.rtgStartFontBold.Checked = Not Me.m_uiresources.rtgStartFontBold.Checked
                Me.SetFontStyles(FontStyleModes.Bold)

            Case "fontitalic"
                Me.m_uiresources.rtgStartFontItalic.Checked = Not Me.m_uiresources.rtgStartFontItalic.Checked
                Me.SetFontStyles(FontStyleModes.Italic)

            Case "fontunderline"
                Me.m_uiresources.rtgStartFontUnderline.Checked = Not Me.m_uiresources.rtgStartFontUnderline.Checked
                Me.SetFontStyles(FontStyleModes.Underline)

            ' SetFontSize only moves the picker value by one point; applying it to the text relies
            ' on the picker's value-changed handler, which runs SetFontSize(SetValue) whenever
            ' m_isupdatingribbon is False.
            Case "fontenlarge"
                Me.SetFontSize(FontSizeModes.MakeBigger)
                Me.UpdateFontSettings()

            Case "fontreduce"
                Me.SetFontSize(FontSizeModes.MakeSmaller)
                Me.UpdateFontSettings()

            ' Applies the last color chosen in the foreground picker, or Red if none was chosen
            ' yet.
            Case "fontcolorforeground"
                Me.m_rtf.SelectionColor = Me.m_rtf_currentcolor_foreground

            Case "paragraphleft"
                Me.m_rtf.SelectionAlignment = HorizontalAlignment.Left
                Me.UpdateFontSettings()

            Case "paragraphcenter"
                Me.m_rtf.SelectionAlignment = HorizontalAlignment.Center
                Me.UpdateFontSettings()

            Case "paragraphright"
                Me.m_rtf.SelectionAlignment = HorizontalAlignment.Right
                Me.UpdateFontSettings()

            ' Acts as a toggle: if the ribbon shows bullets for the selection they are removed,
            ' otherwise bold arrow bullets are set.
            Case "paragraphbulletu"
                If Me.m_uiresources.rtgParagraphBulletU.Checked Then
                    Me.m_rtf.NumberedBullet(False)
                    Me.UpdateFontSettings()
                Else
                    Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Bold
                    Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.Arrow
                    Me.m_rtf.NumberedBullet(True)
                    Me.UpdateFontSettings()
                End If

            ' "paragraphbulleto" and "_nump" give the same decimal numbering; each pair below
            ' differs only in BulletStyle, Numbered versus Normal, for the same BulletType.
            Case "paragraphbulleto", "paragraphbulleto_nump"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Numbered
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.Decimal
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_numb"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Normal
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.Decimal
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_letsp"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Numbered
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.LowerCase
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_letsb"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Normal
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.LowerCase
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_letbp"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Numbered
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.UpperCase
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_letbb"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Normal
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.UpperCase
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_romp"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Numbered
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.RomanLower
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            Case "paragraphbulleto_romb"
                Me.m_rtf.BulletStyle = RichTextBoxExtended.AdvRichTextBulletStyle.Normal
                Me.m_rtf.BulletType = RichTextBoxExtended.AdvRichTextBulletType.RomanLower
                Me.m_rtf.NumberedBullet(True)
                Me.UpdateFontSettings()

            ' Indent moves in steps of 20, the same step as outdent.
            Case "paragraphindent"
                Me.m_rtf.SelectionIndent += 20

            Case "paragraphoutdent"
                ' Outdent never goes below zero: 15 becomes -5 and is clamped to 0.
                Dim clinet As Integer = Me.m_rtf.SelectionIndent

                clinet = clinet - 20
                If clinet < 0 Then clinet = 0

                Me.m_rtf.SelectionIndent = clinet

            Case "clipboardcut"
                Me.m_rtf.Cut()

            Case "clipboardcopy"
                Me.m_rtf.Copy()

            Case "clipboardpaste"
                Me.m_rtf.Paste()

            ' Each find or replace opens a new modeless dialog bound to m_rtf and owned by this
            ' control; the two cases differ only in Mode.
            Case "editfind"
                Dim dlg As New WinRichTextSearchReplace()

                'Create the search / replace dialog
                dlg.RtfBox = m_rtf

                'Show it
                dlg.Mode = WinRichTextSearchReplace.Modes.Search
                dlg.Show(Me)

            Case "editreplace"
                Dim dlg As New WinRichTextSearchReplace()

                'Create the search / replace dialog
                dlg.RtfBox = m_rtf

                'Show it
                dlg.Mode = WinRichTextSearchReplace.Modes.Replace
                dlg.Show(Me)

            ' Toggle: a checked button returns the selection to normal position and size, an
            ' unchecked one makes it superscript; UpdateFontSettings then resets both super and
            ' sub toggles from the resulting char offset.
            Case "fontsuper"
                If m_uiresources.rtgFontSuper.Checked = True Then
                    Me.m_uiresources.rtgFontSuper.Checked = False
                    Me.SetFontSuper(FontSuperModes.FontNormal)
                    Me.UpdateFontSettings()
                Else
                    Me.m_uiresources.rtgFontSuper.Checked = True
                    Me.SetFontSuper(FontSuperModes.FontSuper)
                    Me.UpdateFontSettings()
                End If

            ' Same toggle as for superscript with offset -6; switching directly between super and
            ' sub keeps the character size, see SetFontSuper.
            Case "fontsub"
                If m_uiresources.rtgFontSub.Checked = True Then
                    Me.m_uiresources.rtgFontSub.Checked = False
                    Me.SetFontSuper(FontSuperModes.FontNormal)
                    Me.UpdateFontSettings()
                Else
                    Me.m_uiresources.rtgFontSub.Checked = True
                    Me.SetFontSuper(FontSuperModes.FontSub)
                    Me.UpdateFontSettings()
                End If


            Case "referencesfootnote"
                Me.InsertFootnoteLink()

            ' Deletes the footnote of the grid's current row after a yes/no confirmation; a number
            ' that cannot be read becomes 0, which matches no footnote, so nothing is removed.
            Case "deletefootnote"

                If Me.gridFootNotes.IsRecord Then
                    If Quavitix.CERP.LibSystem.MessageBox.ShowWarningYesNo("Möchten Sie diese Fußnote wirklich entfernen?", "Warnung", Nothing) = DialogResult.Yes Then
                        Dim fnr As Integer = Conv.ToInteger(Me.gridFootNotes.GetRow.Cells("number").Value, 0)
                        Me.DeleteFootNote(fnr)
                    End If
                End If

            Case "editundo"
                Me.RichTextBox.Undo()

            Case "editredo"
                Me.RichTextBox.Redo()

            Case Else
                RaiseEvent ExecuteCommand(cmd)

        End Select

    End Sub

    ''' <summary>
    ''' Empty override: toolbar commands routed through this method have no effect here, as commands
    ''' come from the ribbon instead.
    ''' </summary>
    Protected Overrides Sub OnToolBarCommandClick(ByVal cmd As String)

    End Sub

    ''' <summary>
    ''' Applies the chosen font name only for user changes, not while UpdateFontSettings is writing
    ''' the picker.
    ''' </summary>
    Private Sub FontPickerValueChanged() Handles m_uiresources.FontPickerValueChanged

        If Not Me.m_isupdatingribbon Then
            SetFont()
        End If

    End Sub

    ''' <summary>
    ''' Applies the picker's size to the selection for user changes and for the grow and shrink
    ''' commands, then moves focus from the picker back to the editor.
    ''' </summary>
    Private Sub FontSizePickerValueChanged() Handles m_uiresources.FontSizePickerValueChanged

        If Not Me.m_isupdatingribbon Then
            Me.SetFontSize(FontSizeModes.SetValue)

            Me.RichTextBox.Focus()
            Me.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Remembers the picked color for the "fontcolorforeground" command and applies it to the
    ''' selection straight away.
    ''' </summary>
    Private Sub m_uiresources_ColorPickerForegroundValueChanged() Handles m_uiresources.ColorPickerForegroundValueChanged
        If Me.m_rtf Is Nothing Then Return
        Me.m_rtf_currentcolor_foreground = Me.m_uiresources.ColorPickerForeground.SelectedColor
        Me.m_rtf.SelectionColor = Me.m_rtf_currentcolor_foreground
    End Sub

    ''' <summary>
    ''' Keeps the ribbon in step with the text wherever the caret or selection moves.
    ''' </summary>
    Private Sub txtText_RTFSelectionChanged() Handles Me.RTFSelectionChanged

        Me.UpdateFontSettings()

    End Sub

    ''' <summary>
    ''' Copies the selection's font name, size, styles, alignment, bullet and super/sub state into
    ''' the ribbon. Only the picker and style writes sit inside the m_isupdatingribbon guard; the
    ''' alignment, bullet and offset toggles are set after it.
    ''' </summary>
    Protected Sub UpdateFontSettings(Optional ByVal forcedUpdate As Boolean = False)

        If Me.m_rtf Is Nothing Then Return
        If Me.m_issettingfont Then Return

        Me.m_isupdatingribbon = True

        Me.m_uiresources.FontSizePicker.SelectedValue = m_rtf.SelectionFontSize
        Me.m_uiresources.FontPicker.SelectedValue = New FontFamily(Me.m_rtf.SelectionFontName)

        Me.m_uiresources.rtgStartFontBold.Checked = m_rtf.SelectionBold
        Me.m_uiresources.rtgStartFontItalic.Checked = m_rtf.SelectionItalic
        Me.m_uiresources.rtgStartFontUnderline.Checked = m_rtf.SelectionUnderline

        Me.m_isupdatingribbon = False

        ' Each alignment case sets all three toggles so exactly one is checked, and only writes
        ' when the matching toggle is not already checked.
        Select Case Me.m_rtf.SelectionAlignment
            Case HorizontalAlignment.Left : If Not Me.m_uiresources.rtgParagraphLeft.Checked = True Then
                    Me.m_uiresources.rtgParagraphLeft.Checked = True
                    Me.m_uiresources.rtgParagraphCenter.Checked = False
                    Me.m_uiresources.rtgParagraphRight.Checked = False
                End If

            Case HorizontalAlignment.Center : If Not Me.m_uiresources.rtgParagraphCenter.Checked = True Then
                    Me.m_uiresources.rtgParagraphLeft.Checked = False
                    Me.m_uiresources.rtgParagraphCenter.Checked = True
                    Me.m_uiresources.rtgParagraphRight.Checked = False
                End If

            Case HorizontalAlignment.Right : If Not Me.m_uiresources.rtgParagraphRight.Checked = True Then
                    Me.m_uiresources.rtgParagraphLeft.Checked = False
                    Me.m_uiresources.rtgParagraphCenter.Checked = False
                    Me.m_uiresources.rtgParagraphRight.Checked = True
                End If

        End Select

        If Me.m_rtf.SelectionBullet Then
            Me.m_uiresources.rtgParagraphBulletU.Checked = True
        Else
            Me.m_uiresources.rtgParagraphBulletU.Checked = False
        End If

        ' 6 and -6 are the offsets SetFontSuper writes, so only text formatted by it, or with the
        ' same offsets, shows as super- or subscript.
        If Me.m_rtf.SelectionCharOffset = 6 Then
            Me.m_uiresources.rtgFontSuper.Checked = True
            Me.m_uiresources.rtgFontSub.Checked = False
        ElseIf Me.m_rtf.SelectionCharOffset = -6 Then
            Me.m_uiresources.rtgFontSuper.Checked = False
            Me.m_uiresources.rtgFontSub.Checked = True
        Else
            Me.m_uiresources.rtgFontSuper.Checked = False
            Me.m_uiresources.rtgFontSub.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Assumes the picker holds a FontFamily; the flag keeps the selection-changed sync from
    ''' running while the name is applied.
    ''' </summary>
    Private Sub SetFont()

        Me.m_issettingfont = True

        Me.m_rtf.SelectionFontName = CType(Me.m_uiresources.FontPicker.SelectedValue, FontFamily).Name

        Me.m_issettingfont = False

    End Sub

    Public Enum FontSizeModes
        SetValue = 1
        MakeBigger = 2
        MakeSmaller = 3
    End Enum

    ''' <summary>
    ''' SetValue applies the picker's size to the selection; MakeBigger and MakeSmaller only step
    ''' the picker value by one point. An unreadable picker value gives -1 for SetValue and 0 as the
    ''' base for stepping, so 0 + 1 = 1.
    ''' </summary>
    Private Sub SetFontSize(ByVal mode As FontSizeModes)


        Me.m_issettingfont = True

        Dim size As Integer = Conv.ToInteger(Me.m_uiresources.FontSizePicker.SelectedValue, -1)

        Select Case mode
            Case FontSizeModes.SetValue
                Me.m_rtf.SelectionFontSize = size

            Case FontSizeModes.MakeBigger

                Me.m_uiresources.FontSizePicker.SelectedValue = Conv.ToInteger(Me.m_uiresources.FontSizePicker.SelectedValue, 0) + 1

            Case FontSizeModes.MakeSmaller

                Me.m_uiresources.FontSizePicker.SelectedValue = Conv.ToInteger(Me.m_uiresources.FontSizePicker.SelectedValue, 0) - 1

        End Select

        Me.m_issettingfont = False

    End Sub

    Public Enum FontStyleModes
        Bold = 1
        Italic = 2
        Underline = 3
    End Enum

    ''' <summary>
    ''' Copies only the toggle named by the mode onto the selection; the caller must have set that
    ''' toggle's checked state first.
    ''' </summary>
    Private Sub SetFontStyles(ByVal fontstylemode As FontStyleModes)

        Me.m_issettingfont = True

        If fontstylemode = FontStyleModes.Bold Then Me.m_rtf.SelectionBold = Me.m_uiresources.rtgStartFontBold.Checked
        If fontstylemode = FontStyleModes.Italic Then Me.m_rtf.SelectionItalic = Me.m_uiresources.rtgStartFontItalic.Checked
        If fontstylemode = FontStyleModes.Underline Then Me.m_rtf.SelectionUnderline = m_uiresources.rtgStartFontUnderline.Checked

        Me.m_issettingfont = False

    End Sub

    Public Enum FontSuperModes
        FontNormal = 0
        FontSuper = 1
        FontSub = 2
    End Enum

    ''' <summary>
    ''' Shifts the selection up, down or back to baseline and scales its size so super and sub text
    ''' is smaller. Drawing is locked for the whole run because the per-character loop moves the
    ''' selection many times.
    ''' </summary>
    Private Sub SetFontSuper(ByVal supermode As FontSuperModes)

        ' We force off some events for this ;-(
        Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(m_rtf)

        'Save current selection
        Dim txtpos As Integer = Me.m_rtf.SelectionStart
        Dim txtlen As Integer = Me.m_rtf.SelectionLength

        ' Defaults belong to FontNormal: offset 0 and factor 1.5, which undoes the 1/1.5 shrink
        ' applied on the way up or down.
        Dim charoffset As Integer = 0
        Dim fraction As Single = 1.5

        Select Case supermode
            Case FontSuperModes.FontSuper
                charoffset = 6
                fraction = (1 / 1.5)
            Case FontSuperModes.FontSub
                charoffset = -6
                fraction = (1 / 1.5)
        End Select

        Me.m_issettingfont = True

        ' With no selection, only the formatting at the caret is changed, so the next typed
        ' characters take it.
        If txtlen = 0 Then 'Text selected = 0 -> nur aktuelle Position feststellen

            Dim f As Font = Me.m_rtf.SelectionFont

            If f IsNot Nothing Then
                ' Characters already at the target offset are left alone. Going between super and
                ' sub keeps the size (factor 1), since both are already shrunk; for example 11 pt
                ' to super gives about 7.33 pt, super to sub stays 7.33 pt, and back to normal
                ' gives 7.33 × 1.5 = 11 pt.
                If Not Me.m_rtf.SelectionCharOffset = charoffset Then
                    If Me.m_rtf.SelectionCharOffset <> 0 And charoffset <> 0 Then
                        fraction = 1
                    End If
                    Dim nf As Font = New Font(f.FontFamily, (f.SizeInPoints * fraction), f.Style, GraphicsUnit.Point)
                    Me.m_rtf.SelectionFont = nf
                    Me.m_rtf.SelectionCharOffset = charoffset
                    ' SelectionFont has been assigned before the font is disposed.
                    nf.Dispose()

                End If
            End If
        Else
            ' Walks one character at a time so each keeps its own family, style and size; a
            ' multi-character selection with mixed fonts would give no single SelectionFont to
            ' scale.
            For i As Integer = 0 To txtlen - 1

                Me.m_rtf.SelectionStart = txtpos + i  'die Zeichen einzeln durchgehen, um festzustellen was alles das gleiche Fontsize und Style aufweisen
                Me.m_rtf.SelectionLength = 1
                Dim f As Font = Me.m_rtf.SelectionFont

                If f IsNot Nothing Then
                    If Not Me.m_rtf.SelectionCharOffset = charoffset Then
                        ' Uses a per-character copy of the factor so one character going between
                        ' super and sub does not set factor 1 for the characters after it.
                        Dim charfraction As Single = fraction
                        If Me.m_rtf.SelectionCharOffset <> 0 And charoffset <> 0 Then
                            charfraction = 1
                        End If
                        Dim nf As Font = New Font(f.FontFamily, (f.SizeInPoints * charfraction), f.Style, GraphicsUnit.Point)
                        Me.m_rtf.SelectionFont = nf
                        Me.m_rtf.SelectionCharOffset = charoffset
                        nf.Dispose()

                    End If
                End If
            Next
        End If

        Me.m_issettingfont = False

        ' Restores the user's original selection, which the loop had moved.
        Me.m_rtf.SelectionStart = txtpos
        Me.m_rtf.SelectionLength = txtlen

        Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.UnlockWindowUpdate(m_rtf, False, 200)

    End Sub

    ''' <summary>
    ''' After each key release the ribbon is re-synced, since keys can move the caret or change the
    ''' text.
    ''' </summary>
    Protected Overrides Sub OnRTFKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnRTFKeyUp(e)

        UpdateFontSettings()

    End Sub

    ''' <summary>
    ''' Ctrl+Shift+F, K and U toggle bold, italic and underline and are marked handled; the base
    ''' handler still runs for every key.
    ''' </summary>
    Protected Overrides Sub OnRTFKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If (e.KeyCode = Keys.F) And ((e.Modifiers And Keys.Control) > 0) And ((e.Modifiers And Keys.Shift) > 0) Then
            Me.ExecuteCommandInternal("fontbold")
            e.Handled = True
        ElseIf (e.KeyCode = Keys.K) And ((e.Modifiers And Keys.Control) > 0) And ((e.Modifiers And Keys.Shift) > 0) Then
            Me.ExecuteCommandInternal("fontitalic")
            e.Handled = True
        ElseIf (e.KeyCode = Keys.U) And ((e.Modifiers And Keys.Control) > 0) And ((e.Modifiers And Keys.Shift) > 0) Then
            Me.ExecuteCommandInternal("fontunderline")
            e.Handled = True
        End If

        MyBase.OnRTFKeyDown(e)

    End Sub

#Region "Footnotes"

    ''' <summary>
    ''' Inserts a footnote link right after the selection (or at the caret), formats it as
    ''' superscript and protected, then numbers all footnotes again.
    ''' </summary>
    Private Sub InsertFootnoteLink()

        ' Moves the caret to the end of the selection so the inserted field does not replace the
        ' selected text.
        If Me.m_rtf.SelectionLength > 0 Then
            Me.m_rtf.SelectionStart += Me.m_rtf.SelectionLength
        End If

        Me.m_rtf.SelectionLength = 0

        Dim selpos As Integer
        selpos = Me.m_rtf.SelectionStart

        ' Field whose hyperlink target carries the note text, initially "Fussnote", and whose
        ' visible text is the two-character placeholder XX that UpdateFootnoteLinks replaces with
        ' the number.
        Me.m_rtf.SelectedRtf = "{\rtf1\ansi {\field{\*\fldinst{HYPERLINK ""dcfooter://Fussnote""}}{\fldrslt XX}}}"

        Me.m_rtf.SelectionStart = selpos
        ' Selects the two placeholder characters so the next steps format only the link text.
        Me.m_rtf.SelectionLength = 2

        ' Goes through the same toggle as the ribbon button, so the result depends on
        ' rtgFontSuper.Checked at this moment; with it unchecked the placeholder becomes
        ' superscript.
        Me.ExecuteCommandInternal("fontsuper")

        ' Protected text cannot be edited by typing, so the link label is changed only by the
        ' footnote code.
        Me.m_rtf.SelectionProtected = True

        Me.m_rtf.SelectionStart = selpos + Me.m_rtf.SelectionLength
        Me.m_rtf.SelectionLength = 0

        ' Rewrites the placeholder XX as the link's number, for example "3)" for the third link in
        ' the text.
        Me.UpdateFootnoteLinks()

    End Sub

    ''' <summary>
    ''' Scans the RTF for dcfooter links in order, stores each link target as footnote n, and
    ''' optionally replaces each link's visible text with "n)". Then refills the grid and shows the
    ''' footnote panel only if at least one footnote exists.
    ''' </summary>
    Public Sub UpdateFootnoteLinks(Optional ByVal updateRTF As Boolean = True)

        Dim offsetnew As Integer = 0
        Dim offsetx As Integer = 0

        Dim fnstart As Integer = 0

        Dim pos As Integer = 0

        ' Works on the raw RTF string; nw collects the part already handled and txt keeps only the
        ' part still to search, so each IndexOf finds the next link.
        Dim txt As String = Me.m_rtf.Rtf

        ' Neues RTF zusammensetzen
        Dim nw As String = ""

        Dim hlink As String = ""

        Me.m_footnotes.Clear()

        'Footnote sammeln
        Do

            ' Each link is found by its opening field text, the same text InsertFootnoteLink
            ' writes.
            offsetnew = txt.IndexOf("{\field{\*\fldinst{HYPERLINK ""dcfooter://")

            If offsetnew > -1 Then

                Dim hl As String = ""

                'Link finden
                pos = "{\field{\*\fldinst{HYPERLINK ""dcfooter://".Length + offsetnew

                hlink = ""
                ' Reads the target one character at a time until the two characters "} that close
                ' the quoted target; that text is the note, still RTF-escaped.
                Do
                    hlink = txt.Substring(pos, 2)
                    If hlink = """}" Then Exit Do
                    hl &= hlink.Substring(0, 1)
                    pos += 1
                Loop

                fnstart += 1
                ' Notes are numbered 1, 2, 3… in the order their links appear, so deleting one
                ' shifts the numbers of those after it.
                Me.m_footnotes.Add(fnstart, Me.DecodeRTF(hl))

                'Blindtext finden
                offsetx = txt.IndexOf("\fldrslt", offsetnew)
                If offsetx > -1 Then

                    ' Hier konkretes Zeichen finden beenden, wenn danach Leerzeichen folgt
                    ' Dieses Zeichen übergehen
                    hlink = ""
                    ' Skips past the \fldrslt control word and the space after it to where the
                    ' visible link text begins.
                    Do Until hlink = " "
                        hlink = txt.Substring(offsetx, 1)
                        offsetx += 1
                    Loop

                    Dim poss As Integer = offsetx

                    Dim c As String = ""

                    ' The visible text runs up to the next "}", which closes the field result
                    ' group.
                    Do
                        c = txt.Substring(poss, 1)
                        If c = "}" Then Exit Do
                        poss += 1
                    Loop

                    '  RTF zusammenfügen
                    nw &= txt.Substring(0, offsetx) & CStr(fnstart) & ")"
                    txt = txt.Substring(poss)

                End If

            End If

        Loop Until offsetnew = -1


        nw &= txt

        ' When updateRTF is False the numbers are collected but the RTF is left as it is.
        If updateRTF Then
            Me.m_rtf.Rtf = nw
        End If

        Me.gridFootNotes.ClearItems()

        If Me.m_footnotes.Count > 0 Then

            For Each fnn As Integer In Me.m_footnotes.Keys
                Me.gridFootNotes.AddItem(New Object() {fnn, Me.m_footnotes.Item(fnn)})
            Next

            ' anzeigen nach hochrutschen SplitContainer.Panel2
            SplitContainer.Panel2Collapsed = False
        Else

            ' hochrutschen SplitContainer.Panel2 per default ausblenden
            SplitContainer.Panel2Collapsed = True
        End If
        ' Triggers a resize pass so the layout follows the panel being shown or hidden.
        OnResize(New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Replaces the target text of footnote fnr with txt, RTF-escaped, and writes the RTF back; the
    ''' other links are kept, since escaping already-escaped text changes nothing, as it holds no
    ''' braces and no ß.
    ''' </summary>
    Protected Sub SetFootNote(ByVal fnr As Integer, ByVal txt As String)

        Dim offsetnew As Integer = 0
        Dim fnstart As Integer = 0

        Dim pos As Integer = 0

        Dim src As String = Me.m_rtf.Rtf
        Dim nw As String = ""
        Dim hlink As String = ""

        'Neue Fußnote setzen
        Do

            offsetnew = src.IndexOf("{\field{\*\fldinst{HYPERLINK ""dcfooter://")

            If offsetnew > -1 Then

                Dim hl As String = ""
                'Link finden
                pos = "{\field{\*\fldinst{HYPERLINK ""dcfooter://".Length + offsetnew
                ' start marks where the target text begins, so the copy below drops the old target
                ' and puts the new text in its place.
                Dim start As Integer = pos

                hlink = ""

                Do
                    hlink = src.Substring(pos, 2)
                    If hlink = """}" Then Exit Do
                    hl &= hlink.Substring(0, 1)
                    pos += 1
                Loop

                ' Counts links in document order, the same way UpdateFootnoteLinks numbers them,
                ' so fnr matches the number shown in the grid.
                fnstart += 1

                If fnstart = fnr Then hl = txt

                nw &= src.Substring(0, start) & EncodeRTF(hl)
                ' The rest starts at the closing "}, so the next search begins after this link's
                ' target.
                src = src.Substring(pos)

            End If

        Loop Until offsetnew = -1

        nw &= src

        Me.m_rtf.Rtf = nw

    End Sub

    ''' <summary>
    ''' Removes the whole field of footnote fnr from the RTF, then renumbers the rest through
    ''' UpdateFootnoteLinks.
    ''' </summary>
    Protected Sub DeleteFootNote(ByVal fnr As Integer)

        Dim offsetnew As Integer = 0
        Dim fnstart As Integer = 0

        Dim pos As Integer = 0

        Dim src As String = Me.m_rtf.Rtf
        Dim nw As String = ""
        Dim hlink As String = ""

        'Fußnote entfernen
        Do

            offsetnew = src.IndexOf("{\field{\*\fldinst{HYPERLINK ""dcfooter://")

            If offsetnew > -1 Then
                fnstart += 1

                'Link finden
                Dim opencnt As Int32 = 1
                pos = offsetnew + 1
                hlink = ""
                Do
                    pos = pos + 1
                    hlink = src.Substring(pos, 1)
                    If hlink = "{" Then opencnt += 1
                    If hlink = "}" Then opencnt -= 1
                Loop Until opencnt = 0

                ' The matching link is dropped with its whole group; for the others the first 7
                ' characters, the length of "{\field", are copied so the next search moves past
                ' this link.
                If fnstart = fnr Then
                    nw &= src.Substring(0, offsetnew)
                    src = src.Substring(pos + 1)
                Else
                    nw &= src.Substring(0, offsetnew + 7)
                    src = src.Substring(offsetnew + 7)
                End If

            End If

        Loop Until offsetnew = -1

        nw &= src

        Me.m_rtf.Rtf = nw

        Me.UpdateFootnoteLinks()

    End Sub

    ''' <summary>
    ''' Writes the edited note text of the current grid row back into its link; a number of 0
    ''' matches no link, so only the RTF is rewritten unchanged.
    ''' </summary>
    Protected Overrides Sub GridFootNotesCellEdited(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs)
        MyBase.GridFootNotesCellEdited(sender, e)

        Dim fnr As Integer = Conv.ToInteger(Me.gridFootNotes.GetValue(Me.gridFootNotes.RootTable.Columns("number")), 0)
        Dim fnt As String = Conv.ToString(Me.gridFootNotes.GetValue(Me.gridFootNotes.RootTable.Columns("text")), "")

        Me.SetFootNote(fnr, fnt)

    End Sub

    ''' <summary>
    ''' The footnote context menu opens only on a right click over a data row.
    ''' </summary>
    Protected Overrides Sub GridFootNotesMouseUp(sender As Object, e As MouseEventArgs)
        MyBase.GridFootNotesMouseUp(sender, e)

        If e.Button = MouseButtons.Right Then
            If Me.gridFootNotes.IsRecord Then
                Me.m_uiresources.ctxFootnotes.Show()
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Pastes the clipboard text as one line, optionally at the end of the text and after a new
    ''' line.
    ''' </summary>
    Public Sub PasteClipboard(Optional ByVal atEnd As Boolean = False, Optional ByVal newParagraph As Boolean = False)

        ' Length is cleared before the start moves so the caret ends up at the very end without a
        ' selection.
        If atEnd Then
            Me.m_rtf.SelectionLength = 0
            Me.m_rtf.SelectionStart = Me.m_rtf.TextLength
        End If

        If newParagraph Then
            Me.m_rtf.AppendText(vbCrLf)
        End If

        Dim txt As String = Clipboard.GetText

        ' CRLF is replaced first so a Windows line break gives one space, not two: "a" CRLF "b"
        ' becomes "a b".
        txt = txt.Replace(vbCrLf, " ")
        txt = txt.Replace(vbCr, " ")
        txt = txt.Replace(vbLf, " ")
        ' The user's clipboard is overwritten here and emptied after the paste. Clipboard.SetText
        ' throws for an empty string, so without text on the clipboard nothing is pasted.
        If txt = "" Then Return
        Clipboard.SetText(txt)

        Me.m_rtf.Paste()

        Clipboard.Clear()

    End Sub

#Region "RTF Helper"

    ''' <summary>
    ''' Turns the escapes for "}", "{" and ß in a link target back into those characters; the
    ''' inverse of EncodeRTF.
    ''' </summary>
    Protected Function DecodeRTF(ByVal txt As String) As String

        Dim newtxt As String = txt

        newtxt = newtxt.Replace("\'7d", "}")
        newtxt = newtxt.Replace("\'7b", "{")
        newtxt = newtxt.Replace("\'df", "ß")

        Return newtxt

    End Function

    ''' <summary>
    ''' Escapes "}", "{" and ß so note text can sit inside the quoted link target without breaking
    ''' the RTF group structure; the escapes contain no braces, so the order of replacements does
    ''' not matter.
    ''' </summary>
    Protected Function EncodeRTF(ByVal txt As String) As String

        Dim newtxt As String = txt

        newtxt = newtxt.Replace("}", "\'7d")
        newtxt = newtxt.Replace("{", "\'7b")
        newtxt = newtxt.Replace("ß", "\'df")

        Return newtxt

    End Function

#End Region

    ''' <summary>
    ''' Polls focus: the ribbon groups are enabled only while this control or one of the two pickers
    ''' holds focus, and undo/redo follow the editor's CanUndo and CanRedo only in that case.
    ''' </summary>
    Private Sub TimerStyle_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerStyle.Tick

        If Me.m_uiresources IsNot Nothing Then
            If Me.ContainsFocus Or Me.m_uiresources.FontPicker.ContainsFocus Or Me.m_uiresources.FontSizePicker.ContainsFocus Then
                Me.m_uiresources.RibbonGroupFont.Enabled = True
                Me.m_uiresources.RibbonGroupParagraph.Enabled = True
                Me.m_uiresources.RibbonGroupClipboard.Enabled = True
                Me.m_uiresources.RibbonGroupEdit.Enabled = True
                Me.m_uiresources.RibbonGroupReferences.Enabled = True

                Me.m_uiresources.ButtonCommandUndo.Enabled = Me.RichTextBox.CanUndo
                Me.m_uiresources.ButtonCommandRedo.Enabled = Me.RichTextBox.CanRedo

            Else
                Me.m_uiresources.RibbonGroupFont.Enabled = False
                Me.m_uiresources.RibbonGroupParagraph.Enabled = False
                Me.m_uiresources.RibbonGroupClipboard.Enabled = False
                Me.m_uiresources.RibbonGroupEdit.Enabled = False
                Me.m_uiresources.RibbonGroupReferences.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Empty handler; text changes here do nothing in this control.
    ''' </summary>
    Private Sub Textbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textbox.TextChanged

    End Sub

End Class
End Namespace

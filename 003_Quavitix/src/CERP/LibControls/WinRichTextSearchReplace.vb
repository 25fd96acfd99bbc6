' Provides a find-and-replace dialog for the RichTextBoxEx assigned to RtfBox, which must be set
' before any button is used. Mode, set before the form loads, decides in OnLoadInternal whether
' the replace controls are shown. Search, replace and replace-all all go through SearchNext, which
' relies on RichTextBox.Find selecting each hit, so the current selection carries the search
' position from one call to the next. A timer keeps the action buttons enabled only while the
' needed text boxes hold non-blank text.
Namespace CERP.LibControls
Public Class WinRichTextSearchReplace
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog

    Public Enum Modes
        Search = 1
        Replace = 2
    End Enum

    Sub New()
        Me.Mode = Modes.Search
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub


    Public Property RtfBox As RichText.RichTextBoxEx
    ''' <summary>
    ''' Read in OnLoadInternal and on each timer tick; changing it after load affects button
    ''' enabling but does not show or hide the replace controls.
    ''' </summary>
    Public Property Mode As Modes


    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' The second argument is the value compared with "backward" in SearchNext, ReplaceNext and
        ' the replace-all loop.
        Me.cmbDirection.Items.Add("Nach unten", "forward")
        Me.cmbDirection.Items.Add("Nach oben", "backward")
        Me.cmbDirection.SelectedValue = "forward"

        Select Case Me.Mode
            Case Modes.Search
                Me.lblReplace.Hide()
                Me.txtReplace.Hide()
                Me.cmdReplace.Hide()
                Me.cmdReplaceAll.Hide()
            Case Modes.Replace
                Me.lblReplace.Show()
                Me.txtReplace.Show()
                Me.cmdReplace.Show()
                Me.cmdReplaceAll.Show()
        End Select


    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        Me.txtSearch.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchNext()
    End Sub

    Private Sub cmdReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplace.Click
        ReplaceNext()
    End Sub

    Protected Function SearchNext(Optional isSilent As Boolean = False) As Integer
        Dim findings As RichTextBoxFinds = Nothing
        If Me.chkMatchCase.Checked Then findings = findings Or RichTextBoxFinds.MatchCase
        If Me.chkWholeWord.Checked Then findings = findings Or RichTextBoxFinds.WholeWord

        ' Forward search begins after the current selection so the hit just found is skipped; e.g.
        ' selection start 10 and length 4 search from 14 to TextLength.
        Dim startIndex As Integer = Me.RtfBox.SelectionStart + Me.RtfBox.SelectionLength
        Dim endIndex As Integer = Me.RtfBox.TextLength
        If LibSystem.Conv.ToString(Me.cmbDirection.SelectedValue, "") = "backward" Then
            findings = findings Or RichTextBoxFinds.Reverse
            ' Backward search covers 0 up to the selection start, and Reverse makes Find return
            ' the last match in that range.
            startIndex = 0
            endIndex = Me.RtfBox.SelectionStart
        End If

        ' Find returns -1 when nothing matches; otherwise it selects the hit, which becomes the
        ' starting point of the next call.
        Dim foundIndex As Integer = Me.RtfBox.Find(Me.txtSearch.Text, startIndex, endIndex, findings)
        ' isSilent lets the replace-all loop end without a message box.
        If foundIndex < 0 AndAlso Not isSilent Then
            LibSystem.MessageBox.ShowInfo("Das Ende des Dokuments wurde erreicht. Es sind keine weiteren Suchtreffer mehr vorhanden.", "Information", Nothing)
        End If

        Return foundIndex
    End Function

    Protected Sub ReplaceNext()

        Dim replaceStart As Integer = Me.RtfBox.SelectionStart
        ' Replaces only while the selection still holds a hit, compared ignoring case; otherwise
        ' this call just moves on to the next hit.
        If Me.RtfBox.SelectedText.ToLower() = Me.txtSearch.Text.ToLower() Then
            Me.RtfBox.SelectedText = Me.txtReplace.Text
            ' Collapsing to the replacement's start keeps the next backward search from covering
            ' the inserted text.
            If LibSystem.Conv.ToString(Me.cmbDirection.SelectedValue, "") = "backward" Then Me.RtfBox.Select(replaceStart, 0)
        End If

        SearchNext()
    End Sub

    Private Sub m_updatetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        Dim buttonsEnabled As Boolean = False

        Select Case Me.Mode
            Case Modes.Search
                ' Trim means whitespace-only text keeps the buttons disabled.
                If Me.txtSearch.Text.Trim.Length > 0 Then
                    buttonsEnabled = True
                End If
            Case Modes.Replace
                If Me.txtSearch.Text.Trim.Length > 0 AndAlso Me.txtReplace.Text.Trim.Length > 0 Then
                    buttonsEnabled = True
                End If
        End Select

        Me.cmdSearch.Enabled = buttonsEnabled
        Me.cmdReplace.Enabled = buttonsEnabled
        Me.cmdReplaceAll.Enabled = buttonsEnabled

    End Sub

    Private Sub cmdReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplaceAll.Click

        Dim replacedCount As Integer = 0
        Dim foundIndex As Integer = 0
        ' Each pass replaces the selected hit, then silently selects the next one; the loop stops
        ' once Find reports -1, so only hits from the current position onward in the chosen
        ' direction are replaced.
        Do
            Dim replaceStart As Integer = Me.RtfBox.SelectionStart
            If Me.RtfBox.SelectedText.ToLower() = Me.txtSearch.Text.ToLower() Then
                Me.RtfBox.SelectedText = Me.txtReplace.Text
                If LibSystem.Conv.ToString(Me.cmbDirection.SelectedValue, "") = "backward" Then Me.RtfBox.Select(replaceStart, 0)
                replacedCount += 1
            End If
            foundIndex = SearchNext(True)
        Loop While foundIndex >= 0

        LibSystem.MessageBox.ShowInfo("Es wurden " & replacedCount.ToString() & " passende Vorkommen ersetzt.", "Information", Nothing)

    End Sub
End Class
End Namespace

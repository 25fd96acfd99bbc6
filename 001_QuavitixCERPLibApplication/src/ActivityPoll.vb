Imports Quavitix.CERP.LibSystem

''' <summary>
''' Zeigt die Umfragepunkte einer Aktivität untereinander an (Note 1-6, Ja/Nein, Bemerkung,
''' Beschreibung) und schreibt geänderte Antworten in die Umfragepunkte zurück.
''' </summary>
Public Class ActivityPoll
    Inherits System.Windows.Forms.UserControl

    Public Property Activity As Activity
    Public Property PollItems As SortedList(Of Integer, ActivityPollItem)

    ''' <summary>
    ''' Maps each item's Sorter, which is also the ID given to its row control, to the poll item, so
    ''' Item_ValueChanged can find the item a row belongs to; a later item with the same Sorter
    ''' replaces the earlier entry.
    ''' </summary>
    Private m_items As New Dictionary(Of Integer, ActivityPollItem)

    Public Sub New()
        ' Rows are stacked downward without limit, so scrolling is how rows below the visible area
        ' are reached.
        Me.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Rebuilds every row from scratch: call it after PollItems is set and again whenever it
    ''' changes, since the old controls and the ID map are dropped first.
    ''' </summary>
    Public Sub Initialize()
        Me.Controls.Clear()
        m_items.Clear()
        ' Without poll items the control simply stays empty.
        If PollItems Is Nothing Then Return

        ' Running top offset: each row starts where the previous one ended, e.g. heights 30 and 24
        ' place rows at 0, 30 and 54, in the SortedList's key order.
        Dim y As Integer = 0
        For Each pi As ActivityPollItem In PollItems.Values
            Dim c As Control
            Select Case pi.PollItemType
                Case ActivityPollItem.PollItemTypes.Mark1_6
                    Dim m As New ActivityPoll_Mark1_6 With {.ID = pi.Sorter}
                    m.lblName.Text = pi.PollItemKey
                    ' A stored value that can't be converted to a number gives -1.
                    m.cmbMark1_6.SelectedValue = Conv.ToInteger(pi.PollItemValue, -1)
                    ' The handler is attached only after the stored value has been filled in, so
                    ' loading never writes back into the item.
                    m.IsLoading = False
                    AddHandler m.ValueChanged, AddressOf Item_ValueChanged
                    c = m
                Case ActivityPollItem.PollItemTypes.YesNo
                    Dim m As New ActivityPoll_YesNo With {.ID = pi.Sorter}
                    m.lblName.Text = pi.PollItemKey
                    ' Stored values "1", "2" and "3" mean yes, no and unknown; any other value
                    ' leaves all three boxes unchecked.
                    m.chkyes.Checked = (pi.PollItemValue = "1")
                    m.chkno.Checked = (pi.PollItemValue = "2")
                    m.chkunknown.Checked = (pi.PollItemValue = "3")
                    m.IsLoading = False
                    AddHandler m.ValueChanged, AddressOf Item_ValueChanged
                    c = m
                Case ActivityPollItem.PollItemTypes.Remarks
                    Dim m As New ActivityPoll_Remarks With {.ID = pi.Sorter}
                    m.lblName.Text = pi.PollItemKey
                    m.txtText.Text = pi.PollItemValue
                    m.IsLoading = False
                    AddHandler m.ValueChanged, AddressOf Item_ValueChanged
                    c = m
                Case Else
                    ' Unknown item types only show their key as a label, which raises no
                    ' ValueChanged and so is never written back.
                    c = New Label With {.Text = pi.PollItemKey, .AutoSize = False, .Height = 24}
            End Select
            m_items(pi.Sorter) = pi
            c.Location = New Point(0, y)
            ' Full client width plus left and right anchors make each row stretch when the control
            ' is resized.
            c.Width = Me.ClientSize.Width
            c.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Me.Controls.Add(c)
            y += c.Height
        Next
    End Sub

    ''' <summary>
    ''' Writes the edited value back into the poll item as text (Nothing becomes ""); IDs not in the
    ''' map are ignored, and nothing is stored in the database here.
    ''' </summary>
    Private Sub Item_ValueChanged(id As Integer, value As Object)
        If m_items.ContainsKey(id) Then m_items(id).PollItemValue = Conv.ToString(value, "")
    End Sub

End Class

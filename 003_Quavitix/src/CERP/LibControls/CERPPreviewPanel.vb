' A user control holds two Janus GridEX grids, GridLeft and GridRight, and a panel manager, and
' callers build each grid's columns through AddColumnLeft and AddColumnRight. Both methods set up
' a new root-table column the same way and differ only in the target grid and in the placeholder
' default for unbound columns. Each grid's per-row formatting is passed out through the FormatLeft
' and FormatRight events, so the host decides how rows are styled. A visual style manager assigned
' here goes to all three components, while the appearance hook styles only the panel manager.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Partial Public Class CERPPreviewPanel
    Inherits System.Windows.Forms.UserControl
    Implements IAppearanceCustom

#Region "Member Variables"

    Private m_ColorScheme As String
    Private m_autoAppearance As Boolean = True

#End Region ' Member Variables

#Region " Constructor / Destructor"
    ''' <summary>
    ''' Picks the fixed format string that AddColumnLeft and AddColumnRight give a column, and
    ''' isdefault leaves the grid's own formatting in place.
    ''' </summary>
    Enum colformattypes
        isdefault
        isdate
        istime
        isdatetime
    End Enum
    Public Sub New()
        InitializeComponent()
    End Sub


#End Region

    Private Sub PreviewPanel_AutoValidateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.AutoValidateChanged

    End Sub

#Region "Properties"

    Public Event FormatLeft(ByVal e As RowLoadEventArgs)
    Public Event FormatRight(ByVal e As RowLoadEventArgs)

    ''' <summary>
    ''' The getter reads only GridLeft and relies on the setter having given the same manager to
    ''' both grids and the panel manager.
    ''' </summary>
    Public Property VisualStyleManager() As Janus.Windows.Common.VisualStyleManager
        Get
            Return GridLeft.VisualStyleManager
        End Get
        Set(ByVal Value As Janus.Windows.Common.VisualStyleManager)
            GridLeft.VisualStyleManager = Value
            GridRight.VisualStyleManager = Value
            UiPanelManager.VisualStyleManager = Value
        End Set
    End Property

    ''' <summary>
    ''' Whatever value is passed, the right grid's "captionfield" style gets the same fixed blue
    ''' gradient.
    ''' </summary>
    Public WriteOnly Property ColorScheme() As String
        Set(ByVal value As String)

            m_ColorScheme = value

            GridRight.FormatStyles("captionfield").BackColor = Color.FromArgb(255, 221, 231, 243)
            GridRight.FormatStyles("captionfield").BackColorGradient = Color.FromArgb(255, 201, 217, 237)

        End Set

    End Property

#End Region

#Region " Methods"

    ''' <summary>
    ''' Every call resets the whole root table's RowHeight to its rowheight argument, so the last
    ''' call wins: adding a column with rowheight 30 and then one with the default leaves rows at
    ''' 20.
    ''' </summary>
    Function AddColumnLeft(ByVal key As String, ByVal coltype As ColumnType, ByVal width As Integer, Optional ByVal visible As Boolean = True, Optional ByVal infieldchooser As Boolean = True, Optional ByVal member As String = "", Optional ByVal edittype As EditType = EditType.NoEdit, Optional ByVal allowsize As Boolean = True, Optional ByVal allowremove As InheritableBoolean = InheritableBoolean.True, Optional ByVal imgindex As Integer = -1, Optional ByVal image As Bitmap = Nothing, Optional ByVal rowheight As Integer = 20, Optional ByVal caption As String = "?", Optional ByVal allowsort As Boolean = True, Optional ByVal colformat As colformattypes = colformattypes.isdefault) As GridEXColumn

        Dim col As GridEXColumn = GridLeft.RootTable.Columns.Add(key)

        With col

            .ColumnType = coltype
            .EditType = edittype
            .Width = width
            If imgindex >= 0 Then .ImageIndex = imgindex
            If Not image Is Nothing Then .Image = image
            .Trimming = Trimming.EllipsisCharacter
            .AllowSize = allowsize
            .AllowRemove = allowremove
            .Visible = visible
            .ShowInFieldChooser = infieldchooser
            .HideWhenGrouped = InheritableBoolean.True

            ' An empty member leaves the column unbound, and its default of a single space makes
            ' such cells show blank.
            If member = "" Then
                .DataMember = ""
                .DefaultValue = " "
            Else
                .DataMember = member
            End If

            .AllowSort = allowsort

            ' "?" marks that no caption was given, so a literal "?" can't be set as a caption
            ' through this method.
            If caption <> "?" Then .Caption = caption

            ' Text columns get a combo box as their filter editor.
            If coltype = ColumnType.Text Then .FilterEditType = FilterEditType.Combo

            ' The time patterns use a 24-hour clock, so nine in the evening shows as "21:00" under
            ' istime.
            Select Case colformat
                Case colformattypes.isdefault
                Case colformattypes.isdate
                    .FormatMode = FormatMode.UserDefined
                    .FormatString = "dd.MM.yy"
                Case colformattypes.istime
                    .FormatMode = FormatMode.UserDefined
                    .FormatString = "HH:mm"
                Case colformattypes.isdatetime
                    .FormatMode = FormatMode.UserDefined
                    .FormatString = "dd.MM.yy HH:mm"
            End Select

        End With

        GridLeft.RootTable.RowHeight = rowheight
        GridLeft.RowFormatStyle.ImageHorizontalAlignment = ImageHorizontalAlignment.Near

        Return col

    End Function

    ''' <summary>
    ''' Mirrors AddColumnLeft for the right grid, including the RowHeight reset, but unbound cells
    ''' default to "-" and show a dash instead of a blank.
    ''' </summary>
    Function AddColumnRight(ByVal key As String, ByVal coltype As ColumnType, ByVal width As Integer, Optional ByVal visible As Boolean = True, Optional ByVal infieldchooser As Boolean = True, Optional ByVal member As String = "", Optional ByVal edittype As EditType = EditType.NoEdit, Optional ByVal allowsize As Boolean = True, Optional ByVal allowremove As InheritableBoolean = InheritableBoolean.True, Optional ByVal imgindex As Integer = -1, Optional ByVal image As Bitmap = Nothing, Optional ByVal rowheight As Integer = 20, Optional ByVal caption As String = "?", Optional ByVal allowsort As Boolean = True, Optional ByVal colformat As colformattypes = colformattypes.isdefault) As GridEXColumn

        Dim col As GridEXColumn = GridRight.RootTable.Columns.Add(key)

        With col

            .ColumnType = coltype
            .EditType = edittype
            .Width = width
            If imgindex >= 0 Then .ImageIndex = imgindex
            If Not image Is Nothing Then .Image = image
            .Trimming = Trimming.EllipsisCharacter
            .AllowSize = allowsize
            .AllowRemove = allowremove
            .Visible = visible
            .ShowInFieldChooser = infieldchooser
            .HideWhenGrouped = InheritableBoolean.True

            If member = "" Then
                .DataMember = ""
                .DefaultValue = "-"
            Else
                .DataMember = member
            End If

            .AllowSort = allowsort

            If caption <> "?" Then .Caption = caption

            If coltype = ColumnType.Text Then .FilterEditType = FilterEditType.Combo

            Select Case colformat
                Case colformattypes.isdefault
                Case colformattypes.isdate
                    .FormatMode = FormatMode.UserDefined
                    .FormatString = "dd.MM.yy"
                Case colformattypes.istime
                    .FormatMode = FormatMode.UserDefined
                    .FormatString = "HH:mm"
                Case colformattypes.isdatetime
                    .FormatMode = FormatMode.UserDefined
                    .FormatString = "dd.MM.yy HH:mm"
            End Select

        End With

        GridRight.RootTable.RowHeight = rowheight
        GridRight.RowFormatStyle.ImageHorizontalAlignment = ImageHorizontalAlignment.Near

        Return col

    End Function

#End Region


    ''' <summary>
    ''' Passes the grid's own event args on to FormatLeft subscribers, so any changes they make to e
    ''' apply to the row being formatted.
    ''' </summary>
    Private Sub GridLeft_FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles GridLeft.FormattingRow
        RaiseEvent FormatLeft(e)
    End Sub

    ''' <summary>
    ''' Does for GridRight through FormatRight what the left handler does for GridLeft.
    ''' </summary>
    Private Sub GridRight_FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles GridRight.FormattingRow
        RaiseEvent FormatRight(e)
    End Sub

    ''' <summary>
    ''' Divides by 1024 at most twice, and only while the value is strictly greater, so 1024 gives
    ''' "1024.0 Bytes", 1536 gives "1.5 KB", and anything above 1024 MB stays in MB.
    ''' </summary>
    Protected Function MakeSize(ByVal size As Double) As String

        Dim sizetext As String = "Bytes"

        If size > 1024 Then
            'KB...
            size = size / 1024
            sizetext = "KB"
        End If

        If size > 1024 Then
            'MB...
            size = size / 1024
            sizetext = "MB"
        End If

        ' The "#.0" pattern drops a leading zero, so a size of 0 comes out as ".0 Bytes" and 0.5
        ' as ".5 Bytes".
        Return Format(size, "#.0") & " " & sizetext

    End Function

    ''' <summary>
    ''' Applies the shared appearance to UiPanelManager alone, and bDontStyle has no effect on what
    ''' it does.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(Me.UiPanelManager, False)
    End Sub

    ''' <summary>
    ''' Has nothing to do once the appearance has been applied.
    ''' </summary>
    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub


End Class
End Namespace

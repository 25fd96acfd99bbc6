Imports Janus.Windows.GridEX

Namespace CERP.LibControls
''' <summary>
''' Editable variant of the folder grid. It shows German captions for the built-in date group
''' headings.
''' </summary>
Public Class FolderGridEXEditable

#Region " dataMembers "

    ' Declare other items ...
    Private mUpdateInfo As New CERPInfoLabel
#End Region


#Region " Methods "

    Public Sub New()
        MyBase.New()

        ' The designer layout is loaded first so that the captions and settings below override it.
        Call Me.InitializeComponent()

        'Set Standard TranslationText
        Me.BuiltInTexts(CType(14, GridEXBuiltInText)) = "Heute"  '"Today"
        Me.BuiltInTexts(CType(13, GridEXBuiltInText)) = "Gestern"  '"Yesterday"
        Me.BuiltInTexts(CType(15, GridEXBuiltInText)) = "Morgen"  '"Tomorrow"

        Me.BuiltInTexts(CType(12, GridEXBuiltInText)) = "Letzte Woche" ' "Last week"
        Me.BuiltInTexts(CType(11, GridEXBuiltInText)) = "Vor zwei Wochen"  '"Two weeks ago"
        Me.BuiltInTexts(CType(7, GridEXBuiltInText)) = "Älter"  '"Older"
        Me.BuiltInTexts(CType(9, GridEXBuiltInText)) = "In diesem Monat"  '"This month"
        Me.BuiltInTexts(CType(8, GridEXBuiltInText)) = "Letzter Monat"  '"Last month"
        Me.BuiltInTexts(CType(10, GridEXBuiltInText)) = "Vor drei Wochen"  '"Three weeks ago"

        Me.BuiltInTexts(CType(6, GridEXBuiltInText)) = "Ohne Datumsangabe"  '"No date"


        '#######################################################################################################################
        'Turn on Standard Settings
        Me.AllowAddNew = InheritableBoolean.True

        'Always on New Row
        Me.RootTable.NewRowPosition = CType(2, NewRowPosition)

        ' Only one cell is selected at a time, which suits entering values cell by cell.
        Me.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell
    End Sub

#End Region


End Class
End Namespace

' Wraps a Word document, driven by late-bound automation, as a script-callable object whose
' ExecuteMethodInternal maps a method name, compared in lower case, to calls on the Word
' application and its document. It returns MemoryValue results or Nothing and passes unknown names
' to the base class. Two constructors start their own Word instance and mark it owned, and one
' wraps objects it is given. "close" reads that ownership flag to decide whether Word is quit too.
Imports Quavitix.CERP.LibApplication
Imports System.Reflection
Imports Quavitix.TORNEVEL.LibSystem

Namespace Global.Quavitix.TORNEVEL.LibApplication
Public Class ACPLWordDocument
    Inherits ACPLObject

    Private mWo As Object
    Private mWoDoc As Object
    Private oMissing As Object = Missing.Value
    ''' <summary>
    ''' True only when a constructor here started Word; "close" clears it before quitting, so Word
    ''' is quit at most once.
    ''' </summary>
    Private mOwnsWo As Boolean

    Public Property Wo() As Object
        Get
            Return Me.mWo
        End Get
        Set(ByVal value As Object)
            Me.mWo = value
        End Set
    End Property
    Public Property WoDoc() As Object
        Get
            Return Me.mWoDoc
        End Get
        Set(ByVal value As Object)
            Me.mWoDoc = value
        End Set
    End Property
    ''' <summary>
    ''' Wraps existing Word objects; mOwnsWo stays False, so "close" never quits this Word.
    ''' </summary>
    Sub New(ByVal identifier As String, ByVal name As String, wo As Object, ByVal wodoc As Object)
        MyBase.New(identifier, name, False)
        mWo = wo
        mWoDoc = wodoc
    End Sub

    Sub New(ByVal cf As ACPLObject.CreateInstanceConstructorFlags)
        MyBase.New(Guid.NewGuid().ToString(), "ACPLWordDocument", True)
        mWo = CreateObject("Word.Application")
        mOwnsWo = True
        ' Documents.Add with no arguments creates a new blank document in the Word just started.
        mWoDoc = Wo.Documents.Add
    End Sub
    Sub New(ByVal cf As ACPLObject.CreateInstanceConstructorFlags, p1 As String)
        MyBase.New(Guid.NewGuid().ToString(), "ACPLWordDocument", True)
        mWo = CreateObject("Word.Application")
        mOwnsWo = True
        ' Opens the file at path p1 instead of creating a blank document.
        mWoDoc = Wo.Documents.Open(p1)
    End Sub

    Public Overrides Function ExecuteMethodInternal(ByVal methodname As String, ByVal params As List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try
            ' Match methodname:
            Select Case (methodname.ToLower)
                Case "createtable"

                    Dim RowsCount As Integer = Conv.ToInteger(params(0).Value, 0)
                    Dim ColumnsCount As Integer = Conv.ToInteger(params(1).Value, 0)

                    ' The table is inserted at the current selection, replacing the selected
                    ' range.
                    Dim myRange As Object = mWo.Selection.Range
                    Dim missingValue As Object = Missing.Value
                    Dim selTable As Object = WoDoc.Tables.Add(myRange, RowsCount, ColumnsCount, missingValue, missingValue)
                    ' Removes paragraph spacing after each line in the new table's cells.
                    selTable.Range.ParagraphFormat.SpaceAfter = 0
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Kind.Object, New ACPLWordDocumentTable(System.Guid.NewGuid.ToString, "wordtable", selTable, mWoDoc))

                Case "setfield"
                    Dim pos As Integer = mWo.Selection.Start
                    ' Empty or missing text deletes the selection; otherwise TypeText overwrites
                    ' it with the text.
                    If Conv.ToString(params(0).Value, "") = "" Then
                        mWo.Selection.Delete
                    Else
                        mWo.Selection.TypeText(Conv.ToString(params(0).Value, ""))
                    End If
                    pos = pos + Conv.ToString(params(0).Value, "").Length
                    If pos < mWo.Selection.Start Then pos = mWo.Selection.Start

                    Return Nothing

                Case "getcurrenttable"
                    ' Counts the tables from the document start to the end of the first table in
                    ' the selection, giving that table's 1-based document index. With the cursor
                    ' in the third table, the count is 3 and Tables(3) is returned. A selection
                    ' outside any table makes Tables(1) fail, and ThrowObjectException handles
                    ' that.
                    Dim mt As Object = mWoDoc.Range(0, mWo.Selection.Tables(1).Range.End)
                    Dim c_tables As Integer = mt.Tables.count
                    Dim ttable As Object = WoDoc.Tables(c_tables)
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Kind.Object, New ACPLWordDocumentTable(System.Guid.NewGuid.ToString, "wordtable", ttable, mWoDoc))

                Case "replacebookmarktext"
                    Dim bmname As String = Conv.ToString(params(0).Value, "")
                    Dim text As String = Conv.ToString(params(1).Value, "")

                    ' A missing bookmark returns False and leaves the document unchanged.
                    If Not mWoDoc.Bookmarks.Exists(bmname) Then
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Kind.Boolean, False)
                    Else
                        mWoDoc.Bookmarks(bmname).Range.Text = text
                        Return New ACPL.MemoryValue(ACPL.ValueTypes.Kind.Boolean, True)
                    End If

                Case "save"
                    mWoDoc.Save
                    Return Nothing
                Case "close"
                    ' False discards unsaved changes, so "save" must come first to keep edits; the
                    ' cleared reference makes later document calls fail.
                    mWoDoc.Close(False, oMissing, oMissing)
                    Me.mWoDoc = Nothing
                    ' Word started here and never shown is quit with it; a shown Word stays to the user.
                    If mOwnsWo AndAlso Not mWo.Visible Then
                        mOwnsWo = False
                        mWo.Quit(False, oMissing, oMissing)
                    End If
                    Return Nothing
                Case "show"
                    ' Once shown, Word is left running by "close".
                    mWo.Visible = True
                    Return Nothing
                    'For extending objects:
                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            ' Errors from Word or from too few params are passed on through ThrowObjectException.
            ThrowObjectException(ex)
        End Try
        Return Nothing
    End Function

End Class
End Namespace

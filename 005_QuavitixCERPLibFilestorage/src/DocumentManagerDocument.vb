' Holds everything one generated document needs: the standard merge fields with their values, the
' names of special fields, a description list of the available fields, free data such as file name
' and template attributes, the template options, and a dataset for merge groups.
' DocumentManagerBase fills it from the template record and its delegates, and sets TargetFile and
' FileStorageTargetPath once the file has been saved.
Imports Quavitix.CERP.LibSystem

Public Class DocumentManagerDocument
    Implements IDisposable

    ''' <summary>
    ''' Standard field names mapped to their merge values; AddField keeps the first value added for
    ''' a name.
    ''' </summary>
    Protected m_std_fieldlist As New SortedList(Of String, String)
    ''' <summary>
    ''' Special field names, duplicates allowed. WordDocument_ReplaceFields compares lowercased
    ''' template names against them, so only lowercase entries can match.
    ''' </summary>
    Protected m_spec_fieldlist As New List(Of String)
    Protected m_descriptionFieldlist As New List(Of LibSystem.DataClasses.DataField)
    Protected m_data As New SortedList(Of String, Object)
    Protected m_options As New List(Of String)
    Protected m_targetfile As String
    Protected m_filestoragetargetpath As String = ""

    ''' <summary>
    ''' Each table fills the merge group of its name in CreateDocIntern; it is empty unless a caller
    ''' adds tables or replaces the set.
    ''' </summary>
    Private m_documentDataset As New DataSet

    Public ReadOnly Property FieldsStandard() As SortedList(Of String, String)
        Get
            Return m_std_fieldlist
        End Get
    End Property
    Public ReadOnly Property FieldsSpecial() As List(Of String)
        Get
            Return m_spec_fieldlist
        End Get
    End Property
    Public ReadOnly Property Options() As List(Of String)
        Get
            Return m_options
        End Get
    End Property

    Public ReadOnly Property FieldsDescription() As List(Of LibSystem.DataClasses.DataField)
        Get
            Return m_descriptionFieldlist
        End Get
    End Property

    Public ReadOnly Property OptionsStr() As String
        Get
            Dim sj As New StringJoiner(Nothing)
            For Each opt As String In Options
                sj.Add(opt)
            Next
            Return sj.GetString(";")
        End Get
    End Property

    Public ReadOnly Property Data() As SortedList(Of String, Object)
        Get
            Return m_data
        End Get
    End Property

    Public Property TargetFile() As String
        Get
            Return m_targetfile
        End Get
        Set(value As String)
            Me.m_targetfile = value
        End Set
    End Property

    Public Property FileStorageTargetPath() As String
        Get
            Return m_filestoragetargetpath
        End Get
        Set(value As String)
            Me.m_filestoragetargetpath = value
        End Set
    End Property

    Public Property DocumentDataset As DataSet
        Get
            Return m_documentDataset
        End Get
        Set(ds As DataSet)
            m_documentDataset = ds
        End Set
    End Property

    ''' <summary>
    ''' An empty description becomes a placeholder text. With onlyDescriptionFieldlist set, the
    ''' field is only listed for description and never merged. The description entry is skipped when
    ''' the list already contains an equal DataField, which depends on DataField's equality.
    ''' </summary>
    Public Sub AddField(fieldname As String, fieldvalue As String, Optional ByVal description As String = "", Optional ByVal groupKey As Quavitix.CERP.LibSystem.DataClasses.DataField.GroupKeyEnum = DataClasses.DataField.GroupKeyEnum.None, Optional ByVal onlyDescriptionFieldlist As Boolean = False)
        If description = "" Then
            description = "<Keine Beschreibung vorhanden>"
        End If
        If Not onlyDescriptionFieldlist Then
            If Not m_std_fieldlist.ContainsKey(fieldname) Then
                m_std_fieldlist.Add(fieldname, fieldvalue)
            End If
        End If
        Dim f As New Quavitix.CERP.LibSystem.DataClasses.DataField(fieldname, fieldvalue, description, groupKey)
        If Not m_descriptionFieldlist.Contains(f) Then m_descriptionFieldlist.Add(f)

    End Sub
    ''' <summary>
    ''' There is no duplicate check, so adding a name twice lists it twice in both lists; the
    ''' description shows the name in angle brackets as its value.
    ''' </summary>
    Public Sub AddSpecialField(fieldname As String, Optional ByVal description As String = "", Optional ByVal groupKey As Quavitix.CERP.LibSystem.DataClasses.DataField.GroupKeyEnum = DataClasses.DataField.GroupKeyEnum.None)
        m_spec_fieldlist.Add(fieldname)
        m_descriptionFieldlist.Add(New Quavitix.CERP.LibSystem.DataClasses.DataField(fieldname, "<" & fieldname & ">", description, groupKey))
    End Sub

    Public Sub AddOption(opt As String)
        m_options.Add(opt)
    End Sub

    ''' <summary>
    ''' Adds or overwrites, so the last value for a key wins.
    ''' </summary>
    Public Sub AddData(key As String, value As Object)
        If m_data.ContainsKey(key) Then
            m_data(key) = value
        Else
            m_data.Add(key, value)
        End If
    End Sub

    ''' <summary>
    ''' A blank attribute matches any filter; otherwise it must contain the given text. For example,
    ''' document_attr2 "A;B" matches "B", and a key missing from Data throws.
    ''' </summary>
    Public Function CheckAttributeFilter(attr As Integer, value As String) As Boolean
        Dim key As String = "document_attr" & attr.ToString
        If m_data(key).ToString.Trim = "" Then
            Return True
        End If
        Return m_data(key).ToString.Trim.Contains(value)
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean ' Dient zur Erkennung redundanter Aufrufe.

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' On the first call it drops the field and data lists and disposes the dataset, so
        ' FieldsStandard, FieldsSpecial, FieldsDescription and Data return Nothing afterwards,
        ' while Options stays.
        If Not Me.disposedValue Then
            If disposing Then
            End If

            m_std_fieldlist = Nothing
            m_spec_fieldlist = Nothing
            m_descriptionFieldlist = Nothing
            m_data = Nothing
            If m_documentDataset IsNot Nothing Then
                m_documentDataset.Dispose()
            End If

        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in "Dispose(disposing As Boolean)" hier ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' Manages the addition and output of strings separated by a delimiter
''' </summary>
Public Class StringJoiner

    ''' <summary>
    ''' Holds only trimmed, non-empty strings; every Add path stores a String.
    ''' </summary>
    Private m_parts As New ArrayList

    ''' <summary>
    ''' Constructor, allowing for an optional initial array of parts to be passed
    ''' </summary>
    ''' <param name="parts">Initial array of strings</param>
    Public Sub New(Optional parts() As String = Nothing)
        ' Elements of parts must not be Nothing, because Trim is called on each.
        If parts IsNot Nothing Then
            For Each p In parts
                If p.Trim.Length > 0 Then m_parts.Add(p.Trim)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gets the number of items currently add to the internal array
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return m_parts.Count
        End Get
    End Property

    ''' <summary>
    ''' Adds the passed object to the internal array, if the text contains a string it is trimmed prior to adding.
    ''' </summary>
    Public Sub Add(data As Object)
        If data Is Nothing Then
            data = ""
        Else
            ' DBNull from data rows is treated like Nothing, so it is dropped instead of added as
            ' text.
            If IsDBNull(data) Then data = ""
        End If
        Dim s As String = data.ToString
        If s.Trim.Length > 0 Then m_parts.Add(s.Trim)
    End Sub

    Private Function ConvertIt(o As Object) As String
        Return o.ToString
    End Function

    ''' <summary>
    ''' Tests if the value is in the array.
    ''' </summary>
    Public Function Contains(s As Object) As Boolean
        ' Compares with the stored trimmed strings by Equals, case-sensitively, so " a " is not
        ' found after adding " a ".
        Return m_parts.Contains(s)
    End Function

    ''' <summary>
    ''' Returns a string consisting of the passed delimiter repeated once
    ''' for each element of the internal array.
    ''' </summary>
    ''' <param name="delimiter">Delimiter to append for each element</param>
    Public Function GetSplitterString(delimiter As String) As String
        Dim s = ""
        For Each p As String In m_parts
            ' One delimiter per part: three parts with "," give ",,,", and no parts give "".
            s &= delimiter
        Next
        Return s
    End Function

    ''' <summary>
    ''' Returns a string consisting of all the elements of the internal array separated
    ''' by the passed delimiter.
    ''' </summary>
    ''' <param name="delimiter">Delimiter to insert between each element</param>
    Public Function GetString(delimiter As String) As String
        Dim arr() As String = Array.ConvertAll(m_parts.ToArray, New Converter(Of Object, String)(AddressOf ConvertIt))
        ' Example: "a" and "b" with ", " give "a, b". No parts give "".
        Return String.Join(delimiter, arr).Trim
    End Function

    ''' <summary>
    ''' Returns a string consisting of all the elements of the internal array separated
    ''' by the passed delimiter, sorted alphabetically
    ''' </summary>
    ''' <param name="delimiter">Delimiter to insert between each element</param>
    Public Function GetSortedString(delimiter As String) As String
        Dim arr() As String = Array.ConvertAll(m_parts.ToArray, New Converter(Of Object, String)(AddressOf ConvertIt))
        ' Array.Sort on strings uses the current culture's ordering.
        Array.Sort(arr)
        Return String.Join(delimiter, arr).Trim
    End Function

End Class

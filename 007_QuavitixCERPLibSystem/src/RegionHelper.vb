''' <summary>
''' Helper class for retrieval of information about countries, their names and alphabetic codes
''' </summary>
Public Class RegionHelper

    ''' <summary>
    ''' Generates a list of country names from the native machine data
    ''' </summary>
    Public Shared Function GetCountryNames() As List(Of String)
        ' DisplayName follows the UI culture of the installed .NET Framework, so names differ
        ' between machines. Many specific cultures share one region (en-US, es-US), hence the
        ' Contains check. The list is in enumeration order, not sorted.
        Dim dataList As New List(Of String)

        ' ... Use GetCultures method on CultureTypes AllCultures.
        ' ... Create a RegionInfo instance from each CultureInfo.
        For Each ci As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
            ' ... Exclude neutral cultures (those with no country).
            ' ... Exclude Invariant culture, marked as a neutral culture.
            If Not ci.IsNeutralCulture AndAlso ci.EnglishName <> "Invariant Language (Invariant Country)" Then
                ' Get RegionInfo from culture name.
                Dim ri As System.Globalization.RegionInfo = New System.Globalization.RegionInfo(ci.Name)
                ' Add to list if not already added; not interested in alt-sort currencies  etc.
                If Not dataList.Contains(ri.DisplayName) Then dataList.Add(ri.DisplayName)
                ' Handle regional issue.
                If ri.EnglishName.ToLower.StartsWith("islamic republic of pakis") AndAlso Not dataList.Contains("Pakistan") Then dataList.Add("Pakistan")
            End If
        Next
        Return dataList
    End Function ' GetCountryNames

    ''' <summary>
    ''' Generates a list of country names and iso alphabetic codes, indexed by name
    ''' </summary>
    Public Shared Function GetCountryRegionDataByName() As SortedList(Of String, System.Globalization.RegionInfo)
        ' SortedList keeps keys in alphabetical order and throws on a duplicate key in Add, so
        ' every Add below is guarded by ContainsKey.
        Dim dataList As New SortedList(Of String, System.Globalization.RegionInfo)

        ' ... Use GetCultures method on CultureTypes AllCultures.
        ' ... Create a RegionInfo instance from each CultureInfo.
        Dim objValue As System.Globalization.RegionInfo
        Dim objKey As String
        For Each ci As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
            ' ... Exclude neutral cultures (those with no country).
            ' ... Exclude Invariant culture, marked as a neutral culture.
            If Not ci.IsNeutralCulture AndAlso ci.EnglishName <> "Invariant Language (Invariant Country)" Then
                ' Load RegionInfo from culture name.
                Dim ri As System.Globalization.RegionInfo = New System.Globalization.RegionInfo(ci.Name)
                objKey = ri.DisplayName
                objValue = ri
                ' Add to list if not already added.
                If Not dataList.ContainsKey(objKey) Then dataList.Add(objKey, objValue)
                ' The alias points at the same RegionInfo as the formal name, so both keys give
                ' the same region. The ContainsKey test keeps it to one entry.
                If ri.EnglishName.ToLower.StartsWith("islamic republic of pakis") AndAlso Not dataList.ContainsKey("Pakistan") Then dataList.Add("Pakistan", objValue)
            End If
        Next
        Return dataList
    End Function ' GetCountryRegionDataByName

    ''' <summary>
    ''' Generates a list of country names and iso alphabetic codes, indexed by 2 letter code
    ''' </summary>
    Public Shared Function GetCountryRegionDataBy2LetterISOCode() As SortedList(Of String, System.Globalization.RegionInfo)
        ' Keyed by two-letter code, e.g. "US". The first culture met for a region supplies the
        ' value, and later cultures of that region are skipped.
        Dim dataList As New SortedList(Of String, System.Globalization.RegionInfo)

        Dim objValue As System.Globalization.RegionInfo
        Dim objKey As String
        For Each ci As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
            ' Same filter as the by-name lists: neutral cultures and the invariant culture,
            ' matched by its English name, are left out.
            If Not ci.IsNeutralCulture AndAlso ci.EnglishName <> "Invariant Language (Invariant Country)" Then
                ' Load RegionInfo from culture name.
                Dim ri As System.Globalization.RegionInfo = New System.Globalization.RegionInfo(ci.Name)
                objKey = ri.TwoLetterISORegionName
                objValue = ri
                ' Add to list if not already added.
                If Not dataList.ContainsKey(objKey) Then dataList.Add(objKey, objValue)

            End If
        Next
        Return dataList
    End Function ' GetCountryRegionDataBy2LetterISOCode

    ''' <summary>
    ''' Generates a list of country names and iso alphabetic codes, indexed by 3 letter code
    ''' </summary>
    Public Shared Function GetCountryRegionDataBy3LetterISOCode() As SortedList(Of String, System.Globalization.RegionInfo)
        Dim dataList As New SortedList(Of String, System.Globalization.RegionInfo)

        Dim objValue As System.Globalization.RegionInfo
        Dim objKey As String
        For Each ci As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
            If Not ci.IsNeutralCulture AndAlso ci.EnglishName <> "Invariant Language (Invariant Country)" Then
                ' Load RegionInfo from culture name.
                Dim ri As System.Globalization.RegionInfo = New System.Globalization.RegionInfo(ci.Name)
                ' Keyed by three-letter code, e.g. "USA". Codes repeat across cultures, so the
                ' ContainsKey guard is needed to avoid an ArgumentException.
                objKey = ri.ThreeLetterISORegionName
                objValue = ri
                ' Add to list if not already added.
                If Not dataList.ContainsKey(objKey) Then dataList.Add(objKey, objValue)
            End If
        Next
        Return dataList
    End Function ' GetCountryRegionDataBy3LetterISOCode

End Class

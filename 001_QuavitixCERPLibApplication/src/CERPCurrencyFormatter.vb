Imports Quavitix.CERP.LibSystem

''' <summary>
''' Special formatter that may generate different possible formats based on current context (e.g. Single Position Price in Jobs may have 2 decimal digits, while Single Position Price in Purchase Orders may have 4 decimals digits)
''' The main purpose behind this is that in many other screens Position Price and Position Total are shown in pair, so they should have the same number of decimals, while Single Position Price sometimes needs more precision
''' </summary>

Public Class CERPCurrencyFormatter
    ''' <summary>
    ''' Keyed by context. Looking up a context that was never added in New throws
    ''' KeyNotFoundException.
    ''' </summary>
    Protected m_contexts As Generic.SortedList(Of ContextValues, CERPCurrencyFormatterContext)


    Public Enum ContextValues
        Job_SinglePositionPrice = 1
        'all other known so far are in the table
    End Enum

    Public Sub New()
        m_contexts = New Generic.SortedList(Of ContextValues, CERPCurrencyFormatterContext)
        ' The With block overrides the constructor's 2, "c2" and "f2". Decimals come from the
        ' stored job setting, and the format strings stay bare because FormatCurrency appends the
        ' decimal count.
        m_contexts.Add(ContextValues.Job_SinglePositionPrice, New CERPCurrencyFormatterContext(ContextValues.Job_SinglePositionPrice, 2, "c2", "f2") With {.Decimals = CERPApplication.Instance.ContentDatabase.GetSettingIntValue("objectsettings.jobs.singlevaluedecimals", Nothing, 0), .FormatString = "c", .FormatStringWithoutSymbol = "f"})


    End Sub

    Public Sub SetValue(ByVal ctx As ContextValues, ByVal txt As Janus.Windows.GridEX.EditControls.NumericEditBox, ByVal value As Object, Optional forcedDecimals As Integer = -1)
        txt.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Currency
        txt.FormatString = m_contexts(ctx).FormatString
        Dim dec As Integer = m_contexts(ctx).Decimals
        ' Only a positive forcedDecimals overrides here, so 0 keeps the context decimals.
        If forcedDecimals > 0 Then dec = forcedDecimals
        txt.Value = Conv.ToDecimal(value, 0D, dec)
    End Sub
    Public Function FormatCurrency(ByVal ctx As ContextValues, ByVal value As Object, Optional suppressSymbol As Boolean = False, Optional forcedDecimals As Integer = -1) As String
        Dim val As Decimal = Conv.ToDecimal(value, 0D, 17)
        Dim dec As Integer = m_contexts(ctx).Decimals
        ' Here 0 is also accepted, which gives whole numbers.
        If forcedDecimals >= 0 Then dec = forcedDecimals

        ' Example: value 1.5, dec 3 and suppressSymbol give "f3", i.e. 1.500 with the current
        ' culture's separator.
        If suppressSymbol = True Then
            Return Format(val, m_contexts(ctx).FormatStringWithoutSymbol & dec.ToString())
        Else
            Return Format(val, m_contexts(ctx).FormatString & dec.ToString())
        End If
    End Function
    Public Function GetDecimals(ByVal ctx As ContextValues) As Integer
        Return m_contexts(ctx).Decimals
    End Function


    Public Function GetCurrencyFormatString(ByVal ctx As ContextValues) As String
        ' Uses the stored Decimals only, and forced decimals do not apply. Decimals 4 gives "c4".
        Return "c" & m_contexts(ctx).Decimals.ToString()
    End Function
    Public Function GetFormatStringN(ByVal ctx As ContextValues) As String
        Return "n" & m_contexts(ctx).Decimals.ToString()
    End Function
    Public Function GetFormatStringF(ByVal ctx As ContextValues) As String
        Return "f" & m_contexts(ctx).Decimals.ToString()
    End Function
End Class

''' <summary>
''' Holds the decimals and format string prefixes for one formatter context.
''' </summary>
Public Class CERPCurrencyFormatterContext
    Public Property Context As CERPCurrencyFormatter.ContextValues

    ''' <summary>
    ''' Maximal number of decimals
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Decimals As Integer

    ''' <summary>
    ''' Generic currency format string with dot as decimal separator, notice that format string ends with the the time number of decimals will be placed (so better use only "c" for start)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FormatString As String

    Public Property FormatStringWithoutSymbol As String

    Public Sub New(ByVal ctx As CERPCurrencyFormatter.ContextValues, Optional ByVal dec As Integer = 2, Optional ByVal fmt As String = "c2", Optional ByVal fmtwithoutsymbol As String = "f2")
        Context = ctx
        Decimals = dec
        FormatString = fmt
        FormatStringWithoutSymbol = fmtwithoutsymbol
    End Sub
End Class

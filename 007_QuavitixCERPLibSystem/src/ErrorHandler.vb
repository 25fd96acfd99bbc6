''' <summary>
''' The callers' other name for ErrorHandlerMaster, which also takes a fifth argument: whether the error
''' is written to the trace as well.
''' </summary>
Public Class ErrorHandler
    Inherits ErrorHandlerMaster

    Public Overloads Shared Sub ShowError(ex As Exception, displaymode As ErrorDisplayModes, softerrormsg As String, softerrortitle As String, writetrace As Boolean)
        If writetrace Then Trace.WriteLine(softerrortitle & ": " & softerrormsg & " " & If(ex Is Nothing, "", ex.ToString))
        ShowError(ex, displaymode, softerrormsg, softerrortitle)
    End Sub

End Class

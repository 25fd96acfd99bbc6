''' <summary>
''' Lage und Unterzeichner einer Signatur in einem PDF-Dokument (siehe FileHelper.ConvertToPDF).
''' </summary>
Public Class SignatureParams

    Public Enum PageModes
        LastPage = 0
        FirstPage = 1
        ExactPage = 2
    End Enum

    Public Property PageMode As PageModes = PageModes.LastPage
    ''' <summary>
    ''' Zero-based page index, used with ExactPage.
    ''' </summary>
    Public Property PageNumber As Integer = 0
    Public Property PosX As Integer = 0
    Public Property PosY As Integer = 0
    ''' <summary>
    ''' -1 takes the size of the signature image.
    ''' </summary>
    Public Property Width As Integer = -1
    Public Property Height As Integer = -1
    Public Property SignerName As String = ""
    Public Property SignerPosition As String = ""
    Public Property SignerCompany As String = ""
    Public Property SignType As String = ""

End Class

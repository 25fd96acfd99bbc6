''' <summary>
''' Beschreibung und Version einer Klasse, z. B. &lt;ClassVersion("License Manager", 2, 4, 500)&gt;.
''' </summary>
<AttributeUsage(AttributeTargets.Class, AllowMultiple:=False, Inherited:=False)>
Public Class ClassVersionAttribute
    Inherits Attribute

    Public ReadOnly Property Description As String
    Public ReadOnly Property Version As Version
    Public ReadOnly Property Author As String
    Public ReadOnly Property ChangeDate As String
    Public ReadOnly Property Remarks As String

    ''' <summary>
    ''' major, minor and build make up Version, with no revision; for example (2, 4, 500) gives
    ''' 2.4.500. author, changedate and remarks default to empty strings, and changedate is kept as
    ''' given, not parsed.
    ''' </summary>
    Public Sub New(ByVal description As String, ByVal major As Integer, ByVal minor As Integer, ByVal build As Integer, Optional ByVal author As String = "", Optional ByVal changedate As String = "", Optional ByVal remarks As String = "")
        Me.Description = description
        Me.Version = New Version(major, minor, build)
        Me.Author = author
        Me.ChangeDate = changedate
        Me.Remarks = remarks
    End Sub

End Class

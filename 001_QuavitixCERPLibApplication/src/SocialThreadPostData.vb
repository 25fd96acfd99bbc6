''' <summary>
''' Holds one post's data as public fields: text, date, author, permissions, linked source object,
''' picture, likes and layout position. Likes and UserPicScale start initialised, and both position
''' fields start at zero.
''' </summary>
Public Class SocialThreadPostData
    Public ID As Integer
    Public MessageDate As Date
    Public MessageText As String
    Public Username As String
    Public UserSysName As String
    Public CanAnswer As Boolean
    Public CanLike As Boolean
    Public ShowSourceObject As Boolean
    Public ObjectID As Integer
    Public ObjectType As String
    Public ObjectSchema As String
    Public ObjectName As String
    Public UserPic As Image
    Public UserPicScale As Boolean = True
    Public Likes As New Dictionary(Of String, String)
    Public PositionTop As Integer = 0
    Public PositionHeight As Integer = 0
End Class

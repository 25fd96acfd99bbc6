' Holds one social thread post as public fields: the message, its author, answer and like
' permissions, an optional linked source object, the author picture and the likes.
Imports Quavitix.CERP.LibApplication
Imports System.Windows.Forms

Namespace Global.Quavitix.TORNEVEL.LibApplication
Public Class SocialThreadPostData2
    Public ID As Integer
    Public MessageDate As DateTime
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
    ''' <summary>
    ''' Starts as True, so every new post has this flag set until a caller clears it.
    ''' </summary>
    Public UserPicScale As Boolean = True
    ''' <summary>
    ''' Created empty with each instance, so entries can be added without first assigning a
    ''' dictionary.
    ''' </summary>
    Public Likes As New Dictionary(Of String, String)
End Class
End Namespace

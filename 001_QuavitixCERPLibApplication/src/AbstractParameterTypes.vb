''' <summary>
''' Plain data holders that identify an object by its type name and numeric ID; ObjectContactData
''' adds eight business and private phone, fax and mobile numbers.
''' </summary>
Public Class ObjectContactData

    Property ObjectType As String
    Property ObjectID As Integer

    Property Phone_Business1 As String
    Property Phone_Business2 As String
    Property Phone_Business_Fax As String
    Property Phone_Business_Mobile As String
    Property Phone_Private1 As String
    Property Phone_Private2 As String
    Property Phone_Private_Fax As String
    Property Phone_Private_Mobile As String

End Class

''' <summary>
''' Holds the same type-and-ID pair as public fields, not auto-properties as in ObjectContactData.
''' </summary>
Public Class ObjectEntity

    Public ObjectID As Integer
    Public ObjectType As String

End Class

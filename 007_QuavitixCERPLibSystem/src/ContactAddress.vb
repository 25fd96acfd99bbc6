''' <summary>
''' Holds the text fields of a postal contact address: names, contact person, care-of, street,
''' postal code, city, state and country, with no behavior.
''' </summary>
Public Class ContactAddress
  Public Property Name As String
  Public Property Name2 As String
  Public Property ContactPerson As String
  Public Property Co As String
  Public Property Street As String
  Public Property CoStreet As String
  Public Property ZipCode As String
  Public Property City As String
  Public Property State As String
  Public Property CountryCode As String
  Public Property Country As String
End Class

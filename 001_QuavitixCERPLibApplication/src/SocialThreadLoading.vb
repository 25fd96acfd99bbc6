''' <summary>
''' Declares the loading class with an empty body; it defines no members, events or state of its own
''' here.
''' </summary>
Public Class SocialThreadLoading

End Class

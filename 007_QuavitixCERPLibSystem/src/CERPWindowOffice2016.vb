''' <summary>
''' Inherits all behavior from CERPWindowOffice2016Base and adds no members.
''' </summary>
Public Class CERPWindowOffice2016
    Inherits CERPWindowOffice2016Base

End Class

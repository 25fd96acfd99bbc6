' Declares an empty public class with no members or behavior.
Namespace CERP.LibControls

    Public Class WinCERPAddressExExtras

    End Class

End Namespace

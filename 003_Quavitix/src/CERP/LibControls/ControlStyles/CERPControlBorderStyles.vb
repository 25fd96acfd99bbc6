' Enumerates the border styles a CERP control can be set to use.
Namespace CERP.LibControls

    Public Enum CERPControlBorderStyles
        None
        FixedSingle
        Fixed3D
        FixedSingle_Custom
    End Enum


End Namespace

' The TORNEVEL and CERP names of one control: each name missing on one side inherits its twin on
' the other, so both names keep working.
Namespace TORNEVEL.LibControls
Public Class TORNEVELLabelGradient
    Inherits CERP.LibControls.CERPLabelGradient
End Class

Public Class TORNEVELPanelGradient
    Inherits CERP.LibControls.CERPPanelGradient
End Class

Public Class TORNEVELRichText
    Inherits CERP.LibControls.CERPRichText
End Class

Public Class DBEditBox
    Inherits CERP.LibControls.DBEditBox
End Class

Public Class TORNEVELGridEX
    Inherits CERP.LibControls.CERPGridEX
End Class

Public Class TORNEVELContainerWithGrid
    Inherits CERP.LibControls.CERPContainerWithGrid
End Class
End Namespace

Namespace CERP.LibControls
Public Class CERPLabelEx
    Inherits TORNEVEL.LibControls.TORNEVELLabelEx
End Class

Public Class CERPEditBoxEMail
    Inherits TORNEVEL.LibControls.TORNEVELEditBoxEMail
End Class

Public Class CERPRichText8
    Inherits TORNEVEL.LibControls.TORNEVELRichText8
End Class

Public Class EditBoxSelector
    Inherits TORNEVEL.LibControls.EditBoxSelector
End Class

Public Class WinFloatingCalendar
    Inherits TORNEVEL.LibControls.WinFloatingCalendar
End Class

Public Class LabelUnderlined
    Inherits TORNEVEL.LibControls.LabelUnderlined
End Class

Public Class CERPInfoPanel2
    Inherits CERPInfoPanel
End Class
End Namespace

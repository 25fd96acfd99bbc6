''' <summary>
''' Adds the Win32 drop-shadow class style to the window's creation parameters.
''' </summary>
Public Class CERPWindowShadow : Inherits CERPWindow

	Private Const CS_DROPSHADOW = &H20000

	Protected Overrides ReadOnly Property CreateParams() As CreateParams
		Get
			Dim cp As CreateParams = MyBase.CreateParams
			cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
			Return cp
		End Get
	End Property

End Class

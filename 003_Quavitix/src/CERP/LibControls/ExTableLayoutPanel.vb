' Table layout panel that paints double-buffered and, outside the designer, sets or clears the
' &H2000000 extended window style according to a flag that defaults to True. CreateParams applies
' the flag whenever creation parameters are read, and ToggleComposite changes it and then writes
' the parent form's MaximizeBox.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CERP.LibControls
Public Class ExTableLayoutPanel
	Inherits System.Windows.Forms.TableLayoutPanel
	Private m_OriginalExStyle As Integer = -1
	Private m_usecomposite As Boolean = True

	''' <summary>
	''' Turns on all-in-WM_PAINT, optimized double buffering and user painting, then sets the
	''' protected DoubleBuffered property again through reflection.
	''' </summary>
	Public Sub New()
		Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
		Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
		Me.SetStyle(ControlStyles.UserPaint, True)
		DoubleBuffered = True
		Me.[GetType]().GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).SetValue(Me, True, Nothing)
	End Sub

	Public Sub New(ByVal container As IContainerControl)
		Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
		Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
		Me.SetStyle(ControlStyles.UserPaint, True)
		DoubleBuffered = True
		Me.[GetType]().GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).SetValue(Me, True, Nothing)
	End Sub

	Protected Overloads Overrides ReadOnly Property CreateParams() As CreateParams
		Get
			Dim param As CreateParams = MyBase.CreateParams
			' In the designer the base parameters pass through unchanged.
			If LicenseManager.UsageMode <> LicenseUsageMode.Designtime AndAlso Not DesignMode Then
				If m_OriginalExStyle = -1 Then
					m_OriginalExStyle = param.[ExStyle]
				End If
				If m_usecomposite Then
					param.[ExStyle] = param.[ExStyle] Or &H2000000
				Else
					' Xor clears the bit only because it is known to be set here; unguarded, Xor
					' would set it.
					If (param.[ExStyle] And &H2000000) > 0 Then
						param.[ExStyle] = param.[ExStyle] Xor &H2000000
					End If
				End If
			End If
			Return param
		End Get
	End Property

	''' <summary>
	''' Requires the panel to sit on a form, since FindForm is used without a null check; an
	''' unchanged flag returns early.
	''' </summary>
	Public Sub ToggleComposite(ByVal iscomposite As Boolean)
		If iscomposite = m_usecomposite Then
			Return
		End If
		m_usecomposite = iscomposite
		Dim buffer As Boolean = Me.FindForm().MaximizeBox
		Me.FindForm().MaximizeBox = True
		Me.FindForm().MaximizeBox = buffer
	End Sub
End Class
End Namespace

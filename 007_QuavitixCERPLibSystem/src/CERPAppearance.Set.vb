Imports Janus.Windows.UI.Dock

Partial Public Class CERPAppearance

    Private Shared m_setting As New HashSet(Of Object)

    ''' <summary>
    ''' Applies the current appearance to inObject and, unless bNoChildren, to all its child
    ''' controls. An IAppearanceCustom object is asked first (OnSetAppearance) and may set
    ''' bDontStyle to keep its own look; OnSetAppearanceFinished follows when its children are done.
    ''' An object that calls Set for itself while being styled is not styled a second time.
    ''' </summary>
    Public Shared Sub [Set](ByVal inObject As Object, Optional ByVal bNoChildren As Boolean = False)
        If inObject Is Nothing OrElse Not m_setting.Add(inObject) Then Return
        Try
            Dim bDontStyle As Boolean = False
            Dim custom As IAppearanceCustom = TryCast(inObject, IAppearanceCustom)
            If custom IsNot Nothing Then custom.OnSetAppearance(bDontStyle)
            If Not bDontStyle Then SetAppearance4Object(inObject)
            If Not bNoChildren AndAlso TypeOf inObject Is Control Then
                For Each c As Control In CType(inObject, Control).Controls
                    [Set](c, False)
                Next
            End If
            If custom IsNot Nothing Then custom.OnSetAppearanceFinished()
        Finally
            m_setting.Remove(inObject)
        End Try
    End Sub

    ''' <summary>
    ''' Styles this one object after the current base style and colour scheme: panel managers
    ''' (colour scheme, container panels), ribbons, and the font size of controls. Types that have
    ''' no styling of their own are listed in GetUnstyledControls.
    ''' </summary>
    Public Shared Sub SetAppearance4Object(ByVal inObject As Object)
        If inObject Is Nothing Then Return
        If TypeOf inObject Is UIPanelManager Then
            Dim pm As UIPanelManager = CType(inObject, UIPanelManager)
            If m_BaseStyle = BaseStyles.Office Or m_BaseStyle = BaseStyles.Office2007 Then pm.VisualStyle = PanelVisualStyle.Office2007
            Select Case m_ColorScheme
                Case ColorSchemes.Black : pm.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Black
                Case ColorSchemes.Blue : pm.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Blue
                Case ColorSchemes.Silver : pm.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Silver
                Case ColorSchemes.Custom : pm.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
                Case Else : pm.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Default
            End Select
            ModifyPanelBackground(pm, pm.Panels)
        ElseIf TypeOf inObject Is Janus.Windows.Ribbon.Ribbon Then
            SetAppearanceForAllRibbonComponents(CType(inObject, Janus.Windows.Ribbon.Ribbon))
        ElseIf TypeOf inObject Is Control Then
            SetFontSize(inObject)
        ElseIf Not m_missingControl.Contains(inObject.GetType.FullName) Then
            m_missingControl.Add(inObject.GetType.FullName)
        End If
    End Sub

End Class

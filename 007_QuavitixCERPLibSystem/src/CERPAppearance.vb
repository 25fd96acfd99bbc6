' Holds the application-wide look of Janus controls as shared state: base style, color scheme,
' per-control custom colors, default font and adorner flags. Themes are parsed from XML into Theme
' objects and kept in a list sorted by key. Selecting a theme, or setting a style or color
' property, copies the values into the shared fields and passes the reference panel manager to
' SetAppearance4Object. The ribbon, panel and font helpers then read those shared fields.
' LoadThemes or AddTheme must run before SetTheme or RestoreTheme can find a theme by key. Forms
' are tracked by window handle through RegisterForm and UnregisterForm.
Option Explicit On
Option Strict On

Imports Janus.Windows.Ribbon
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.GridEX
Imports Syncfusion.Windows.Forms.PdfViewer

Imports Janus.Windows

''' <summary>
''' Globale Verwaltung von visuellen Stilen für Janus-Controls
''' </summary>
<ClassVersion("Globale Verwaltung von visuellen Stilen für Janus-Controls", 4, 2, 0, "", "", "")>
Partial Public Class CERPAppearance


#Region "Declarations"


    Private Shared FontsizeIsStandard As Boolean = True

    ''' <summary>
    ''' The numbers are explicit, so Enum.Parse in the XML constructor accepts either a name or its
    ''' number, e.g. "office" or "7" both give Office.
    ''' </summary>
    Public Enum BaseStyles
        Office = 7
        Office2007 = 6
        Office2003 = 5
        VS2005 = 3
        WinXP = 1
        VS2010 = 4
        Standard = 2
        M3 = 8
    End Enum
    Public Enum ColorSchemes
        DefaultColor = 0
        Blue = 1
        Silver = 2
        Black = 3
        Custom = 4
    End Enum
    ''' <summary>
    ''' SetFontSize divides a control's font size by this value over 100, so FontFactor150 turns a
    ''' 12pt font into 8pt, and DefaultFontFactor (100) makes it skip every control.
    ''' </summary>
    Public Enum FontFactor
        DefaultFontFactor = 100
        FontFactor110 = 110
        FontFactor125 = 125
        FontFactor150 = 150
        FontFactor175 = 175
        FontFactor200 = 200
        FontFactor225 = 225
    End Enum
    ''' <summary>
    ''' Live style read by ModifyPanelBackground and SetAppearanceForAllRibbonComponents; the ribbon
    ''' method may overwrite m_ColorScheme with Custom, which then affects every later reader.
    ''' </summary>
    Private Shared m_BaseStyle As BaseStyles = BaseStyles.Office
    Private Shared m_ColorScheme As ColorSchemes = ColorSchemes.Blue

    ''' <summary>
    ''' Base color copied from the current theme; the CustomColor setter also copies it into every
    ''' per-control color below, so setting it discards individual overrides.
    ''' </summary>
    Private Shared m_CustomColor As Color = Color.FromArgb(167, 0, 0)
    Private Shared m_CustomTitleBarColor As Color = Color.FromArgb(167, 0, 0)
    Private Shared m_CustomMultiColumnComboColor As Color = Color.FromArgb(167, 0, 0)
    Private Shared m_CustomGridEXColor As Color = Color.FromArgb(167, 0, 0)
    Private Shared m_CustomUIButtonColor As Color = Color.FromArgb(167, 0, 0)
    Private Shared m_CustomUICheckBoxColor As Color = Color.FromArgb(167, 0, 0)
    Private Shared m_CustomUIGroupBoxColor As Color = Color.FromArgb(167, 0, 0)
    ''' <summary>
    ''' Fixed ribbon colors used only by the Office2003, VS2005 and VS2010 branches of
    ''' SetAppearanceForAllRibbonComponents; no theme or public property changes them.
    ''' </summary>
    Private Shared m_CustomColor2003 As Color = Color.FromArgb(100, 150, 255)
    Private Shared m_CustomColorVS2005 As Color = Color.FromArgb(167, 165, 131)
    Private Shared m_CustomColorVS2010 As Color = Color.FromArgb(104, 127, 179)
    Private Shared m_CustomColorStandard As Color

    Private Shared m_enableglasseffect As Boolean = True
    Private Shared m_usewindowadorner As Boolean = True
    Private Shared m_useribbonadorner As Boolean = True
    Private Shared m_FontSizeFactor As FontFactor = CERPAppearance.FontFactor.DefaultFontFactor

    Private Shared m_IsHighlightActiveButton As Boolean = False
    ''' <summary>
    ''' Erzeugt den Eindruck innerer Container, den es in der realität aber nicht gibt
    ''' </summary>
    Private Shared m_IsModifiedOffice2010ContainerColor As Boolean = True
    Private Shared m_IsScrollbarsStandard As Boolean = False

    ''' <summary>
    ''' Stays False with Tahoma 8 as the font unless InitializeSystemFont finds the requested family
    ''' among the installed fonts.
    ''' </summary>
    Private Shared m_issystemfont As Boolean = False
    Private Shared m_defaultfont As New Font("Tahoma", 8)
    Private Shared m_defaultfontorig As New Font("Tahoma", 8)

    ''' <summary>
    ''' Handed out as a live list by GetUnstyledControls, so callers see and share the same
    ''' instance.
    ''' </summary>
    Private Shared m_missingControl As New List(Of String)
    Private Shared m_objectHasType As Boolean = False

    ''' <summary>
    ''' Mantelklasse für Themes
    ''' </summary>
    Public Class Theme

        ''' <summary>
        ''' Key identifies the theme in the sorted theme list and in the theme combo box; Name is
        ''' only the text shown to the user.
        ''' </summary>
        Public Property Key As String
        Public Property Name As String

        ''' <summary>
        ''' Das Aussehen des Programms
        ''' </summary>
        Public Property BaseStyle As BaseStyles

        ''' <summary>
        ''' Das Farbschema, in dem das Programm gerendert wird.
        ''' </summary>
        Public Property ColorScheme As ColorSchemes

        ''' <summary>
        ''' Die Grundfarbe des Programms
        ''' </summary>
        Public Property CustomColor As Color = Color.FromArgb(167, 0, 0)

        ''' <summary>
        ''' Die Grundfarbe des Aero-Glas-Effektes
        ''' </summary>
        Public Property CustomTitleBarColor As Color

        ''' <summary>
        ''' Die Grundfarbe der DropDown-Liste
        ''' </summary>
        Public Property CustomMultiColumnComboColor As Color

        ''' <summary>
        ''' Die Grundfarbe des GridEX
        ''' </summary>
        Public Property CustomGridEXColor As Color

        ''' <summary>
        ''' Die Grundfarbe des UIButtons
        ''' </summary>
        Public Property CustomUIButtonColor As Color

        ''' <summary>
        ''' Die Grundfarbe des UIChecBoxes
        ''' </summary>
        Public Property CustomUICheckBoxColor As Color

        ''' <summary>
        ''' Die Grundfarbe der UIGroupBox
        ''' </summary>
        Public Property CustomUIGroupBoxColor As Color
        ''' <summary>
        ''' Leaves all colors at their initializers, so only CustomColor has a value; the
        ''' per-control colors stay at the Color default.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Color arguments are taken as Object so Nothing can mean "not given"; a non-Nothing value
        ''' that is not a Color fails the cast in InitializeTheme.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal name As String, ByVal bs As BaseStyles, ByVal cs As ColorSchemes, Optional ByVal cc As Object = Nothing, Optional ByVal ctbc As Object = Nothing, Optional ByVal cc4mcc As Object = Nothing, Optional ByVal cc4g As Object = Nothing, Optional ByVal cc4b As Object = Nothing, Optional ByVal cc4c As Object = Nothing, Optional ByVal cc4gb As Object = Nothing)
            Initializetheme(key, name, bs, cs, cc, ctbc, cc4mcc, cc4g, cc4b, cc4c, cc4gb)
        End Sub
        ''' <summary>
        ''' Builds a theme from a theme XML element; every child element is optional. Without key, a
        ''' new GUID is used; the name is taken from name/&lt;culture&gt;, e.g. name/de-de, then
        ''' name/invariant, then the key. A missing basestyle or colorscheme becomes office or blue,
        ''' and every per-control color falls back to the customcolor text. An unknown style name
        ''' makes Enum.Parse throw, and a malformed color string makes GetColorFromString throw.
        ''' </summary>
        Public Sub New(ByVal xtheme As Xml.XmlNode)
            Dim xltheme As Xml.XmlNode = xtheme.SelectSingleNode("key")
            Dim xlname As Xml.XmlNode = xtheme.SelectSingleNode("name/" & My.Application.Culture.Name.ToLower)
            If xlname Is Nothing Then xlname = xtheme.SelectSingleNode("name/invariant")
            Dim xlbasestyle As Xml.XmlNode = xtheme.SelectSingleNode("basestyle")
            Dim xlcolorscheme As Xml.XmlNode = xtheme.SelectSingleNode("colorscheme")
            Dim xlcc As Xml.XmlNode = xtheme.SelectSingleNode("customcolor")
            Dim xlctbc As Xml.XmlNode = xtheme.SelectSingleNode("customtitlebarcolor")
            Dim xlcc4mcc As Xml.XmlNode = xtheme.SelectSingleNode("custommulticolumncombocolor")
            Dim xlcc4g As Xml.XmlNode = xtheme.SelectSingleNode("customgridexcolor")
            Dim xlcc4b As Xml.XmlNode = xtheme.SelectSingleNode("customuibuttoncolor")
            Dim xlcc4c As Xml.XmlNode = xtheme.SelectSingleNode("customuicheckboxcolor")
            Dim xlcc4gb As Xml.XmlNode = xtheme.SelectSingleNode("customuigroupboxcolor")
            Dim key As String = getXMLValue(xltheme, System.Guid.NewGuid.ToString)
            Dim name As String = getXMLValue(xlname, key)
            Dim basestyle As String = getXMLValue(xlbasestyle, "office")
            Dim colorscheme As String = getXMLValue(xlcolorscheme, "blue")
            Dim cc As String = getXMLValue(xlcc, "167,0,0")
            Dim ctbc As String = getXMLValue(xlctbc, cc)
            Dim cc4mcc As String = getXMLValue(xlcc4mcc, cc)
            Dim cc4g As String = getXMLValue(xlcc4g, cc)
            Dim cc4b As String = getXMLValue(xlcc4b, cc)
            Dim cc4c As String = getXMLValue(xlcc4c, cc)
            Dim cc4gb As String = getXMLValue(xlcc4gb, cc)
            ' Both enums are parsed ignoring case, so "Office2007" and "office2007" give the same
            ' value; all seven colors are always passed, so every override here is applied.
            InitializeTheme(key, name, CType(System.Enum.Parse(GetType(BaseStyles), basestyle, True), BaseStyles), CType(System.Enum.Parse(GetType(ColorSchemes), colorscheme, True), ColorSchemes), GetColorFromString(cc), GetColorFromString(ctbc), GetColorFromString(cc4mcc), GetColorFromString(cc4g), GetColorFromString(cc4b), GetColorFromString(cc4c), GetColorFromString(cc4gb))
        End Sub
        ''' <summary>
        ''' The per-control colors are first set to the base color and then replaced by any override
        ''' given. If the base color cc is Nothing, the overrides are ignored as well and every
        ''' color keeps its earlier value.
        ''' </summary>
        Private Sub InitializeTheme(ByVal key As String, ByVal name As String, ByVal bs As BaseStyles, ByVal cs As ColorSchemes, Optional ByVal cc As Object = Nothing, Optional ByVal ctbc As Object = Nothing, Optional ByVal cc4mcc As Object = Nothing, Optional ByVal cc4g As Object = Nothing, Optional ByVal cc4b As Object = Nothing, Optional ByVal cc4c As Object = Nothing, Optional ByVal cc4gb As Object = Nothing)
            Me.Key = key
            Me.Name = name
            Me.BaseStyle = bs
            Me.ColorScheme = cs
            If Not IsNothing(cc) Then
                Me.CustomColor = CType(cc, Color)
                Me.CustomTitleBarColor = Me.CustomColor
                Me.CustomMultiColumnComboColor = Me.CustomColor
                Me.CustomGridEXColor = Me.CustomColor
                Me.CustomUIButtonColor = Me.CustomColor
                Me.CustomUICheckBoxColor = Me.CustomColor
                Me.CustomUIGroupBoxColor = Me.CustomColor
                If Not IsNothing(ctbc) Then Me.CustomTitleBarColor = CType(ctbc, Color)
                If Not IsNothing(cc4mcc) Then Me.CustomMultiColumnComboColor = CType(cc4mcc, Color)
                If Not IsNothing(cc4g) Then Me.CustomGridEXColor = CType(cc4g, Color)
                If Not IsNothing(cc4b) Then Me.CustomUIButtonColor = CType(cc4b, Color)
                If Not IsNothing(cc4c) Then Me.CustomUICheckBoxColor = CType(cc4c, Color)
                If Not IsNothing(cc4gb) Then Me.CustomUIGroupBoxColor = CType(cc4gb, Color)
            End If
        End Sub
        ''' <summary>
        ''' Expects exactly three comma-separated parts: GetUpperBound(0) = 2 means three elements.
        ''' For example, "10,20,30" gives RGB(10,20,30), while "10,20" throws ArgumentException.
        ''' Each part goes through Conv.ToInteger with 0 as the second argument, and Color.FromArgb
        ''' throws for a part outside 0 to 255.
        ''' </summary>
        Private Function GetColorFromString(ByVal colorstring As String) As Color
            Dim ss As String() = colorstring.Split(","c)
            If Not ss.GetUpperBound(0) = 2 Then
                Throw New ArgumentException("Der Wert '" & colorstring & "' ist kein gültiger RGB-Farbstring")
            End If
            Return Color.FromArgb(Conv.ToInteger(ss(0), 0), Conv.ToInteger(ss(1), 0), Conv.ToInteger(ss(2), 0))
        End Function
        ''' <summary>
        ''' Returns InnerText when the node exists, even if that text is empty; the default is used
        ''' only when the node is missing.
        ''' </summary>
        Private Function getXMLValue(ByVal xnode As Xml.XmlNode, Optional ByVal defaultstring As String = "") As String
            If Not xnode Is Nothing Then
                Return xnode.InnerText
            Else
                Return defaultstring
            End If
        End Function

    End Class

#End Region

    Private Shared m_defaulttheme As Theme
    ''' <summary>
    ''' Keyed by Theme.Key, so the list is ordered by key rather than display name, and adding a
    ''' second theme with the same key throws.
    ''' </summary>
    Private Shared m_themes As New SortedList(Of String, Theme)
    Private Shared m_theme As Theme

    ''' <summary>
    ''' Never placed on a form; it serves as the target of SetAppearance4Object in the property
    ''' setters and as the color source for the parameterless panel color helpers.
    ''' </summary>
    Private Shared m_refpanelmanager As New UIPanelManager
    ''' <summary>
    ''' Keyed by window handle, so one form can be registered only once while its handle stays the
    ''' same.
    ''' </summary>
    Private Shared m_RegisteredForms As New Dictionary(Of IntPtr, Form)
    ''' <summary>
    ''' Liste, die alle Panels enthält, deren Background als Fake-Container modifiziert wurde
    ''' </summary>
    Private Shared m_modifiedcontainerpanels As New List(Of Guid)

#Region "Public properties"
    Public Shared ReadOnly Property Themes() As SortedList(Of String, Theme)
        Get
            Return m_themes
        End Get
    End Property
    ''' <summary>
    ''' Ids of panels whose inner area ModifyPanelBackground switched to custom painting; the list
    ''' lets the change be reverted when the style is no longer Office with Blue.
    ''' </summary>
    Public Shared ReadOnly Property ModifiedContainerPanels() As List(Of Guid)
        Get
            Return m_modifiedcontainerpanels
        End Get
    End Property
    Public Shared ReadOnly Property DefaultFont As Font
        Get
            Return m_defaultfont
        End Get
    End Property
    ''' <summary>
    ''' Setting a theme copies all its style and color values into the shared fields and reapplies
    ''' them. Setting Nothing clears the current theme but leaves the previous shared values in
    ''' effect.
    ''' </summary>
    Public Shared Property CurrentTheme As Theme
        Get
            Return m_theme
        End Get
        Set(ByVal value As Theme)
            m_theme = value
            If Not m_theme Is Nothing Then
                With m_theme
                    m_BaseStyle = .BaseStyle
                    m_ColorScheme = .ColorScheme
                    m_CustomColor = .CustomColor
                    m_CustomTitleBarColor = .CustomTitleBarColor
                    m_CustomGridEXColor = .CustomGridEXColor
                    m_CustomMultiColumnComboColor = .CustomMultiColumnComboColor
                    m_CustomUIButtonColor = .CustomUIButtonColor
                    m_CustomUICheckBoxColor = .CustomUICheckBoxColor
                    m_CustomUIGroupBoxColor = .CustomUIGroupBoxColor
                End With
                SetAppearance4Object(m_refpanelmanager)
            End If
        End Set
    End Property
    Public Shared Property DefaultTheme As Theme
        Get
            Return m_defaulttheme
        End Get
        Set(ByVal value As Theme)
            m_defaulttheme = value
        End Set
    End Property
    Public Shared Property IsFixedTheme As Boolean = False
    ''' <summary>
    ''' Only stored here; no code shown in this class reads it.
    ''' </summary>
    Public Shared Property DisableAeroForOffice2016Windows() As Boolean = False
    Public Shared Property EnableEnhancedWindowTitles() As Boolean = True

    ''' <summary>
    ''' Das Aussehen des Programms
    ''' </summary>
    Public Shared Property BaseStyle() As BaseStyles
        Get
            Return m_BaseStyle
        End Get
        Set(ByVal value As BaseStyles)
            m_BaseStyle = value
            SetAppearance4Object(m_refpanelmanager)
        End Set
    End Property

    ''' <summary>
    ''' Das Farbschema, in dem das Programm gerendert wird.
    ''' </summary>
    Public Shared Property ColorScheme() As ColorSchemes
        Get
            Return m_ColorScheme
        End Get
        Set(ByVal value As ColorSchemes)
            m_ColorScheme = value
            SetAppearance4Object(m_refpanelmanager)
        End Set
    End Property

    ''' <summary>
    ''' Die Grundfarbe des Programms
    ''' </summary>
    Public Shared Property CustomColor() As Color
        Get
            Return m_CustomColor
        End Get

        Set(ByVal value As Color)
            ' Overwrites every per-control color with the one value, so individual colors from a
            ' theme are lost until a theme is set again.
            m_CustomColor = value
            m_CustomTitleBarColor = value
            m_CustomGridEXColor = value
            m_CustomMultiColumnComboColor = value
            m_CustomTitleBarColor = value
            m_CustomUIButtonColor = value
            m_CustomUICheckBoxColor = value
            m_CustomUIGroupBoxColor = value
            SetAppearance4Object(m_refpanelmanager)
        End Set
    End Property

    ''' <summary>
    ''' Die Grundfarbe des Aero-Glas-Effektes
    ''' </summary>
    Public Shared Property CustomTitleBarColor() As Color
        Get
            Return m_CustomTitleBarColor
        End Get

        Set(ByVal value As Color)
            m_CustomTitleBarColor = value
            SetAppearance4Object(m_refpanelmanager)
        End Set
    End Property

    Public Shared Property EnableGlassEffect() As Boolean
        Get
            Return m_enableglasseffect
        End Get
        Set(ByVal value As Boolean)
            m_enableglasseffect = value
        End Set
    End Property

    Public Shared Property StyleCalendarComboWithUpDown As Boolean = True

    Public Shared Property UseWindowAdorner() As Boolean
        Get
            Return m_usewindowadorner
        End Get
        Set(ByVal value As Boolean)
            m_usewindowadorner = value
        End Set
    End Property

    Public Shared Property UseRibbonAdorner() As Boolean
        Get
            Return m_useribbonadorner
        End Get
        Set(ByVal value As Boolean)
            m_useribbonadorner = value
        End Set
    End Property

    ''' <summary>
    ''' Aufzählung aller Forms, für die dieses Objekt als Steuerobjekt fungiert
    ''' </summary>
    Public Shared ReadOnly Property GetRegisteredForms() As List(Of Form)
        Get
            Dim l As New List(Of Form)
            Dim fc As Form
            For Each fc In m_RegisteredForms.Values
                l.Add(fc)
            Next
            Return l
        End Get
    End Property

    Public Shared Property IsHighlightActiveButton() As Boolean
        Get
            Return m_IsHighlightActiveButton
        End Get
        Set(ByVal value As Boolean)
            m_IsHighlightActiveButton = value
        End Set
    End Property
    Public Shared Property IsModifiedOffice2010ContainerColor() As Boolean
        Get
            Return m_IsModifiedOffice2010ContainerColor
        End Get
        Set(ByVal value As Boolean)
            m_IsModifiedOffice2010ContainerColor = value
        End Set
    End Property
    Public Shared Property IsScrollBarsStandard() As Boolean
        Get
            Return m_IsScrollbarsStandard
        End Get
        Set(ByVal value As Boolean)
            m_IsScrollbarsStandard = value
        End Set
    End Property
    Public Shared ReadOnly Property RefPanelManager() As Janus.Windows.UI.Dock.UIPanelManager
        Get
            Return m_refpanelmanager
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Only empties the list; the current and default themes stay as they were.
    ''' </summary>
    Public Shared Sub ClearThemes()
        m_themes.Clear()
    End Sub
    ''' <summary>
    ''' Reads every themes/theme element in order. A theme whose default element holds a true value
    ''' becomes the default, and a later one overrides an earlier one. The default is a second Theme
    ''' built from the same node, so if the node has no key element it gets a different GUID than
    ''' the copy added to the list.
    ''' </summary>
    Public Shared Sub LoadThemes(ByVal themexml As String)
        Dim xt As New Xml.XmlDocument
        xt.LoadXml(themexml)
        For Each xth As Xml.XmlNode In xt.SelectNodes("themes/theme")
            ' Adding a duplicate key throws, leaving the themes before it loaded and the rest
            ' skipped.
            AddTheme(New Theme(xth))
            If xth.SelectSingleNode("default") IsNot Nothing Then
                If Conv.ToBool(xth.SelectSingleNode("default").InnerText, False) Then m_defaulttheme = New Theme(xth)
            End If
        Next
    End Sub
    Public Shared Sub AddTheme(ByVal theme As Theme)
        Themes.Add(theme.Key, theme)
    End Sub
    Public Shared Sub SetTheme(ByVal theme As Theme)
        CurrentTheme = theme
    End Sub
    ''' <summary>
    ''' Fallback order: the theme with this key, then the default theme, then the first theme in key
    ''' order. With an empty list and no default, the current theme stays unchanged.
    ''' </summary>
    Public Shared Sub SetTheme(ByVal themekey As String)
        If m_themes.ContainsKey(themekey) Then
            CurrentTheme = m_themes.Item(themekey)
        ElseIf m_defaulttheme IsNot Nothing Then
            CurrentTheme = m_defaulttheme
        ElseIf m_themes.Count > 0 Then
            CurrentTheme = m_themes.Values.Item(0)
        End If
    End Sub
    ''' <summary>
    ''' A fixed theme ignores the saved user choice. Otherwise the key comes from
    ''' CERPRegistry.GetValue under UserInterface/Theme, with defaultthemekey passed in. An unknown
    ''' key then follows the fallbacks in SetTheme.
    ''' </summary>
    Public Shared Sub RestoreTheme(Optional ByVal defaultthemekey As String = "")
        If IsFixedTheme Then
            SetTheme(DefaultTheme)
        Else
            ' ToString is called directly on the returned value.
            Dim key As String = CERPRegistry.GetValue("UserInterface", "Theme", defaultthemekey, CERPRegistry.Hives.UsePredefined).ToString
            SetTheme(key)
        End If
    End Sub
    ''' <summary>
    ''' The refill is bracketed by SetChangeDetection(False) and SetChangeDetection(True). Each
    ''' theme's Name is shown and its Key is the item value, so the selection is made by key after
    ''' sorting.
    ''' </summary>
    Public Shared Sub InitializeThemeComboBox(ByVal cmb As CERPAppearanceThemeSelector)
        cmb.SetChangeDetection(False)
        With cmb
            .Items.Clear()
            .Text = ""
            .ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
            For Each t As Theme In m_themes.Values
                .Items.Add(t.Name, t.Key)
            Next
            .Sorted = True
            If Not CurrentTheme Is Nothing Then .SelectedValue = CurrentTheme.Key
        End With
        If IsFixedTheme Then cmb.ReadOnly = True
        cmb.SetChangeDetection(True)
    End Sub
    ''' <summary>
    ''' Uses MessageBoxFont when no font is given. The font becomes the default only if its family
    ''' name matches an installed family, ignoring case; otherwise Tahoma 8 stays.
    ''' </summary>
    Public Shared Sub InitializeSystemFont(Optional ByVal systemFont As Font = Nothing)
        If systemFont Is Nothing Then
            systemFont = SystemFonts.MessageBoxFont
        End If

        Using ifc As New Drawing.Text.InstalledFontCollection
        For Each f As FontFamily In ifc.Families
            If f.Name.ToLower = systemFont.FontFamily.Name.ToLower Then
                m_issystemfont = True
                m_defaultfont = systemFont
                m_defaultfontorig = systemFont
            End If
        Next
        End Using
    End Sub
    ''' <summary>
    ''' Maps a brightness to 0.3 * b^(1/1.8) + 0.65. For example, 0 gives 0.65 and 1 gives 0.95, so
    ''' inputs from 0 to 1 land between 0.65 and 0.95.
    ''' </summary>
    Public Shared Function NewBrightness(ByVal oldbrightness As Double) As Double
        Return (0.3D * Math.Pow(oldbrightness, (1.0R / 1.8R))) + (13.0R / 20.0R)
    End Function

    Public Shared Function GetModifiedOffice2010PanelContainerBackcolor(ByVal pm As Janus.Windows.UI.Dock.UIPanelManager) As Color
        ' Takes the panel manager's container background and passes it to RGBHSL.ModifyBrightness
        ' with factor 1.08.
        Return RGBHSL.ModifyBrightness(pm.GetDefaultColor(PanelColors.ContainerBackground), 1.08)
    End Function
    Public Shared Function GetModifiedOffice2010PanelContainerBackcolor() As Color
        Return GetModifiedOffice2010PanelContainerBackcolor(RefPanelManager)
    End Function
    ''' <summary>
    ''' Only the Office2007 panel style with Blue scheme gets the modified container color; every
    ''' other combination uses the manager's own panel background.
    ''' </summary>
    Public Shared Function GetPanelBackgroundColor(ByVal pm As Janus.Windows.UI.Dock.UIPanelManager) As Color
        If (pm.VisualStyle = PanelVisualStyle.Office2007) And (pm.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Blue) Then
            Return GetModifiedOffice2010PanelContainerBackcolor(pm)
        Else
            Return pm.GetDefaultColor(PanelColors.PanelBackground)
        End If

    End Function
    Public Shared Function GetPanelBackgroundColor() As Color
        Return GetPanelBackgroundColor(RefPanelManager)
    End Function
    Public Shared Function GetUnstyledControls() As List(Of String)
        Return m_missingControl
    End Function
    ''' <summary>
    ''' Reading Handle makes the form create its window handle if it has none yet; registering the
    ''' same form twice throws because the key already exists.
    ''' </summary>
    Public Shared Sub RegisterForm(ByVal frm As Form)
        m_RegisteredForms.Add(frm.Handle, frm)
    End Sub
    ''' <summary>
    ''' Shrinks the font of a UIButton, UIComboBox, EditBox, NumericEdit or Label by the font
    ''' factor. PdfDocumentView, controls without a font and any other control type are left alone.
    ''' The control is marked through AccessibleName "fontsizechanged", so a repeated call does not
    ''' divide the size again. For example, a 9pt label at FontFactor150 becomes 6pt once and stays
    ''' at 6pt.
    ''' </summary>
    Public Shared Sub SetFontSize(ByVal inObject As Object)
        Dim ucontrol As Windows.Forms.Control
        Dim cleared As Boolean = False

        If inObject IsNot Nothing Then
            If TypeOf inObject Is Windows.Forms.Control Then
                If DirectCast(inObject, Windows.Forms.Control).Font IsNot Nothing Then
                    If Not TypeOf inObject Is PdfDocumentView Then
                        If m_FontSizeFactor <> CERPAppearance.FontFactor.DefaultFontFactor Then
                            ucontrol = DirectCast(inObject, Windows.Forms.Control)

                            If TypeOf inObject Is Janus.Windows.EditControls.UIButton Then cleared = True
                            If TypeOf inObject Is Janus.Windows.EditControls.UIComboBox Then cleared = True
                            If TypeOf inObject Is Janus.Windows.GridEX.EditControls.EditBox Then cleared = True
                            If TypeOf inObject Is Janus.Windows.GridEX.EditControls.NumericEdit Then cleared = True
                            If TypeOf inObject Is Label Then cleared = True

                            If cleared Then
                                If ucontrol.AccessibleName <> "fontsizechanged" Then
                                    Dim newfontsize As Single
                                    newfontsize = CSng(ucontrol.Font.Size / (CInt(m_FontSizeFactor) / 100))
                                    ucontrol.Font = New Font(ucontrol.Font.Name, newfontsize, ucontrol.Font.Style)
                                    ucontrol.IsAccessible = False
                                    ucontrol.AccessibleName = "fontsizechanged"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removing a form that was never registered does nothing; if the form's handle has been
    ''' recreated since registration, the old entry stays.
    ''' </summary>
    Public Shared Sub UnregisterForm(ByVal frm As Form)
        m_RegisteredForms.Remove(frm.Handle)
    End Sub

#Region "set Appearance methods"

    ''' <summary>
    ''' Walks the panel tree recursively, descending into groups. With Office and Blue, each
    ''' GroupBox-styled or already recorded panel is switched to custom paint with the brighter
    ''' container color, and its Id is recorded once. Under any other style, recorded panels go back
    ''' to GroupBox and are forgotten, so a style change can be undone. Every non-group panel is
    ''' cast to UIPanel.
    ''' </summary>
    Private Shared Sub ModifyPanelBackground(ByVal panelmanager As Janus.Windows.UI.Dock.UIPanelManager, ByVal panels As Janus.Windows.UI.Dock.UIPanelCollection)
        Dim p As Janus.Windows.UI.Dock.UIPanelBase
        For Each p In panels
            If TypeOf p Is UIPanelGroup Then
                ModifyPanelBackground(panelmanager, CType(p, Janus.Windows.UI.Dock.UIPanelGroup).Panels)
            Else
                If m_BaseStyle = BaseStyles.Office And m_ColorScheme = ColorSchemes.Blue Then
                    ' The Contains check is what repaints a recorded panel again: after the first
                    ' pass its style is CustomPaint, not GroupBox.
                    If CType(p, Janus.Windows.UI.Dock.UIPanel).InnerAreaStyle = PanelInnerAreaStyle.GroupBox Or (m_modifiedcontainerpanels.Contains(p.Id)) Then
                        CType(p, Janus.Windows.UI.Dock.UIPanel).InnerAreaStyle = PanelInnerAreaStyle.CustomPaint
                        CType(p, Janus.Windows.UI.Dock.UIPanel).InnerContainerFormatStyle.BackColor = GetModifiedOffice2010PanelContainerBackcolor(panelmanager)
                        If Not m_modifiedcontainerpanels.Contains(p.Id) Then
                            m_modifiedcontainerpanels.Add(p.Id)
                        End If

                    End If

                Else
                    If m_modifiedcontainerpanels.Contains(p.Id) Then
                        CType(p, Janus.Windows.UI.Dock.UIPanel).InnerAreaStyle = PanelInnerAreaStyle.GroupBox
                        m_modifiedcontainerpanels.Remove(p.Id)
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The ribbon takes over the title bar only when the ribbon adorner is on and the ribbon sits
    ''' directly on a Form. The base style picks the visual style and may force the shared color
    ''' scheme to Custom, and the color scheme is then mapped onto the ribbon.
    ''' </summary>
    Private Shared Sub SetAppearanceForAllRibbonComponents(ByVal ribbon As Janus.Windows.Ribbon.Ribbon)
        If (m_useribbonadorner) AndAlso TypeOf ribbon.Parent Is Form Then
            ribbon.HandlesTitleBar = True
            ribbon.ShowCaptionBar = True
        Else
            ribbon.HandlesTitleBar = False
            ribbon.ShowCaptionBar = False
        End If
        ribbon.TabStripHeight = 30
        ' M3 has no branch, so the ribbon keeps its current visual style and control box mode. In
        ' the Office2007 branch the second ControlBoxMode assignment wins, leaving WindowsMenu.
        Select Case m_BaseStyle
            Case BaseStyles.Office2003
                ' Changes the shared color scheme, not only this ribbon, so every later styling
                ' step sees Custom.
                m_ColorScheme = ColorSchemes.Custom
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
                ribbon.OfficeCustomColor = m_CustomColor2003
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu
            Case BaseStyles.Office2007
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.Default
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu

            Case BaseStyles.Office
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu
            Case BaseStyles.Standard
                m_ColorScheme = ColorSchemes.Custom
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu
                ribbon.OfficeCustomColor = m_CustomColorStandard
            Case BaseStyles.VS2005
                m_ColorScheme = ColorSchemes.Custom
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
                ribbon.OfficeCustomColor = m_CustomColorVS2005
            Case BaseStyles.VS2010
                m_ColorScheme = ColorSchemes.Custom
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
                ribbon.OfficeCustomColor = m_CustomColorVS2010
            Case BaseStyles.WinXP
                m_ColorScheme = ColorSchemes.Custom
                ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.WindowsMenu
                ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
                ribbon.OfficeCustomColor = m_CustomColorStandard
        End Select
        Select Case m_ColorScheme
            Case ColorSchemes.Black
                ribbon.OfficeColorScheme = Janus.Windows.Ribbon.OfficeColorScheme.Black
            Case ColorSchemes.Blue
                ribbon.OfficeColorScheme = Janus.Windows.Ribbon.OfficeColorScheme.Blue
            Case ColorSchemes.Custom
                ribbon.OfficeColorScheme = Janus.Windows.Ribbon.OfficeColorScheme.Custom
                ' For Office2007 and Office the theme's own base color replaces the fixed style
                ' color. Office2003, VS2005 and VS2010 keep the fixed colors set above.
                If BaseStyle = BaseStyles.Office2007 Or BaseStyle = BaseStyles.Office Then
                    ribbon.OfficeCustomColor = m_CustomColor
                End If

            Case ColorSchemes.DefaultColor
                ribbon.OfficeColorScheme = Janus.Windows.Ribbon.OfficeColorScheme.Default
            Case ColorSchemes.Silver
                ribbon.OfficeColorScheme = Janus.Windows.Ribbon.OfficeColorScheme.Silver
        End Select

        _setRibbonChildren(ribbon.GetAllCommands)

    End Sub
    Private Shared Sub _setRibbonChildren(ByVal ribboncommands As CommandCollection)

    End Sub

#End Region


#Region "Custom Form Renderer"


#End Region

End Class

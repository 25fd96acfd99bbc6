' Provides the base form for windows in the Office 2016 style. When DWM composition is available,
' it drops the standard frame, paints its own title bar, border and caption text, and lays out its
' own close, maximize, minimize and help buttons. Startup runs in order: the constructor
' (composition check, double buffering), OnLoad (appearance, geometry, optional off-screen parking
' for fade-in, read-only state from the owner), then OnShown, which starts a thread that later
' marshals back to finish fade-in or maximizing and calls OnShownDelayed. WndProc, UpdatePadding,
' OnPaint, AdjustGadgets and HitTestNCA share the normal/maximized distinction, the measured frame
' margins and the stored restore bounds. Once loading ends, size, position and state are saved to
' the user registry area, keyed by the form Name.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Janus.Windows.GridEX
Imports Microsoft.Win32

' Herkunft des Dateikopfes: Prasentation.Basic.Bas.Komplett_CERPWindow.dat
'
' Dieser Dateikopf ist die Grundlage für alle CERP-Fenster (Formulare)
' und enthält die komplette Fenster-Grundfuktionalität.

' Erlaubt das Setzen und Lesen der Hilfekontext-Eigenschaft eines Formulars.
'
' *************************************************************************************************
' Achtung: Diese Declarationen sind von obenstehender Klasse obligatorisch zu vereerben:
'
' Implements IReadOnlyStatusSource
' Implements IContentUpdatable
' *************************************************************************************************
<ClassVersion("C-ERP Basisfensterklasse des Stils Office2016", 3, 1, 0, "", "", "")>
Public Class CERPWindowOffice2016Base
    Implements IAppearanceCustom
    Implements IContentUpdatable
    Implements IReadOnlyStatusSource
#Region "Windows Form Designer generated code"
    '
    ' Beschreibung: Konstruktor der Komponentenklasse
    '
    '               Achtung!!! Desginer-Kompatibilität!! Am Besten nichts ändern...
    '
    Public Sub New()
        ' Runtime and design time differ only in the composition check and the paint styles.
        ' AutoScaleMode is set before InitializeComponent in both branches, so designer-generated
        ' layout is scaled under the mode the framework chooses.
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        If Not LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
            ' Fenster für Doppelpufferung und dm Design entsprechend einrichten
            CheckDWMCompositionEnabled()
            ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer makes OnPaint draw the
            ' title bar and border into a buffer without a separate background erase. ResizeRedraw
            ' repaints the whole form on every size change, so the right-aligned border lines move
            ' with the edge.
            SetStyle(ControlStyles.ResizeRedraw, True)
            SetStyle(ControlStyles.UserPaint, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            DoubleBuffered = True
            ' Scaling mode comes from the framework rather than the designer, so all derived
            ' windows scale the same way.
            AutoScaleMode = FrameWork.GetAutoScaleMode()
            InitializeComponent()
        Else
            AutoScaleMode = FrameWork.GetAutoScaleMode()
            InitializeComponent()
        End If
        ' With KeyPreview on, the form's KeyDown handler sees F1 even while a child control has
        ' focus.
        KeyPreview = True
    End Sub

#End Region
    ''' <summary>
    ''' Used by SuspendDrawing and ResumeDrawing with WM_SETREDRAW. The Boolean arguments passed
    ''' there convert to Integer, so False becomes 0 (redraw off) and True becomes -1, which the
    ''' message treats as nonzero (redraw on).
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function


    ''' <summary>
    ''' Win32 LockWindowUpdate: a non-zero handle freezes painting of that window, and IntPtr.Zero
    ''' releases the lock again, as the UnlockWindowUpdate overloads do.
    ''' </summary>
    <DllImport("user32.dll")> _
    Public Shared Overloads Function LockWindowUpdate(ByVal hWndLock As IntPtr) As Boolean
    End Function
#Region " Public Interface "

    ''' <summary>
    ''' Win32 message number for switching a window's redraw flag on and off.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = 11

    ''' <summary>
    ''' Frame margins measured from the first WM_NCCALCSIZE with wParam 1. HitTestNCA uses them as
    ''' the widths of the resize zones and the height of the caption zone.
    ''' </summary>
    Private m_dwmmargins As NativeStructs.MARGINS
    ''' <summary>
    ''' Set once the margins have been captured, so later WM_NCCALCSIZE messages do not overwrite
    ''' them.
    ''' </summary>
    Private m_marginok As Boolean

    ''' <summary>
    ''' Top coordinate worked out for the chosen start position in OnLoad before it is assigned to
    ''' Top.
    ''' </summary>
    Private m_locationTop As Integer = 0
    ''' <summary>
    ''' Window state chosen in OnLoad from the registry, the current state or IsOpenMaximized.
    ''' </summary>
    Private m_windowstate As FormWindowState
    ''' <summary>
    ''' Restore bounds: seeded in OnLoad and after fade-in, refreshed by resize events in the normal
    ''' state, and applied on SC_RESTORE and by the maximize gadget when leaving the maximized
    ''' state.
    ''' </summary>
    Private m_istorelocation As Point
    Private m_istoresize As Size
    ''' <summary>
    ''' -1 means "not yet captured". The first CreateParams call at runtime stores the unmodified
    ''' extended style here.
    ''' </summary>
    Private m_originalexstyle As Integer = -1
    ''' <summary>
    ''' Set only by ToggleComposite for the duration of a user resize or move. CreateParams then
    ''' adds the composited extended style.
    ''' </summary>
    Private m_usecomposite As Boolean = False
    ''' <summary>
    ''' Last state other than Minimized, so callers can tell whether a minimized window should come
    ''' back maximized or normal.
    ''' </summary>
    Private m_windowstate_lastnotminimized As FormWindowState

    ''' <summary>
    ''' Real Left position kept while fade-in parks the window at x = -10000. The fade loop moves
    ''' the window back to this value.
    ''' </summary>
    Private m_cachedx As Integer = 0
    ''' <summary>
    ''' Counter of WM_WINDOWPOSCHANGING messages still to be pinned to the current bounds. It is set
    ''' to 2 when a caption move starts on a maximized window, and set back to 0 on restore.
    ''' </summary>
    Private m_ignoreposchanging As Integer = 0

    ''' <summary>
    ''' Becomes True in OnShownDelayed, that is, after the delayed post-show work has run, not right
    ''' at OnShown.
    ''' </summary>
    Private m_isshown As Boolean = False

    '
    ' Beschreibung: Gibt an, ob die Form zuvor angezeigt wurde.
    '
    Public ReadOnly Property IsShown() As Boolean
        Get
            ' Stays False until the background thread started in OnShown has reached
            ' OnShownDelayed on the UI thread.
            Return m_isshown
        End Get
    End Property

    '
    ' Beschreibung: Gibt an, ob dieses Formular sich im nur-lesenden Modus befindet.
    '
    '               Die Eigenschaft "IsReadOnly" stellt die Implementation
    '               der Schnittstelle "IReadOnlyStatusSource" dar. Bei Änderung der Eigenschaft auf den
    '               Wert "TRUE" wird automatisch die Methode "SetUIReadOnly" aufgerufen.
    '
    Public Property IsReadOnly() As Boolean Implements IReadOnlyStatusSource.IsReadOnly
        Get
            ' Backed by m_isreadonly, which OnLoad can also set from a read-only owner without
            ' going through this setter.
            Return m_isreadonly
        End Get
        Set(ByVal Value As Boolean)
            m_isreadonly = Value
            ' Only True triggers SetUIReadOnly. Setting False clears the flag but leaves controls
            ' that were already made read-only unchanged.
            If (m_isreadonly) Then SetUIReadOnly()
        End Set
    End Property

    '
    ' Beschreibung: Gibt den Grund ab, warum das Fenster als nur-lesend markiert wurde.    
    '               Die Eigenschaft "IsReadOnlyReason" ist eine Weiterentwicklung der Eigenschaft "IsReadOnly", die
    '               einen verbalen Grund ausgeben soll.
    '
    Public Property IsReadOnlyReason() As String Implements IReadOnlyStatusSource.IsReadOnlyReason
        Get
            ' Free text for the reason. OnLoad copies it from the owner together with the
            ' read-only flag.
            Return m_isreadonlyreason
        End Get
        Set(ByVal Value As String)
            m_isreadonlyreason = Value
        End Set
    End Property

    '
    ' Beschreibung: Gibt an, ob der nur-lesende Modus für dieses Formular ignoriert wird.
    '
    '               Ist der Wert "TRUE", setzt "SetUIReadOnly" die Steuerelemente nicht auf nur-lesend.
    '
    Public Overridable Property IsReadOnlyIgnore() As Boolean = False

    ''' <summary>
    ''' Requests a maximized start. OnLoad also turns it on when the window state it determined (for
    ''' example from the registry) is Maximized, which in turn suppresses the fade-in and routes
    ''' OnShown through the maximize path.
    ''' </summary>
    Public Property IsOpenMaximized As Boolean = False

    ''' <summary>
    ''' When on and the window does not open maximized, OnLoad parks the form off screen at opacity
    ''' 0.01, and the delayed OnShown work fades it in.
    ''' </summary>
    Public Property CustomFadeInEnabled As Boolean = False

    ''' <summary>
    ''' Milliseconds slept before each fade step. The loop runs opacity 0.01, 0.11, … 0.91 (10
    ''' steps), so the default 2 adds about 20 ms. A value of 0 or less skips the steps and jumps
    ''' straight to full opacity.
    ''' </summary>
    Public Property CustomFadeInDelay As Integer = 2

    '
    ' Beschreibung: Verzögerung in Millisekunden bis zum Aufruf von "OnShownDelayed".
    '
    Public Overridable ReadOnly Property OnShownDelayedInterval As Integer = 100

    '
    ' Beschreibung: Gibt an, ob dieses Formular als letztes im Ladeprozeß angezeigt wurde.
    '
    '               Die Eigenschaft "IsLoading" nimmt anfangs den Wert "TRUE" an und wechselt auf "FALSE",
    '               wenn die StandardMethode "OnShown" aufgerufen wurde und alle Klassen das Anzeigen
    '               vollständig ausgeführt haben. Die sich aus dieser Eigenschaft ergebende Funktionalität
    '               sollte vermieden werden und ist für zukünftige Versionen vorgesehen.
    '
    Public ReadOnly Property IsLoading() As Boolean
        Get
            ' Cleared in OnShown. While True, OnResizeEnd and OnClientSizeChanged do not write
            ' coordinates or state to the registry, and OnSetAppearance skips its Invalidate.
            Return m_isloading
        End Get
    End Property

    '
    ' Beschreibung: Gibt an, ob dieses Formular Inhaltsaktualisierungen 
    '               ausführt.
    '
    Public ReadOnly Property IsUpdating() As Boolean
        Get
            ' Backed by m_isupdating, which is not changed here, so derived classes are
            ' responsible for setting it.
            Return m_isupdating
        End Get
    End Property

    Public ReadOnly Property WindowState_LastNotMinimized As FormWindowState
        Get
            ' Updated by OnLoad, OnResizeEnd, OnClientSizeChanged and the maximize gadget, always
            ' skipping Minimized.
            Return m_windowstate_lastnotminimized
        End Get
    End Property

    ''' <summary>
    ''' Opens the form at (-10000, -10000) with size 300x300 and manual start position. Registry
    ''' coordinates are neither read nor written for such windows.
    ''' </summary>
    Public Property UseInvisiblePosition As Boolean = False

    '
    ' Beschreibung: Bezeichnung der Form.
    '
    Public Overrides Property Text() As String
        Get
            ' Plain pass-through to the base text.
            Return MyBase.Text
        End Get
        Set(value As String)
            ' The caption is painted by OnPaint when composition is on, so the form is repainted
            ' immediately to show the new text.
            MyBase.Text = value
            Refresh()
        End Set
    End Property

    '
    ' Beschreibung: legt die Sichtbarkeit und Verfügbarkeit des Hilfedialogs fest
    '
    '               Wird nach dem OnLoad erneut ausgewertet, um figure davon abhängigen
    '               Code abzuändern
    '
    Public Property HelpButtonMode() As HelpButtonModes
        Get
            ' Starts as Inherited. OnShown resolves Inherited once to Enabled or Disabled from the
            ' framework dialog options, so reads after OnShown never return Inherited.
            Return m_helpbuttonmode
        End Get
        Set(ByVal Value As HelpButtonModes)
            m_helpbuttonmode = Value
        End Set
    End Property

    '
    ' Beschreibung: für Gliederung des Fensters... Bezug zum Hilfekontext
    '
    Public Property HelpContext() As String
        Get
            ' Help topic key. An empty or blank value hides the help button and makes F1, the help
            ' gadget and the help button do nothing.
            Return m_helpcontext
        End Get
        Set(ByVal Value As String)
            m_helpcontext = Value
        End Set
    End Property


    '
    ' Beschreibung: Setzt bzw. gibt an, ob dieses Formular sich als Verbundfenster präsentiert.
    '

    Public Property UseComposite As Boolean = False

    '
    ' Beschreibung: Liefert je nach SystemAppearance-Einstellung die Hintergrundfarbe für die Titelleiste
    '               dieses Fensters zurück
    '
    Public ReadOnly Property TitleBarBackColor() As Color
        Get
            ' Black is the fallback if the Office base style has a color scheme not listed below.
            ' Any base style other than Office gets the same light blue as the Office default/blue
            ' scheme.
            TitleBarBackColor = Color.Black
            Select Case CERPAppearance.BaseStyle
                Case CERPAppearance.BaseStyles.Office
                    Select Case CERPAppearance.ColorScheme
                        Case CERPAppearance.ColorSchemes.DefaultColor, CERPAppearance.ColorSchemes.Blue : TitleBarBackColor = Color.FromArgb(187, 206, 230)
                        Case CERPAppearance.ColorSchemes.Silver : TitleBarBackColor = Color.FromArgb(227, 230, 232)
                        Case CERPAppearance.ColorSchemes.Black : TitleBarBackColor = Color.FromArgb(113, 113, 113)
                        Case CERPAppearance.ColorSchemes.Custom : TitleBarBackColor = CERPAppearance.CustomTitleBarColor
                    End Select
                Case Else : TitleBarBackColor = Color.FromArgb(187, 206, 230)
            End Select
        End Get
    End Property

#End Region

#Region " Contructor, Overrides and Form Events "

    Protected m_dwmcompositionenabled As Boolean = False
    '
    ' Beschreibung: ruft weitere Fensterstile ab (Transparentes Glas)
    '
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Adds the WS_EX_COMPOSITED flag (&H2000000) while m_usecomposite or UseComposite is
            ' set, and removes it otherwise. The Xor only runs when the bit is present, so it
            ' always clears the bit and never sets it.
            Dim cp As CreateParams = MyBase.CreateParams

            If System.ComponentModel.LicenseManager.UsageMode <> LicenseUsageMode.Designtime AndAlso Not DesignMode Then
                ' Captured on the first runtime call, before any change to the flag.
                If m_originalexstyle = -1 Then
                    m_originalexstyle = cp.ExStyle
                End If
                If m_usecomposite Or UseComposite Then
                    cp.ExStyle = cp.ExStyle Or &H2000000

                Else
                    If (cp.ExStyle And &H2000000) > 0 Then
                        cp.ExStyle = cp.ExStyle Xor &H2000000
                    End If
                End If
            End If
            Return cp
        End Get

    End Property


    '
    ' Beschreibung: Legt die Speicherung der Abmessung und Position des Fensters fest.
    '

    Public Property UseRegistryCoordinates As Boolean = False

    '
    ' Beschreibung: Öffnet das Fenster und ruft
    '               "OnShowInternal" und "OnShow" der übergeordneten Fenster auf.
    '
    Protected Overrides Sub OnLoad(EStandard As EventArgs)
        ' After the base load, this applies the user's appearance, lets the derived class
        ' initialise through OnLoadInternal, and then fixes geometry. Geometry comes from the
        ' registry or the current values, placed by StartPosition; the window state and read-only
        ' state follow. Everything after the base call is skipped at design time.
        MyBase.OnLoad(EStandard)

        If Not DesignMode AndAlso Not LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
            ' Voreinstellungen des Mitarbeiters übernehmen       
            CERPAppearance.UseRibbonAdorner = False
            ' The ribbon adorner flag is cleared globally before the appearance is applied to this
            ' form.
            CERPAppearance.Set(Me, False)
            If Not FrameWork.DefaultWindowIcon Is Nothing Then
                Icon = FrameWork.DefaultWindowIcon
            End If
            ' Runs before geometry is read, so a derived form can still change StartPosition, size
            ' or UseRegistryCoordinates here.
            OnLoadInternal()

            Dim vargWindowLeft As Integer
            Dim vargWindowTop As Integer
            Dim vargWindowWidth As Integer
            Dim vargWindowHeight As Integer

            Dim lngWindowState As Integer = 0
            ' Off-screen placement wins over registry and current values and forces Manual, so the
            ' Manual branch below applies these values.
            If UseInvisiblePosition Then
                StartPosition = FormStartPosition.Manual
                vargWindowTop = -10000
                vargWindowLeft = -10000
                vargWindowWidth = 300
                vargWindowHeight = 300
                lngWindowState = 0
            Else
                If UseRegistryCoordinates Then
                    ' An empty user base key disables registry use, and the form keeps its
                    ' designer values. Stored keys live under "UserInterface\<Name>", with
                    ' defaults 100, 100, 700x400 and state 0 (Normal).
                    If CERPRegistry.BaseKey_User.Length > 0 Then
                        lngWindowState = CERPRegistry.GetValue("UserInterface\" & Name, "WindowState", 0, CERPRegistry.Hives.UsePredefined)
                        vargWindowLeft = CERPRegistry.GetValue("UserInterface\" & Name, "Left", 100, CERPRegistry.Hives.UsePredefined)
                        vargWindowTop = CERPRegistry.GetValue("UserInterface\" & Name, "Top", 100, CERPRegistry.Hives.UsePredefined)
                        vargWindowWidth = CERPRegistry.GetValue("UserInterface\" & Name, "Width", 700, CERPRegistry.Hives.UsePredefined)
                        vargWindowHeight = CERPRegistry.GetValue("UserInterface\" & Name, "Height", 400, CERPRegistry.Hives.UsePredefined)
                    Else
                        lngWindowState = CInt(WindowState)
                        vargWindowLeft = Left
                        vargWindowTop = Top
                        vargWindowWidth = Width
                        vargWindowHeight = Height
                    End If
                Else
                    lngWindowState = WindowState
                    vargWindowLeft = Left
                    vargWindowTop = Top
                    vargWindowWidth = Width
                    vargWindowHeight = Height
                End If
            End If

            ' Overrides whatever state was read from the registry or the form.
            If IsOpenMaximized Then
                lngWindowState = FormWindowState.Maximized
            End If

            ' Die Position des Fensters festsetzen
            Select Case StartPosition
                Case FormStartPosition.CenterParent
                    If Owner Is Nothing OrElse Owner.WindowState = FormWindowState.Minimized Then
                        ' Without a usable owner the form is centred on the working area of the
                        ' primary screen. Example: working area 1920 wide and form 800 wide gives
                        ' Left = 960 - 400 = 560. The division results are rounded when assigned
                        ' to Integer.
                        Left = My.Computer.Screen.WorkingArea.Width / 2 - Width / 2
                        m_locationTop = My.Computer.Screen.WorkingArea.Height / 2 - Height / 2
                    Else
                        Left = Owner.Left + Owner.Width / 2 - Width / 2
                        m_locationTop = Owner.Top + Owner.Height / 2 - Height / 2
                    End If
                    Top = m_locationTop
                Case FormStartPosition.CenterScreen
                    ' Centres on the screen that contains the current location, with integer
                    ' division. Example: a screen at r.Left = 1920 that is 1920 wide and a form
                    ' 800 wide give Left = 1920 + 560 = 2480.
                    Dim r As Rectangle = Screen.FromPoint(Location).WorkingArea
                    Dim iX As Integer = r.Left + (r.Width - Width) \ 2
                    Dim iY As Integer = r.Top + (r.Height - Height) \ 2
                    Left = iX
                    m_locationTop = iY
                    Top = m_locationTop
                Case FormStartPosition.Manual
                    ' Top goes through m_locationTop like in the other branches, and is assigned
                    ' after the size so the restored height is already in place.
                    m_locationTop = vargWindowTop
                    Left = vargWindowLeft
                    Width = vargWindowWidth
                    Height = vargWindowHeight
                    Top = m_locationTop

                    ' Pulls a stored position back to (50, 50) if no screen fully contains the
                    ' window, for example after a monitor was removed.
                    If Not UseInvisiblePosition Then
                        EnsureVisible()
                    End If
            End Select

            ' Initial restore bounds, taken after placement but before any fade-in parking moves
            ' Left.
            m_istorelocation = New Point(Left, Top)
            m_istoresize = New Size(Width, Height)
            m_windowstate = CType(lngWindowState, FormWindowState)

            ' A Maximized state from the registry makes IsOpenMaximized True, which disables the
            ' fade-in path and selects the maximize path in OnShown.
            If lngWindowState = FormWindowState.Maximized Then
                IsOpenMaximized = True
            End If

            ' Fade-in parking: the real Left is saved in m_cachedx, and the form is moved off
            ' screen at nearly zero opacity. In this branch WindowState is not assigned, because
            ' the window is known not to open maximized.
            If CustomFadeInEnabled And Not IsOpenMaximized Then
                m_cachedx = Left
                Left = -10000
                Opacity = 0.01#
                Refresh()
            Else
                WindowState = CType(lngWindowState, FormWindowState)
            End If

            ' Records the starting state, except Minimized, for WindowState_LastNotMinimized.
            If Not lngWindowState = FormWindowState.Minimized Then
                m_windowstate_lastnotminimized = CType(lngWindowState, FormWindowState)
            End If

            ' Read-only state is only inherited, never cleared, by the owner. A read-only owner
            ' passes on both its flag and its reason. An owner that is not read-only leaves any
            ' flag set earlier untouched.
            If Not Owner Is Nothing AndAlso TypeOf Owner Is IReadOnlyStatusSource Then
                If CType(Owner, IReadOnlyStatusSource).IsReadOnly Then
                    m_isreadonly = CType(Owner, IReadOnlyStatusSource).IsReadOnly
                    m_isreadonlyreason = CType(Owner, IReadOnlyStatusSource).IsReadOnlyReason
                End If
            End If

            ' Applied here so controls are locked before the form is first shown. OnShown applies
            ' it again for controls added in between.
            If m_isreadonly Then SetUIReadOnly()
        End If
    End Sub

    '
    ' Beschreibung: Wird für zusätzlichen Code bei der Initialisierung der Form verwendet
    '
    Protected Overridable Sub OnLoadInternal()
    End Sub

#Region " ProcessCmdKey Method "

    ''' <summary>
    ''' Alt+F2 copies the trimmed form Name to the clipboard and shows it in a message box. The key
    ''' is still passed to the base, so it is not consumed here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Catches the ALT-Key-Combo for copy window name to clipboard.
        If keyData = (Keys.Alt Or Keys.F2) Then
            My.Computer.Clipboard.SetText(Name.Trim())
            MessageBox.ShowInfo("Fenstername:" & Name & vbCrLf & vbCrLf & "Diese Information wurden in die Zwischenablage kopiert.", "Fensterinformation", Nothing)

        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function 'ProcessCmdKey

#End Region

    ''' <summary>
    ''' Wird nach jedem OnLoad aufgerufen, also auch wenn ein Formular vorab schon
    ''' einmalig geladen wurde
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnShown(e As EventArgs)
        ' Runs after the form first becomes visible. It repaints, sets padding for the current
        ' state, resolves the help mode, positions the gadgets and ends the loading phase. It then
        ' starts a background thread for the delayed follow-up work, and finally reapplies
        ' read-only mode.
        MyBase.OnShown(e)

        Refresh()
        UpdatePadding()

        If Not DesignMode AndAlso Not LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
            ' Hilfebutton
            If m_helpbuttonmode = HelpButtonModes.Inherited Then
                If FrameWork.Options_Dialog.IsHelpButton Then
                    m_helpbuttonmode = HelpButtonModes.Enabled
                Else
                    m_helpbuttonmode = HelpButtonModes.Disabled
                End If
            End If

            ' The help button appears only when there is a non-blank help context and the resolved
            ' mode is Enabled.
            If HelpContext.Trim.Length > 0 Then
                HelpButton = (m_helpbuttonmode = HelpButtonModes.Enabled)
            Else
                HelpButton = False
            End If
        End If

        ' Runs after HelpButton is set, so the help gadget is shown or hidden to match.
        AdjustGadgets()

        ' From here on, resize and client-size events persist coordinates and window state to the
        ' registry.
        m_isloading = False

        ' Hook in Call to OnShownDelayed...
        Dim caller As New Thread(Sub()
                                     ' Runs on a background thread, so the process can exit during
                                     ' the wait. After the delay it stops if the form has no
                                     ' handle anymore. Otherwise it runs the rest synchronously on
                                     ' the UI thread through Invoke.
                                     Thread.Sleep(OnShownDelayedInterval)

                                     ' Do the work
                                     If Not IsCreated() Then
                                         Exit Sub
                                     End If

                                     Try
                                     Invoke(CType(Sub()
                                                      Try
                                                          ' A maximized start skips fade-in. With fade-in on,
                                                          ' the form is maximized here, because OnLoad did not
                                                          ' set WindowState for this case.
                                                          If IsOpenMaximized Then
                                                              ' SOFORT ZUERST MAXIMIEREN !

                                                              If CustomFadeInEnabled Then
                                                                  WindowState = FormWindowState.Maximized
                                                                  Refresh()
                                                                  ' A tiny borderless-position helper form without a
                                                                  ' taskbar entry is shown off screen and activated.
                                                                  ' Then this form is activated and the helper closed,
                                                                  ' which hands activation back to this form after the
                                                                  ' state change.
                                                                  If ShowInTaskbar Then
                                                                      Using d As New Form
                                                                          d.StartPosition = FormStartPosition.Manual
                                                                          d.ShowInTaskbar = False
                                                                          d.Location = New Point(-10000, -10000)
                                                                          d.Size = New Size(10, 10)
                                                                          d.Show()
                                                                          d.Activate()
                                                                          Activate()
                                                                          d.Close()
                                                                      End Using
                                                                  End If
                                                              End If
                                                              ' Called on the UI thread for every path, after
                                                              ' fade-in or maximizing has completed.
                                                              OnShownDelayed()

                                                          Else
                                                              If CustomFadeInEnabled Then
                                                                  ' Opacity below 0.05 means the form is still parked
                                                                  ' by OnLoad. The fade is queued with BeginInvoke so
                                                                  ' it runs after the current Invoke returns, and it
                                                                  ' blocks the UI thread while it runs.
                                                                  If Opacity < 0.05 Then
                                                                      BeginInvoke(CType(Sub()
                                                                                            Refresh()
                                                                                            ' The short pause on the UI thread follows the
                                                                                            ' initial repaint, before the first opacity step.
                                                                                            Thread.Sleep(80)
                                                                                            If CustomFadeInDelay > 0 Then
                                                                                                ' Trace: opacity goes 0.01, 0.11, 0.21, 0.31 … 0.91,
                                                                                                ' and 1.01 ends the loop. At 0.31, the first value
                                                                                                ' above 0.3, the form moves from -10000 back to
                                                                                                ' m_cachedx. From then on each step calls Update so
                                                                                                ' the visible window repaints at once.
                                                                                                Dim d As Double = 0.01
                                                                                                Do
                                                                                                    Dim op As Double = d
                                                                                                    Thread.Sleep(CustomFadeInDelay)
                                                                                                    Opacity = op
                                                                                                    If Opacity > 0.3 AndAlso Left <> m_cachedx Then Left = m_cachedx
                                                                                                    If Left = m_cachedx Then Update()
                                                                                                    d += 0.1
                                                                                                Loop While d <= 1.0
                                                                                            End If
                                                                                            ' Final position and full opacity are set whether or
                                                                                            ' not the steps ran, so a CustomFadeInDelay of 0
                                                                                            ' shows the window at once.
                                                                                            Left = m_cachedx
                                                                                            Opacity = 1.0
                                                                                            Refresh()

                                                                                            ' Restore bounds are refreshed now that the form
                                                                                            ' sits at its real position.
                                                                                            m_istorelocation = New Point(Left, Top)
                                                                                            m_istoresize = New Size(Width, Height)

                                                                                            ' Same activation hand-off through an off-screen
                                                                                            ' helper form as in the maximize path.
                                                                                            If ShowInTaskbar Then
                                                                                                Using d As New Form
                                                                                                    d.StartPosition = FormStartPosition.Manual
                                                                                                    d.ShowInTaskbar = False
                                                                                                    d.Location = New Point(-10000, -10000)
                                                                                                    d.Size = New Size(10, 10)
                                                                                                    d.Show()
                                                                                                    d.Activate()
                                                                                                    Activate()
                                                                                                    d.Close()
                                                                                                End Using
                                                                                            End If
                                                                                            OnShownDelayed()
                                                                                        End Sub, Action))
                                                                  Else
                                                                      ' Fade-in requested but the form was already visible
                                                                      ' (opacity 0.05 or more), so only the follow-up hook
                                                                      ' runs.
                                                                      OnShownDelayed()
                                                                  End If
                                                              Else
                                                                  OnShownDelayed()
                                                              End If
                                                          End If

                                                      Catch ex As ObjectDisposedException
                                                          ' The form can be disposed or partly torn down while
                                                          ' the thread was sleeping. Such errors are only
                                                          ' written to the debug output.
                                                          Debug.Print(Name & ".OnShown(): " & ex.Message)
                                                      Catch ex As NullReferenceException
                                                          Debug.Print(Name & ".OnShown(): " & ex.Message)
                                                      End Try
                                                  End Sub, MethodInvoker))
                                     Catch ex As InvalidOperationException
                                         ' Invoke throws InvalidOperationException if the handle
                                         ' was destroyed between the IsCreated check and the call.
                                         ' This is logged and otherwise ignored.
                                         Debug.Print(Name & ".OnShown(): " & ex.Message)
                                     End Try
                                 End Sub) With {
                                     .IsBackground = True,
                                     .Name = "DelayedFormShownCaller_" & Name
                                 }
        caller.Start()

        ' Second application of read-only mode, after the form is visible. SetUIReadOnly must
        ' therefore tolerate being called more than once.
        If m_isreadonly Then SetUIReadOnly()

    End Sub

    Protected Overridable Sub OnShownDelayed()
        ' Marks the form as fully shown. Then MinimumSize is briefly set to 10x10 and restored,
        ' which raises the size events and reruns size-dependent logic with the final bounds.
        m_isshown = True

        ' Hiermit wird für das Fenster das Size-Event ausgelöst und der Maximierungslogik die Chance gegebene, gebrochene Fenstergrößen wiederherzustellen
        Dim sizeOrg = MinimumSize
        MinimumSize = New Size(10, 10)
        MinimumSize = sizeOrg
    End Sub

    '
    ' Beschreibung: Wird als letzter ausgeführt, jedoch noch vor dem Schließen.
    '
    '               Speichert über "OnResizeEnd" die Fensterkoordinaten.
    '
    Protected Overrides Sub OnFormClosing(E As FormClosingEventArgs)
        ' Calls OnResizeEnd so the current size and position are saved to the registry on close,
        ' under the same conditions as after a user resize.
        MyBase.OnFormClosing(E)
        OnResizeEnd(New EventArgs)
    End Sub

    '
    ' Beschreibung: Wird für das Setzen einer Appearance auf das Form ausgeführt.
    '
    Public Overridable Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        ' While loading, the invalidate is skipped because OnShown repaints anyway. The gadgets
        ' are always repositioned and recoloured, since the title bar colour can change with the
        ' appearance.
        If Not m_isloading Then Invalidate()
        AdjustGadgets()
    End Sub

    ''' <summary>
    ''' Empty hook for derived forms, raised through IAppearanceCustom after an appearance has been
    ''' applied.
    ''' </summary>
    Public Overridable Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    ''' <summary>
    ''' Padding keeps docked child controls out of the self-drawn title bar and border. The
    ''' normal-state top of 32 matches the 32-pixel title strip in OnPaint. In the maximized state,
    ''' a Left of exactly -4 selects the smaller top (36 against 39), matching the 35/39-pixel
    ''' strips and the gadget offsets.
    ''' </summary>
    Protected Overridable Sub UpdatePadding()
        If m_dwmcompositionenabled Then
            Select Case WindowState
                Case FormWindowState.Maximized
                    If Left = -4 Then
                        Padding = New Padding(8, 36, 8, 3)
                    Else
                        Padding = New Padding(8, 39, 8, 1)
                    End If
                Case Else
                    ' Provisorischer Test zur Justierung der Ränder analog oben
                    Padding = New Padding(3, 32, 3, 4)
            End Select
        Else
            ' Without composition the system frame is used, so no padding is reserved.
            Padding = New Padding(0, 0, 0, 0)
        End If
    End Sub

    '
    ' Beschreibung: Zeichnet Titelleiste, Rahmen und Fenstertitel.
    '
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' The whole client area is cleared to the panel colour and then the title strip is filled.
        ' The strip height follows the same normal/maximized and Left = -4 split as UpdatePadding.
        e.Graphics.Clear(CERPAppearance.GetPanelBackgroundColor())

        If Not WindowState = FormWindowState.Maximized Then
            Using b As New SolidBrush(TitleBarBackColor)
                e.Graphics.FillRectangle(b, New RectangleF(0, 0, Width, 32))
            End Using
        Else
            Using b As New SolidBrush(TitleBarBackColor)
                If Left = -4 Then
                    e.Graphics.FillRectangle(b, New RectangleF(0, 0, Width, 35))
                Else
                    e.Graphics.FillRectangle(b, New RectangleF(0, 0, Width, 39))
                End If
            End Using
        End If

        ' Two inner rectangles in the title colour and one outer rectangle at 75 % brightness form
        ' the window border. The system frame is gone because WM_NCCALCSIZE hands the whole window
        ' to the client area.
        If m_dwmcompositionenabled Then
            Dim textBrush As Brush
            Using p As New Pen(TitleBarBackColor)
                e.Graphics.DrawRectangle(p, New Rectangle(1, 1, ClientSize.Width - 3, ClientSize.Height - 4))
                e.Graphics.DrawRectangle(p, New Rectangle(2, 2, ClientSize.Width - 5, ClientSize.Height - 6))
            End Using
            Using p As New Pen(RGBHSL.ModifyBrightness(TitleBarBackColor, 0.75))
                e.Graphics.DrawRectangle(p, New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 2))
            End Using

            ' The text colour is chosen from the perceived brightness of the title bar. The
            ' default blue scores 203 and gets black text, and the grey (113,113,113) of the black
            ' scheme scores 113 and gets white text.
            If PerceivedBrightness(TitleBarBackColor) > 130 Then
                textBrush = Brushes.Black
            Else
                textBrush = Brushes.White
            End If

            ' When maximized the caption moves inward by 4 or 5 pixels, drawing at (12,12) or
            ' (13,13) instead of (8,8), to follow the larger title strip.
            If WindowState = FormWindowState.Maximized Then
                Dim offset As Integer = 0
                If Left = -4 Then
                    offset = 4
                Else
                    offset = 5
                End If
                e.Graphics.DrawString(Text, SystemFonts.CaptionFont, textBrush, New Point(8 + offset, 8 + offset))
            Else
                e.Graphics.DrawString(Text, SystemFonts.CaptionFont, textBrush, New Point(8, 8))
            End If
        Else
            ' Without composition only the base painting runs on top of the cleared background and
            ' the title strip.
            MyBase.OnPaint(e)
        End If
    End Sub

    ''' <summary>
    ''' Before a user resize or move starts in the normal state, the current bounds become the
    ''' restore bounds. The composited style is switched on for the duration of the drag.
    ''' </summary>
    Protected Overrides Sub OnResizeBegin(e As EventArgs)
        MyBase.OnResizeBegin(e)
        If m_dwmcompositionenabled And WindowState = FormWindowState.Normal Then
            m_istorelocation = Location
            m_istoresize = Size
        End If
        ToggleComposite(True)
    End Sub

    ''' <summary>
    ''' After a user resize or move, the restore bounds are refreshed and the composited style is
    ''' dropped. The window state remembered as "last not minimized" is also updated.
    ''' </summary>
    Protected Overrides Sub OnResizeEnd(e As EventArgs)
        MyBase.OnResizeEnd(e)
        If m_dwmcompositionenabled And WindowState = FormWindowState.Normal Then
            m_istorelocation = Location
            m_istoresize = Size
        End If

        ' Abmessung und Position des Fensters speichern
        If Conv.ToString(CERPRegistry.BaseKey_User, "").Trim.Length > 0 AndAlso UseRegistryCoordinates Then
            If Not m_isloading AndAlso Not UseInvisiblePosition Then
                If WindowState = FormWindowState.Normal Then
                    CERPRegistry.SetValue("UserInterface\" & Name, "Width", Width, RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
                    CERPRegistry.SetValue("UserInterface\" & Name, "Height", Height, RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
                    CERPRegistry.SetValue("UserInterface\" & Name, "Left", Left, RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
                    CERPRegistry.SetValue("UserInterface\" & Name, "Top", Top, RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
                End If
            End If
        End If

        ToggleComposite(False)

        If Not WindowState = FormWindowState.Minimized Then
            m_windowstate_lastnotminimized = WindowState
        End If
    End Sub

    ''' <summary>
    ''' Padding is updated before the base handler so the layout it triggers already uses the
    ''' padding for the new state. The gadgets are repositioned afterwards against the new width.
    ''' </summary>
    Protected Overrides Sub OnClientSizeChanged(e As EventArgs)
        UpdatePadding()
        MyBase.OnClientSizeChanged(e)
        AdjustGadgets()

        ' Fensterstatus speichern
        If Conv.ToString(CERPRegistry.BaseKey_User, "").Trim.Length > 0 AndAlso UseRegistryCoordinates Then
            If Not m_isloading Then
                If Not WindowState = FormWindowState.Minimized Then
                    ' The state is saved as its integer value, for example 2 for Maximized.
                    ' Minimized is never written, so reopening restores the last normal or
                    ' maximized state.
                    CERPRegistry.SetValue("UserInterface\" & Name, "WindowState", CInt(WindowState), RegistryValueKind.DWord, CERPRegistry.Hives.UsePredefined)
                End If
            End If
        End If

        If Not WindowState = FormWindowState.Minimized Then
            m_windowstate_lastnotminimized = WindowState
        End If
    End Sub

    '
    ' Beschreibung: Wird bei Fenster-Nachrichten ausgeführt.
    '
    '               Code für das Hit-Testing der Rahmen. Windows 8+ ist sehr tollerant
    '               bei der Bedienung. Ab Windows 8.1 klappt es jedoch mit veränderten
    '               Shapes. zbs Largeframe. der alte code reagiert etwas unsauber... 
    '               (Kontaktflächen nicht passend)  Hier ist jetzt alles sauber, sper
    '               recht viel windows conform... (sollte)
    '

    Protected Overrides Sub WndProc(ByRef m As Message)

        ' Custom non-client handling runs only with composition. Otherwise every message goes
        ' straight to the base.
        If m_dwmcompositionenabled Then
            Select Case m.Msg

                ' For WM_SYSCOMMAND, &HF012 is a move started from the caption. On a maximized
                ' window it arms the position guard for the next two WM_WINDOWPOSCHANGING
                ' messages.
                Case NativeConstants.WM_SYSCOMMAND

                    Dim command As UInteger
                    If IntPtr.Size = 4 Then
                        command = m.WParam.ToInt32
                    Else
                        command = CULng(m.WParam.ToInt32)
                    End If

                    If m.WParam = CType(&HF012, IntPtr) AndAlso WindowState = FormWindowState.Maximized Then
                        m_ignoreposchanging = 2
                    End If

                    ' The low four bits of the command are masked off as the system uses them.
                    ' &HF120 is SC_RESTORE: the guard is disarmed and the stored restore bounds
                    ' are applied before the base performs the restore.
                    Select Case command And &HFFF0
                        Case &HF120 ' restore
                            m_ignoreposchanging = 0
                            Location = m_istorelocation
                            Size = m_istoresize
                    End Select

                    MyBase.WndProc(m)

                ' With wParam 1, the first call records the frame margins as differences between
                ' the rectangles, with lower bounds. For example, a zero top difference becomes
                ' 31, and zero sides or bottom become 6. The proposed rectangle is then handed
                ' back with only its bottom adjusted, and returning zero makes the whole window
                ' the client area.
                Case NativeConstants.WM_NCCALCSIZE

                    If m.WParam.ToInt32 = 1 Then
                        Dim nccsp As NativeStructs.NCCALCSIZE_PARAMS = CType(Marshal.PtrToStructure(m.LParam, GetType(NativeStructs.NCCALCSIZE_PARAMS)), NativeStructs.NCCALCSIZE_PARAMS)
                        If Not m_marginok Then ' store margin sizes
                            m_dwmmargins.cyTopHeight = nccsp.rect2.Top - nccsp.rect1.Top
                            m_dwmmargins.cxLeftWidth = nccsp.rect2.Left - nccsp.rect1.Left
                            m_dwmmargins.cyBottomHeight = nccsp.rect1.Bottom - nccsp.rect2.Bottom
                            m_dwmmargins.cxRightWidth = nccsp.rect1.Right - nccsp.rect2.Right
                            If m_dwmmargins.cyTopHeight < 31 Then
                                m_dwmmargins.cyTopHeight = 31
                            End If
                            If m_dwmmargins.cxLeftWidth < 1 Then
                                m_dwmmargins.cxLeftWidth = 6
                            End If
                            If m_dwmmargins.cxRightWidth < 1 Then
                                m_dwmmargins.cxRightWidth = 6
                            End If
                            If m_dwmmargins.cyBottomHeight < 1 Then
                                m_dwmmargins.cyBottomHeight = 6
                            End If
                            m_marginok = True
                        End If

                        ' The bottom correction depends on the proposed top. At -8 the bottom is
                        ' pulled in by 8, at -4 it stays as is, and any other top gets one extra
                        ' pixel.
                        If nccsp.rect0.Top = -8 Then
                            ' Not maximized anymore is different...
                            nccsp.rect0.Bottom += -8

                        ElseIf nccsp.rect0.Top = -4 Then
                            nccsp.rect0.Bottom += 0
                        Else
                            ' Maximized! (Size is a bit bigger than monitor space)
                            nccsp.rect0.Bottom += 1
                        End If

                        Marshal.StructureToPtr(nccsp, m.LParam, False)
                        m.Result = IntPtr.Zero
                    Else
                        MyBase.WndProc(m)
                    End If
                    Exit Select

                ' The base handler is not called. Hit testing is done entirely by HitTestNCA
                ' whenever no result has been set yet.
                Case NativeConstants.WM_NCHITTEST
                    If m.Result = IntPtr.Zero Then
                        m.Result = HitTestNCA(m.HWnd, m.WParam, m.LParam)
                    End If

                    Exit Select

                ' While the guard counter is positive and the proposed x is greater than 0, the
                ' proposed position and size are overwritten with the current bounds. Each rewrite
                ' uses up one count, so an armed guard of 2 pins two messages. A proposed x of 0
                ' or less passes through unchanged.
                Case NativeConstants.WM_WINDOWPOSCHANGING

                    Dim wp As NativeStructs.WINDOWPOS = New NativeStructs.WINDOWPOS()
                    wp = CType(Marshal.PtrToStructure(m.LParam, GetType(NativeStructs.WINDOWPOS)), NativeStructs.WINDOWPOS)

                    ' We suppress Windows WM_POSCHANGING message because it sometimes does not 
                    ' go through well when the application windows is maximimized
                    If wp.x > 0 AndAlso m_ignoreposchanging > 0 Then
                        wp.x = Left
                        wp.y = Top
                        wp.cx = Width
                        wp.cy = Height
                        Marshal.StructureToPtr(wp, m.LParam, False)
                        m.Result = IntPtr.Zero
                        m_ignoreposchanging -= 1
                    Else
                        MyBase.WndProc(m)
                    End If
                    Exit Select
                Case Else

                    MyBase.WndProc(m)
                    Exit Select

            End Select
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    '
    ' Beschreibung: Wird beim Aktivieren des Fensters ausgeführt.
    '

    Protected Overrides Sub OnActivated(e As EventArgs)
        ' Each activation re-extends the DWM frame into the client area with a one-pixel margin on
        ' a single side, which keeps the DWM shadow and frame effects on the frameless window.
        MyBase.OnActivated(e)

        ' DWM_Glas-Margins zurücksetzen (mindestens beim Aktiviren) 
        If m_dwmcompositionenabled Then
            Dim m As New NativeStructs.MARGINS(0, 0, 0, 1)
            NativeMethods.DwmExtendFrameIntoClientArea(Handle, m)
        End If
    End Sub

    ''' <summary>
    ''' Cancels the default "what's this" help mode of the help button and opens the context help
    ''' topic instead.
    ''' </summary>
    Private Sub CERPWindowOffice2016Base_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        If HelpContext.Trim.Length > 0 Then
            HelpSystem.ShowContextHelp(HelpContext)
        End If
    End Sub

    Private Sub CERPWindowOffice2016Base_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 works only once the help mode is Enabled, which an Inherited setting becomes in
        ' OnShown if the options allow it.
        If e.KeyCode = Keys.F1 And HelpButtonMode = HelpButtonModes.Enabled Then
            If HelpContext.Trim.Length > 0 Then
                HelpSystem.ShowContextHelp(HelpContext)
            End If
        End If
    End Sub


#End Region

    '
    ' Beschreibung: Zentriert die Form über der Elternform.
    '
    Public Sub CenterOverParent(Optional ByVal offsetY As Integer = 0)
        ' Centres on the owner's client area in screen coordinates, with integer division.
        ' Example: an owner client area at (100, 50) sized 1000x700 and a form of 400x300 give
        ' (400, 250), plus offsetY on Top. Without an owner it falls back to centring on the
        ' screen.
        If Not Owner Is Nothing Then
            Dim r As Rectangle = Owner.RectangleToScreen(Owner.ClientRectangle)
            Dim iX As Integer = r.Left + (r.Width - Width) \ 2
            Dim iY As Integer = r.Top + (r.Height - Height) \ 2
            Left = iX
            Top = iY + offsetY
        Else
            CenterOverScreen(offsetY)
        End If
    End Sub

    ''' <summary>
    ''' Uses the working area of the screen containing the current location. The form moves within
    ''' its current monitor rather than to the primary one.
    ''' </summary>
    Public Sub CenterOverScreen(Optional ByVal offsetY As Integer = 0)
        Dim r As Rectangle = Screen.FromPoint(Location).WorkingArea
        Dim iX As Integer = r.Left + (r.Width - Width) \ 2
        Dim iY As Integer = r.Top + (r.Height - Height) \ 2
        Left = iX
        Top = iY + offsetY
    End Sub

    '
    ' Beschreibung: Sperrt die Fensteraktualisierung.
    '
    Public Shared Overloads Sub LockWindowUpdate(ctl As Control)
        ' Win32 allows only one locked window at a time, so locking another control releases the
        ' previous lock.
        LockWindowUpdate(ctl.Handle)
    End Sub

    '
    ' Beschreibung: Sperrt die Fensteraktualisierung.
    '
    Public Shared Overloads Sub LockWindowUpdate(frm As Form)
        LockWindowUpdate(frm.Handle)
    End Sub

    '
    ' Beschreibung: Startet die Routine für Unlock.
    '
    Public Shared Overloads Sub UnlockWindowUpdate(ctl As Control, Optional delayed As Boolean = False, Optional delay As Integer = 200)
        ' Unlocking always passes IntPtr.Zero, so ctl only decides the thread used for the delayed
        ' call and whether it is skipped. When delayed, a new thread waits delay milliseconds,
        ' skips a disposed control, and then processes pending messages and unlocks on the UI
        ' thread.
        If Not delayed Then
            LockWindowUpdate(IntPtr.Zero)
            Exit Sub
        End If
        Dim caller As New Thread(Sub()
                                     Try
                                         Thread.Sleep(delay)

                                         ' Do the work
                                         If ctl.IsDisposed Then Exit Sub

                                         ctl.Invoke(CType(Sub()
                                                              Application.DoEvents()
                                                              LockWindowUpdate(IntPtr.Zero)
                                                          End Sub, MethodInvoker))

                                     Catch ex As InvalidOperationException

                                     End Try
                                 End Sub)
        caller.Start()
    End Sub

    '
    ' Beschreibung: Startet die Routine für Unlock.
    '
    Public Shared Overloads Sub UnlockWindowUpdate(frm As Form, Optional delayed As Boolean = False, Optional delay As Integer = 200)
        ' Same logic as the Control overload, with the form used for the disposal check and for
        ' marshalling.
        If Not delayed Then
            LockWindowUpdate(IntPtr.Zero)
            Exit Sub
        End If
        Dim caller As New Thread(Sub()
                                     Try
                                         Thread.Sleep(delay)

                                         ' Do the work
                                         If frm.IsDisposed Then Exit Sub

                                         frm.Invoke(CType(Sub()
                                                              Application.DoEvents()
                                                              LockWindowUpdate(IntPtr.Zero)
                                                          End Sub, MethodInvoker))

                                     Catch ex As InvalidOperationException

                                     End Try
                                 End Sub)
        caller.Start()
    End Sub

    '
    ' Beschreibung: Wird für das Ansteuern der API zum Sperren des Fensterfeedbacks benötigt.
    '
    Public Sub SuspendDrawing()
        ' Exceptions are swallowed, for example if reading Handle fails. ResumeDrawing does not
        ' swallow them.
        Try
            SendMessage(Handle, WM_SETREDRAW, False, 0)
        Catch ex As Exception

        End Try
    End Sub

    '
    ' Beschreibung: Wird für das Ansteuern der API zum Sperren des Fensterfeedbacks benötigt.
    '
    Public Sub ResumeDrawing(Optional forcerefresh As Boolean = False)
        ' Re-enables redraw. Because redraw was off, pending changes only appear after a repaint,
        ' which forcerefresh triggers at once.
        SendMessage(Handle, WM_SETREDRAW, True, 0)
        If forcerefresh Then Refresh()
    End Sub

    '
    ' Beschreibung: Wird für das Ansteuern der API zum Sperren des Fensterfeedbacks benötigt.
    '
    Public Sub SuspendDrawing(hwnd As IntPtr)
        Try
            SendMessage(hwnd, WM_SETREDRAW, False, 0)
        Catch ex As Exception

        End Try
    End Sub

    '
    ' Beschreibung: Wird für das Ansteuern der API zum Sperren des Fensterfeedbacks benötigt.
    '
    Public Sub ResumeDrawing(hwnd As IntPtr,
                             Optional forcerefresh As Boolean = False)
        ' Works on any window handle. With forcerefresh, the managed control for that handle is
        ' looked up and refreshed.
        SendMessage(hwnd, WM_SETREDRAW, True, 0)
        If forcerefresh Then FromHandle(hwnd).Refresh()
    End Sub

#Region " Content Updates "

    '
    ' Beschreibung: Wird aufgerufen, wenn die Inhaltsaktualisierungen in-progress sind
    '
    Public Overridable Sub ContentUpdate() Implements IContentUpdatable.ContentUpdate
    End Sub

    '
    ' Beschreibung: Wird aufgerufen, wenn die Inhaltsaktualisierungen abgeschlossen wurden
    '
    Public Overridable Sub ContentUpdateFinished() Implements IContentUpdatable.ContentUpdateFinished
    End Sub

#End Region


    '
    ' Beschreibung: Überprüfen, ob ein Control angelegt wurde.
    '
    Public Function IsCreated() As Boolean Implements IContentUpdatable.IsCreated
        ' Returns Created, so it is False before the handle exists and after the form is closed.
        ' The delayed OnShown thread uses it to stop early.
        Return Created
    End Function


    '
    ' Beschreibung: Ermittelt, ob sich ein Control im Fokus befindet.
    '
    Public Function IsSelected(ByVal ctl As Control,
                               Optional checkvaliddata As Boolean = True) As Boolean

        ' A control counts as selected only when it is the innermost focused control found by
        ' FindFocusedControl. A GridEX with checkvaliddata also needs a current row that is a data
        ' record.
        Dim fc As Control = FindFocusedControl()

        If ctl Is fc Then
            If TypeOf ctl Is GridEX Then
                ' With checkvaliddata False any focused GridEX counts. Otherwise a null current
                ' row or a non-record row (for example a group or header row) gives False.
                If Not checkvaliddata Or (CType(ctl, GridEX).GetRow IsNot Nothing AndAlso CType(ctl, GridEX).GetRow.RowType = RowType.Record) Then
                    Return True
                End If
            Else
                Return True
            End If
        End If

        Return False
    End Function


    ''' <summary>
    ''' Inherited until OnShown resolves it, so HelpButtonMode reports Inherited before the form is
    ''' shown.
    ''' </summary>
    Protected m_helpbuttonmode As HelpButtonModes = HelpButtonModes.Inherited
    ''' <summary>
    ''' Only three distinct values exist: 0, 1 and 3. Every other name is an alias, so comparisons
    ''' such as "= Enabled" also match Normal, Captioned, Debug and the others.
    ''' </summary>
    Public Enum HelpButtonModes As Integer
        Disabled = 0
        Enabled = 1
        Inherited = 3
        'weitere Namen der Aufrufer
        NoHelp = Disabled
        Hidden = Disabled
        ButtonHidden = Disabled
        NotVisible = Disabled
        HelpButton_NO = Disabled
        Normal = Enabled
        Captioned = Enabled
        MinimizeHelpClose = Enabled
        Debug = Enabled
        HelpButton_yes = Enabled
        NoMDI_HelpButtonSetting = Inherited
    End Enum

    '
    ' Beschreibung: für Gliederung des Fensters... Bezug zum Hilfekontext
    '
    Protected m_helpcontext As String = ""
    '
    ' Beschreibung: Gibt an, ob dieses Formular sich im Ladeprozeß befindet.
    '
    '               Die Eigenschaft "IsLoading" nimmt anfangs den Wert "TRUE" an und wechselt auf "FALSE",
    '               wenn die Standard-Methode "OnShown" aufgerufen wurde und alle Klassen das Anzeigen
    '               vollständig ausgeführt haben. Die sich aus dieser Eigenschaft ergebende Funktionalität
    '               sollte vermieden werden und ist für zukünftige Versionen vorgesehen.
    '
    Protected m_isloading As Boolean = True
    '
    ' Beschreibung: Gibt an, ob dieses Formular sich in einem Updatemodus befindet.
    '
    Protected m_isupdating As Boolean = False


    ''' <summary>
    ''' Cursors saved by CursorSet, popped by CursorRestore in reverse order, so nested calls unwind
    ''' correctly.
    ''' </summary>
    Protected m_cursors As New Stack(Of Cursor)

    '
    ' Beschreibung: Gibt an, ob dieses Formular sich im nur-lesenden Modus befindet.
    '
    Protected m_isreadonly As Boolean
    '
    ' Beschreibung: Grund für den nur-lesenden Modus.
    '
    Protected m_isreadonlyreason As String = ""

    ''' <summary>
    ''' Applies the cursor to the form and recursively to every child control. Nothing is saved,
    ''' unlike CursorSet.
    ''' </summary>
    Public Sub SetCursor(ByVal csr As Cursor)
        SetCursor(Me, csr)
    End Sub

    Private Sub SetCursor(ByVal obj As Control, ByVal csr As Cursor)
        ' Controls whose type full name starts with this prefix are skipped together with their
        ' children. Failures from single controls are ignored so the rest of the tree still gets
        ' the cursor.
        If obj.GetType().FullName.ToLower().StartsWith("spicelogic") Then Exit Sub

        Try
            obj.Cursor = csr
        Catch ex As Exception

        End Try
        For Each c As Control In obj.Controls
            SetCursor(c, csr)
        Next
    End Sub

    ''' <summary>
    ''' Pushes the form's own current cursor, so CursorRestore sets that one cursor on every child,
    ''' not each child's earlier cursor.
    ''' </summary>
    Public Sub CursorSet(ByVal csr As Cursor)
        m_cursors.Push(Cursor)
        SetCursor(Me, csr)
    End Sub

    Public Sub CursorRestore()
        ' Restoring with an empty stack does nothing, so an extra restore call is harmless.
        If m_cursors.Count > 0 Then
            SetCursor(Me, m_cursors.Pop)
        End If
    End Sub


    ''' <summary>
    ''' Takes the low 16 bits of a mouse lParam as a signed x coordinate. Example: low word
    ''' &amp;HFFF6 gives &amp;H7FF6 with the sign bit set, and Or with &amp;HFFFF8000 yields -10.
    ''' Negative values occur on monitors left of the primary one.
    ''' </summary>
    Protected Function Get_X_lParam(ByVal lParam As Long) As Long
        Dim num As Long = lParam And &H7FFF
        If (lParam And &H8000) <> 0 Then
            num = num Or &HFFFF8000
        End If
        Return num
    End Function

    ''' <summary>
    ''' Takes the high 16 bits as a signed y coordinate. Example: high word &amp;H0064 gives 100,
    ''' and high word &amp;HFFF6 gives &amp;H7FF6 Or &amp;HFFFF8000 = -10.
    ''' </summary>
    Protected Function Get_Y_lParam(ByVal lParam As Long) As Long
        Dim num As Long = (lParam And &H7FFF0000) \ 65536
        If (lParam And &H80000000) <> 0 Then
            num = num Or &HFFFF8000
        End If
        Return num
    End Function


#Region " DWM Support Code "

    ''' <summary>
    ''' Called from the constructor before any style is set. A global appearance switch turns the
    ''' custom frame off. Otherwise DWM is queried on Windows 6.x or later, and only a reported
    ''' value of 1 enables the custom frame, title bar and gadgets.
    ''' </summary>
    Private Sub CheckDWMCompositionEnabled()

        If CERPAppearance.DisableAeroForOffice2016Windows Then
            m_dwmcompositionenabled = False
            Exit Sub
        End If

        ' Ermittelt, ob WDM aktiviert ist.
        If Environment.OSVersion.Version.Major >= 6 Then ' Windows 6 (Vista) minimum
            Dim iscompositionenabled As Integer = 0
            NativeMethods.DwmIsCompositionEnabled(iscompositionenabled)
            m_dwmcompositionenabled = iscompositionenabled = 1
        Else

            m_dwmcompositionenabled = False
        End If

        ' Sicherstellen; dass die Eigenschaft '_dwmcompositionenabled' auf den Wert FALSEesetzt wird, für'DesignTime'
        If DesignMode Then m_dwmcompositionenabled = False
    End Sub

    ''' <summary>
    ''' Acts only on a real change. Writing MaximizeBox lets the form reapply its window styles from
    ''' CreateParams, which reads m_usecomposite, and the original MaximizeBox value is put back
    ''' right away.
    ''' </summary>
    Protected Sub ToggleComposite(iscomposite As Boolean)
        If iscomposite <> m_usecomposite Then
            m_usecomposite = iscomposite
            ' Force an update of the window
            Dim m As Boolean = FindForm().MaximizeBox
            FindForm.MaximizeBox = True
            FindForm.MaximizeBox = m
        End If
    End Sub
#End Region

#Region " Control Box Gadget Support "

    ''' <summary>
    ''' Repaints all four title bar buttons after their position, size or colour changed.
    ''' </summary>
    Private Sub UpdateGadgets()
        GadgetClose.Invalidate()
        GadgetMaximize.Invalidate()
        GadgetMinimize.Invalidate()
        GadgetHelp.Invalidate()
    End Sub

    Private Sub GadgetMinimize_Click(sender As Object, e As EventArgs) Handles GadgetMinimize.Click
        ' Only the state changes here. Restore bounds are kept for the later SC_RESTORE or
        ' maximize toggle.
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub GadgetMaximized_Click(sender As Object, e As EventArgs) Handles GadgetMaximize.Click
        ' Leaving the maximized state first applies the stored restore bounds and then sets
        ' Normal, so the window returns to its last normal size rather than any size the maximize
        ' left behind.
        If WindowState = FormWindowState.Maximized Then
            Location = m_istorelocation
            Size = m_istoresize
            WindowState = FormWindowState.Normal
            m_windowstate_lastnotminimized = FormWindowState.Normal
        Else
            WindowState = FormWindowState.Maximized
            m_windowstate_lastnotminimized = FormWindowState.Maximized
        End If
    End Sub

    Private Sub GadgetClose_Click(sender As Object, e As EventArgs) Handles GadgetClose.Click
        Close()
    End Sub

    Private Sub GadgetHelp_Click(sender As Object, e As EventArgs) Handles GadgetHelp.Click
        If HelpContext.Trim.Length > 0 Then
            HelpSystem.ShowContextHelp(HelpContext)
        End If
    End Sub

    '
    ' Beschreibung: Positioniert die Titelleisten-Schaltflächen.
    '
    Protected Overridable Sub AdjustGadgets()
        ' Gadgets are laid out from the right edge leftwards, each one taking the remaining x.
        ' Example: width 800 and 46-pixel gadgets in the normal state give close at 753, maximize
        ' at 708, minimize at 662 and help at 616. When maximized with Left other than -4, close
        ' and the following gadgets shift 5 more pixels left.
        If m_dwmcompositionenabled Then
            Dim x As Integer = Width

            If ControlBox Then
                GadgetClose.Left = x - GadgetClose.Width - Padding.Right + Padding.Right - 1 - If(WindowState = FormWindowState.Maximized And Not Left = -4, 5, 0)
                GadgetClose.Show()
                x -= GadgetClose.Width
                x -= If(WindowState = FormWindowState.Maximized And Not Left = -4, 5, 0)
            Else
                GadgetClose.Hide()
            End If

            If MaximizeBox Then
                GadgetMaximize.Left = x - GadgetMaximize.Width
                GadgetMaximize.Show()
                x -= GadgetMaximize.Width
            Else
                GadgetMaximize.Hide()
            End If

            If MinimizeBox Then
                GadgetMinimize.Left = x - GadgetMinimize.Width
                GadgetMinimize.Show()
                x -= GadgetMinimize.Width
            Else
                GadgetMinimize.Hide()
            End If

            If HelpButton Then
                GadgetHelp.Left = x - GadgetHelp.Width
                x -= GadgetHelp.Width
                GadgetHelp.Show()
            Else
                GadgetHelp.Hide()
            End If

            ' Gadget backgrounds follow the title bar colour so they blend into the painted strip.
            GadgetClose.BackColor = TitleBarBackColor
            GadgetMinimize.BackColor = TitleBarBackColor
            GadgetMaximize.BackColor = TitleBarBackColor
            GadgetHelp.BackColor = TitleBarBackColor

            ' Vertical placement uses the same three cases as padding and painting: maximized with
            ' Left = -4 (top 4, height 27), other maximized (top 8, height unchanged) and normal
            ' (top 1, height 31).
            If WindowState = FormWindowState.Maximized Then
                If Left = -4 Then
                    GadgetClose.Top = 4
                    GadgetMaximize.Top = 4
                    GadgetMinimize.Top = 4
                    GadgetHelp.Top = 4
                    GadgetClose.Height = 27
                    GadgetMaximize.Height = 27
                    GadgetMinimize.Height = 27
                    GadgetHelp.Height = 27
                Else
                    GadgetClose.Top = 8
                    GadgetMaximize.Top = 8
                    GadgetMinimize.Top = 8
                    GadgetHelp.Top = 8
                End If
            Else
                GadgetClose.Top = 1
                GadgetMaximize.Top = 1
                GadgetMinimize.Top = 1
                GadgetHelp.Top = 1
                GadgetClose.Height = 31
                GadgetMaximize.Height = 31
                GadgetMinimize.Height = 31
                GadgetHelp.Height = 31
            End If
        Else
            ' Without composition the system frame supplies its own buttons, so all custom gadgets
            ' are hidden.
            GadgetClose.Hide()
            GadgetMaximize.Hide()
            GadgetMinimize.Hide()
            GadgetHelp.Hide()
        End If

        UpdateGadgets()
    End Sub

    ''' <summary>
    ''' Locking is delegated to a shared helper for all controls of the form. IsReadOnlyIgnore
    ''' leaves the controls editable even though IsReadOnly reports True.
    ''' </summary>
    Protected Overridable Sub SetUIReadOnly()
        If Not IsReadOnlyIgnore Then
            Util.SetControlsReadOnly(Me)
        End If
    End Sub


    ''' <summary>
    ''' The window must lie entirely within the full bounds (not the working area) of at least one
    ''' screen. Otherwise it moves to (50, 50) without changing its size.
    ''' </summary>
    Protected Sub EnsureVisible()
        ' Stellt sicher, dass sich das Fenster innerhalb einer der beiden Bildschirme befindet.
        Dim fits As Boolean = False
        For Each scr As Screen In Screen.AllScreens
            If scr.Bounds.Contains(Me.DesktopBounds) Then
                fits = True
            End If
        Next
        If Not fits Then Location = New Point(50, 50)
    End Sub

    ''' <summary>
    ''' Weighted brightness: the square root of 0.241·R² + 0.691·G² + 0.068·B², giving 0 to 255.
    ''' Example: (187,206,230) gives about 203, and a grey (113,113,113) gives 113, since the
    ''' weights sum to 1.
    ''' </summary>
    Protected Function PerceivedBrightness(c As Color) As Long
        Return CLng((Math.Sqrt(CInt(c.R) * c.R * 0.241 + CInt(c.G) * c.G * 0.691 + CInt(c.B) * c.B * 0.068)))
    End Function

#End Region


#Region "FOR DOING GOOD"
    ''' <summary>
    ''' Walks down the chain of ActiveControl through nested container controls to the innermost
    ''' focused control. A GridEX ends the walk because it reports itself as its own active control,
    ''' which would otherwise loop. Returns Nothing when no control is active.
    ''' </summary>
    Protected Function FindFocusedControl() As System.Windows.Forms.Control

        Dim container As ContainerControl = Me
        Dim ctl As Control = Nothing
        While container IsNot Nothing
            ctl = container.ActiveControl
            If TypeOf ctl Is GridEX Then
                ' GridEX returns itself as ActiveControl, stop iteration
                container = Nothing
            Else
                container = TryCast(ctl, ContainerControl)
            End If
        End While
        Return ctl

    End Function

#End Region

    ''' <summary>
    ''' Each new handle registers the form with the appearance system, and handle destruction
    ''' unregisters it, so recreated handles are registered again.
    ''' </summary>
    Private Sub CERPWindow_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        CERPAppearance.RegisterForm(Me)
    End Sub

    Private Sub CERPWindow_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        CERPAppearance.UnregisterForm(Me)
    End Sub


    '
    ' Beschreibung: Code für das Hit-Testing der Rahmen.
    '
    Private Function HitTestNCA(hwnd As IntPtr,
                                wparam As IntPtr,
                                lparam As IntPtr) As IntPtr
        ' Standard Win32 hit-test codes. Returning HTCLIENT leaves the point to the form's own
        ' controls, such as the gadgets.
        Dim HTCLIENT As Integer = 1
        Dim HTCAPTION As Integer = 2
        Dim HTLEFT As Integer = 10
        Dim HTRIGHT As Integer = 11
        Dim HTTOP As Integer = 12
        Dim HTTOPLEFT As Integer = 13
        Dim HTTOPRIGHT As Integer = 14
        Dim HTBOTTOM As Integer = 15
        Dim HTBOTTOMLEFT As Integer = 16
        Dim HTBOTTOMRIGHT As Integer = 17

        Dim frame As Integer
        ' Coordinates are screen coordinates taken from lParam, so every test rectangle is
        ' converted with RectangleToScreen. The client area spans the whole window, so Width and
        ' Height describe it.
        Dim mouse As New Point(Get_X_lParam(lparam.ToInt64()), Get_Y_lParam(lparam.ToInt64()))

        'order of tests   corners/sides/titlebar/client = it is important
        'corners    (sizing handle is bigger than resize borders.)
        If RectangleToScreen(New Rectangle(0, 0,
                                           m_dwmmargins.cxLeftWidth,
                                           m_dwmmargins.cxLeftWidth)).Contains(mouse) AndAlso
            WindowState = FormWindowState.Normal AndAlso
            FormBorderStyle = FormBorderStyle.Sizable Then

            ' Tests run corners first, then the top strip, the caption, the sides and the bottom;
            ' the first match wins. Resize codes are returned only for a sizable window in the
            ' normal state, so a maximized window gets just caption or client.
            frame = HTTOPLEFT


        ElseIf RectangleToScreen(New Rectangle(Width - m_dwmmargins.cxRightWidth,
                           0,
                           m_dwmmargins.cxRightWidth,
                           m_dwmmargins.cxRightWidth)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then

            frame = HTTOPRIGHT


        ElseIf RectangleToScreen(New Rectangle(0,
                           Height - m_dwmmargins.cyBottomHeight,
                           m_dwmmargins.cxLeftWidth,
                           m_dwmmargins.cyBottomHeight)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then

            frame = HTBOTTOMLEFT


        ElseIf RectangleToScreen(New Rectangle(Width - m_dwmmargins.cxRightWidth,
                           Height - m_dwmmargins.cyBottomHeight,
                           m_dwmmargins.cxRightWidth,
                           m_dwmmargins.cyBottomHeight)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then

            frame = HTBOTTOMRIGHT

            'sides
            ' The 4 pixels near the titlebar at top of form don't respond as HTCAPTION, just HTTOP
            ' Therefore the titlebar has HTTOP as well...
        ElseIf RectangleToScreen(New Rectangle(0,
                           0,
                           Width,
                           m_dwmmargins.cxLeftWidth + 4)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then

            ' With margins of 6 and 31, the top resize strip is 10 pixels high (left width plus
            ' 4). The caption zone spans y 6 to 37, so in the normal state only y 10 to 37 acts as
            ' caption.
            frame = HTTOP
            'titlebar (we allow the dwm theme frame to draw this)
            'which is why HTCAPTION in only returned when certain of the caption,
            'otherwise left at HTCLIENT, and then DefWndProc sorts it for us..
            'you can make it all HTCAPTION if you want to handle things yourself.
        ElseIf RectangleToScreen(New Rectangle(0,
                           m_dwmmargins.cxLeftWidth,
                           Width,
                           m_dwmmargins.cyTopHeight)).Contains(mouse) Then
            ' <-- caption
            frame = HTCAPTION

            'side frames
        ElseIf RectangleToScreen(New Rectangle(0,
                           0,
                           m_dwmmargins.cxLeftWidth,
                           Height)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then

            frame = HTLEFT


        ElseIf RectangleToScreen(New Rectangle(Width - m_dwmmargins.cxRightWidth,
                           0,
                           m_dwmmargins.cxRightWidth,
                           Height)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then

            frame = HTRIGHT


        ElseIf RectangleToScreen(New Rectangle(0,
                           Height - m_dwmmargins.cyBottomHeight,
                           Width,
                           m_dwmmargins.cyBottomHeight)).Contains(mouse) AndAlso
               WindowState = FormWindowState.Normal AndAlso
               FormBorderStyle = FormBorderStyle.Sizable Then
            'bottom resize frame
            frame = HTBOTTOM

            'rest of form   client
        Else
            ' Everything not matched falls through to client, including the gadget area on the
            ' right of the caption only if it lies outside the caption zone.
            frame = HTCLIENT
        End If

        'return what we've determined
        Return New IntPtr(frame)
    End Function
End Class

' A borderless splash form that centres itself on its screen, loads hidden off-screen at zero
' opacity, and then fades in once shown. Painting draws a two-tone separator near the bottom edge,
' the current status text below it, and an optional centred version line. Callers change the text
' through Status, which triggers a repaint. OnLoad must run before OnShown, because it stores the
' centred X position in m_cachedx, and the fade in OnShown moves the form back to that position. A
' left mouse press drags the form, and WndProc reshapes the nonclient area.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace CERP.LibControls
Partial Public Class CerpSplashScreen2016

    ''' <summary>
    ''' Sequential layout keeps the fields in their declared order when the structure is marshalled
    ''' to native code.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure MARGINS
        Public cxLeftWidth As Integer
        Public cxRightWidth As Integer
        Public cyTopHeight As Integer
        Public cyBottomHeight As Integer

        Public Sub New(Left As Integer, Right As Integer, Top As Integer, Bottom As Integer)
            cxLeftWidth = Left
            cxRightWidth = Right
            cyTopHeight = Top
            cyBottomHeight = Bottom
        End Sub 'New

    End Structure 'MARGINS

    Enum LoadingAnimations
        None
        Dots_Office2016
    End Enum

    ''' <summary>
    ''' Mirrors the native structure that lParam points to during WndProc's size calculation; only
    ''' rect0 is changed and written back.
    ''' </summary>
    Structure NCCALCSIZE_PARAMS
        Public rect0 As RECT
        Public rect1 As RECT
        Public rect2 As RECT
        Public lppos As IntPtr
    End Structure

    Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' Htcaption and WmNclbuttondown let DragMove make Windows treat a press as one on the title
    ''' bar; CS_DROPSHADOW is added to the class style when HasShadow is set.
    ''' </summary>
    Const Htcaption As Integer = 2
    Const WmNclbuttondown As Integer = &HA1
    Const CS_DROPSHADOW As Integer = &H20000
    ''' <summary>
    ''' Holds the centred Left value from OnLoad while the form is parked at -10000; the fade in
    ''' OnShown restores it.
    ''' </summary>
    Private m_cachedx As Integer = 0
    Protected m_status As String = "Die Anwendung wird gestartet..."
    Protected m_fontstatus As New Font("Segoe UI", 8, FontStyle.Bold)
    Protected m_fontversion As New Font("Segoe UI", 10, FontStyle.Bold)
    ''' <summary>
    ''' Y position of the version line in client pixels; it is only drawn while m_versiontext is
    ''' non-empty.
    ''' </summary>
    Protected m_versiontop As Integer = 200
    Protected m_versiontext As String = ""
    ''' <summary>
    ''' The dark and light colours are drawn on adjacent pixel rows to form the separator.
    ''' </summary>
    Protected m_linecolor1 As Color = SystemColors.ControlDark
    Protected m_linecolor2 As Color = SystemColors.Window

    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function ReleaseCapture() As Integer
    End Function

    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SendMessage(
        hWnd As HandleRef,
        msg As Integer,
        wParam As Integer,
        lParam As Integer
    ) As IntPtr
    End Function

#Region "Properties"
    ''' <summary>
    ''' Read when the window handle is created, so HasShadow must be set before then to add the drop
    ''' shadow.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            If HasShadow Then
                cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            End If
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Returning True lets the splash appear without taking activation from the current window.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Public Property HasShadow As Boolean = False

    Public Property LoadingAnimation As LoadingAnimations = LoadingAnimations.Dots_Office2016

#End Region

    ''' <summary>
    ''' In the designer only InitializeComponent runs, so no native calls or style changes happen
    ''' there.
    ''' </summary>
    Sub New()
        If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
            InitializeComponent()
            Return
        End If

        CheckAeroEnabled()

        ' All drawing goes through OnPaint into a double buffer, which avoids flicker while
        ' opacity changes; ResizeRedraw is needed because every drawn position depends on
        ' ClientSize.
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        DoubleBuffered = True

        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        If DesignMode Then Return

        ' The form shrinks by fixed amounts before centring, so the centring below uses the
        ' reduced size.
        Width -= 16
        Height -= 39

        TopMost = True
        'Position in Screenmitte
        Dim r = Screen.FromPoint(Location).WorkingArea
        ' Integer division centres the form in the working area; for example, Left 0, Width 1920
        ' and form width 500 give 0 + 1420 \ 2 = 710.
        Dim int_TargetX As Integer = r.Left + ((r.Width - Width) \ 2)
        Dim int_TargetY As Integer = r.Top + ((r.Height - Height) \ 2)
        Left = int_TargetX
        Top = int_TargetY
        ' The centred X is cached before the form moves off-screen, so OnShown can put it back.
        m_cachedx = Left
        Left = -10000
        Opacity = 0

        ' Extends the DWM frame one pixel into the client area on each side.
        Dim m As New Quavitix.CERP.LibSystem.NativeStructs.MARGINS(1, 1, 1, 1)
        Quavitix.CERP.LibSystem.NativeMethods.DwmExtendFrameIntoClientArea(Handle, m)

        BringToFront()

    End Sub


#Region "Status"
    ''' <summary>
    ''' Stores the text and invalidates the form, so the next paint shows it.
    ''' </summary>
    Public Sub Status(status As String)
        m_status = status
        Invalidate()
    End Sub

    ''' <summary>
    ''' Undoes the TopMost setting made in OnLoad.
    ''' </summary>
    Protected Sub ToBackground()
        TopMost = False
    End Sub
#End Region

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Sub DragMove()
        ' Releasing mouse capture first lets the sent caption button-down start the system move
        ' loop, as if the title bar had been dragged.
        ReleaseCapture()
        SendMessage(New HandleRef(Me, Handle), WmNclbuttondown, Htcaption, 0)
    End Sub

#Region "Window events"

    Private Sub Form1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            DragMove()
        End If
    End Sub

    ''' <summary>
    ''' Adds the sender's location to child-relative coordinates and raises the form's MouseDown;
    ''' for example, (5,3) on a control at (10,200) becomes (15,203), so a left press there also
    ''' drags the form.
    ''' </summary>
    Private Sub lblStatus_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim newX As Integer = e.X + CType(sender, Control).Location.X
        Dim newY As Integer = e.Y + CType(sender, Control).Location.Y
        Dim newEventArgs As New System.Windows.Forms.MouseEventArgs(
            e.Button, e.Clicks, newX, newY, e.Delta
        )
        Me.OnMouseDown(newEventArgs)
    End Sub

    Private Sub CheckAeroEnabled()
        Dim enabled As Integer = 0
        Quavitix.CERP.LibSystem.NativeMethods.DwmIsCompositionEnabled(enabled)
    End Sub

    ''' <summary>
    ''' &amp;H83 is WM_NCCALCSIZE. When wParam is 1, the proposed window rectangle is returned one
    ''' pixel taller at the bottom with a zero result, so no standard frame is reserved. All other
    ''' messages, and wParam 0, go to the base class.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If DesignMode Then
            MyBase.WndProc(m)
            Return
        End If

        Select Case m.Msg
            Case &H83
                If CInt(m.WParam) = 1 Then
                    Dim nccsp = DirectCast(
                        Marshal.PtrToStructure(
                            m.LParam, GetType(NCCALCSIZE_PARAMS)), NCCALCSIZE_PARAMS
                        )
                    nccsp.rect0.Top += 0
                    nccsp.rect0.Bottom += 1
                    nccsp.rect0.Left += 0
                    nccsp.rect0.Right -= 0
                    ' Only rect0 is written, and it sits at the start of the native structure, so
                    ' rect1, rect2 and lppos keep their values.
                    Marshal.StructureToPtr(nccsp.rect0, m.LParam, False)
                    m.Result = IntPtr.Zero
                Else
                    MyBase.WndProc(m)
                End If

                Return
        End Select

        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        If DesignMode Then Return

        ' A background thread waits 100 ms and then marshals the fade onto the UI thread, so the
        ' fade starts after Shown has finished. InvalidOperationException is swallowed in case the
        ' handle goes away between the Created check and Invoke. The fade sleeps on the UI thread,
        ' blocking it for a short time.
        Dim showThread As New Threading.Thread(Sub()
                                                   Threading.Thread.Sleep(100)
                                                   If Created Then
                                                       Try
                                                       Invoke(DirectCast(Sub()
                                                                             BeginInvoke(New Action(Sub()
                                                                                                        Refresh()

                                                                                                        Threading.Thread.Sleep(80)

                                                                                                        ' A tiny off-screen form is shown and focused, then
                                                                                                        ' focus returns to this form before the helper form
                                                                                                        ' is disposed.
                                                                                                        Using frm As New Form With {.ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .Left = -10000, .Width = 10, .Height = 10}
                                                                                                            frm.Show()

                                                                                                            frm.Focus()
                                                                                                            Me.Focus()
                                                                                                        End Using

                                                                                                        ' i takes the values 0.01, 0.11 and so on up to
                                                                                                        ' about 0.91, which is ten steps. Opacity first
                                                                                                        ' exceeds 0.2 at the third step, so the form stays
                                                                                                        ' off-screen for the first two. Update repaints only
                                                                                                        ' once it is back at m_cachedx.
                                                                                                        For i As Double = 0.01 To 1 Step 0.1
                                                                                                            Threading.Thread.Sleep(10)
                                                                                                            Opacity = i
                                                                                                            If Opacity > 0.2 AndAlso Not Left = m_cachedx Then
                                                                                                                Left = m_cachedx
                                                                                                            End If

                                                                                                            If Left = m_cachedx Then
                                                                                                                Update()
                                                                                                            End If
                                                                                                        Next i
                                                                                                        ' The loop ends below 1, so the final position and
                                                                                                        ' full opacity are set explicitly.
                                                                                                        Left = m_cachedx
                                                                                                        Opacity = 1

                                                                                                        Refresh()

                                                                                                    End Sub))
                                                                         End Sub, MethodInvoker))
                                                       Catch ex As InvalidOperationException
                                                       End Try
                                                   End If
                                               End Sub) With {.IsBackground = True, .Name = "DelayedFormShownCaller_" & Name}
        showThread.Start()


    End Sub


    ''' <summary>
    ''' The layout is measured up from the bottom. With a client height of 300, the separator lies
    ''' on rows 265 and 266, and the status text fills y 275 to 295, with 10-pixel side margins and
    ''' an ellipsis when it is too long.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        'Trennlinie
        Using penBlack As New Pen(m_linecolor1)
            e.Graphics.DrawLine(penBlack,
                New Point(10, ClientSize.Height - 25 - 10),
                New Point(ClientSize.Width - 10, ClientSize.Height - 25 - 10)
            )
        End Using
        Using penWhite As New Pen(m_linecolor2)
            e.Graphics.DrawLine(penWhite,
                New Point(10, ClientSize.Height - 25 - 10 + 1),
                New Point(ClientSize.Width - 10, ClientSize.Height - 25 - 10 + 1)
            )
        End Using

        'Begriffsnamen aufbauen
        Using sfStatus As New StringFormat
        sfStatus.Trimming = StringTrimming.EllipsisCharacter
        e.Graphics.DrawString(m_status, m_fontstatus, Brushes.White,
            New Rectangle(
                10,
                ClientSize.Height - 25,
                ClientSize.Width - 20,
                20
            ), sfStatus
        )
        End Using

        'Versionsinformation
        If Not m_versiontext.Length = 0 Then
            Using sfVersion As New StringFormat
            sfVersion.Alignment = StringAlignment.Center

            e.Graphics.DrawString(m_versiontext, m_fontversion, Brushes.White,
                New Rectangle(10, m_versiontop, ClientSize.Width - 20, 20), sfVersion
            )
            End Using
        End If

    End Sub

#End Region

End Class
End Namespace

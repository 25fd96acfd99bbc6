' Hosts a Chromium browser inside a user control with a navigation bar, an address box and a cover
' panel that hides the page while it is being shown or hidden. Initialize must run once before any
' navigation, because it creates the browser, docks it, wires address and download events and then
' sets the initialized flag. CurrentURL is stored only in the address box, and the browser is told
' to load it once initialized. ShowControl and HideControl share a request counter so that a late
' delayed hide cannot undo a newer show.
Imports CefSharp
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class CERPBrowserCef
    Private chromeBrowser As WinForms.ChromiumWebBrowser

    Private m_isinitialized As Boolean = False
    Private m_coverColor As Color = SystemColors.Window
    ''' <summary>
    ''' Incremented by each show or hide request; a pending hide only acts if no newer request
    ''' arrived.
    ''' </summary>
    Private m_visibilityRequest As Integer = 0

    Public Event DownloadCompleted(tf As TempFile)


    Public Property HomeURL As String = "https://www.google.de"

    Public Property CurrentURL As String
        Get
            Return txtUrl.Text
        End Get
        Set(value As String)
            txtUrl.Text = value
            If m_isinitialized Then
                chromeBrowser.Load(value)
            End If
        End Set
    End Property


    Public Overloads Property BackColor As Color
        Get
            Return PanelNavBar.BackColor
        End Get
        Set(value As Color)
            PanelNavBar.BackColor = value
        End Set
    End Property

    Public Property CoverColor As Color
        Get
            Return m_coverColor
        End Get
        Set(value As Color)
            m_coverColor = value
        End Set
    End Property
    Public Property EnableUrlEdit As Boolean = True

    ''' <summary>
    ''' Any style other than None maps to a width of 1, so Fixed3D reads back as FixedSingle.
    ''' </summary>
    Public Property BorderStyle As BorderStyle
        Get
            If (PanelContainer.EnhancedBorderWidth > 0) Then
                Return System.Windows.Forms.BorderStyle.FixedSingle
            Else
                Return System.Windows.Forms.BorderStyle.None
            End If
        End Get
        Set(value As BorderStyle)
            Select Case value
                Case System.Windows.Forms.BorderStyle.None
                    PanelContainer.EnhancedBorderWidth = 0
                Case Else
                    PanelContainer.EnhancedBorderWidth = 1
            End Select
        End Set
    End Property
    Public Sub Initialize()

        If Not m_isinitialized Then
            Cover()
            ' An empty address box falls back to HomeURL so the browser always starts with an
            ' address.
            If (CurrentURL.Length = 0) Then
                CurrentURL = HomeURL
            End If
            chromeBrowser = New WinForms.ChromiumWebBrowser(CurrentURL)

            PanelBrowser.Controls.Add(chromeBrowser)
            chromeBrowser.Dock = DockStyle.Fill
            chromeBrowser.BringToFront()

            AddHandler chromeBrowser.AddressChanged, AddressOf AddressChangedHandler

            Dim dlh = New BrowserCefDownloadHandler_Temp

            AddHandler dlh.DownloadCompleted, AddressOf DownloadCompletedHandler
            chromeBrowser.DownloadHandler = dlh
            ' Applied here, so changing EnableUrlEdit after initialization has no effect on the
            ' box.
            txtUrl.ReadOnly = Not EnableUrlEdit
            m_isinitialized = True

        End If
    End Sub

    Public Sub ShowControl()
        m_visibilityRequest += 1
        Me.Show()
        Dim t As Threading.Thread
        ' The Uncover call waits 500 ms on a worker thread, then is marshalled back to the UI
        ' thread with Invoke.
        t = New Threading.Thread(Sub()
                                     Threading.Thread.Sleep(500) 'wait until control is loaded!
                                     Try
                                         Me.Invoke(Sub()
                                                       Uncover()
                                                   End Sub)
                                     Catch ex As Exception

                                     End Try

                                 End Sub)
        t.Start()
    End Sub
    Public Sub HideControl()
        Cover()
        m_visibilityRequest += 1
        ' Captures this request's number, e.g. a hide sets the counter to 3, and a show within 200
        ' ms makes it 4, so the delayed check sees 3 ≠ 4 and skips Hide.
        Dim request As Integer = m_visibilityRequest
        Dim t As Threading.Thread
        t = New Threading.Thread(Sub()
                                     Threading.Thread.Sleep(200)
                                     Try
                                         Me.Invoke(Sub()
                                                       If request = m_visibilityRequest Then
                                                           Me.Hide()
                                                       End If
                                                   End Sub)
                                     Catch ex As Exception

                                     End Try

                                 End Sub)
        t.Start()
    End Sub

    Private Sub AddressChangedHandler(sender As Object, e As AddressChangedEventArgs)
        ' AddressChanged can arrive off the UI thread, so the address box is updated through
        ' Invoke.
        Me.Invoke(Sub()
                      txtUrl.Text = chromeBrowser.Address
                  End Sub)
    End Sub

    Private Sub txtUrl_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUrl.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Back, Forward, Reload and Enter all use chromeBrowser directly and therefore depend
            ' on Initialize having run.
            chromeBrowser.Load(CurrentURL)
        End If
    End Sub

    Private Sub picHome_Click(sender As Object, e As EventArgs) Handles picHome.Click
        CurrentURL = HomeURL
    End Sub


    Private Sub picBack_Click(sender As Object, e As EventArgs) Handles picBack.Click
        chromeBrowser.Back()
    End Sub

    Private Sub picForward_Click(sender As Object, e As EventArgs) Handles picForward.Click
        chromeBrowser.Forward()
    End Sub

    Private Sub picReload_Click(sender As Object, e As EventArgs) Handles picReload.Click
        chromeBrowser.Reload()
    End Sub


    Sub Cover()
        PanelCover.BackColor = m_coverColor
        ' The oversized panel covers the whole control regardless of its actual size.
        PanelCover.Size = New Size(20000, 10000)
        PanelCover.Show()
        Me.Refresh()
    End Sub

    Sub Uncover()
        ' The cover's color is set to the nav bar color when it is hidden, and Cover restores
        ' CoverColor the next time.
        PanelCover.BackColor = PanelNavBar.BackColor
        PanelCover.Hide()
        Me.Refresh()
    End Sub
    Sub LoadHTML(html As String)
        chromeBrowser.LoadHtml(html, False)
    End Sub

    Private Sub DownloadCompletedHandler(tf As TempFile)
        ' When nobody handles the event, the temp file is disposed here, so it does not stay
        ' behind unowned.
        If DownloadCompletedEvent IsNot Nothing Then
            RaiseEvent DownloadCompleted(tf)
        Else
            tf.Dispose()
        End If
    End Sub
End Class
End Namespace

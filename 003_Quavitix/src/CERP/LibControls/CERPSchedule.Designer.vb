Namespace CERP.LibControls
Partial Class CERPSchedule
    Inherits Janus.Windows.Schedule.Schedule

    Friend WithEvents Tip As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents TimerTooltip As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me.TimerTooltip Is Nothing Then Me.TimerTooltip.Stop()
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Tip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.TimerTooltip = New System.Windows.Forms.Timer(Me.components)
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tip
        '
        Me.Tip.AutoPopDelay = 120000
        Me.Tip.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tip.FooterFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tip.HeaderFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tip.ImageList = Nothing
        '
        'CERPSchedule
        '
        Me.DayFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstDayOfWeek = Janus.Windows.Schedule.ScheduleDayOfWeek.Monday
        Me.FirstVisibleTime = System.TimeSpan.Parse("07:00:00")
        Me.FromText = ""
        Me.MonthFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewAppointmentText = "Klicken, um neuen Termin zu erstellen"
        Me.NextAppointmentText = "Nächster Termin"
        Me.OfficeScrollBarStyle = Janus.Windows.Schedule.OfficeScrollBarStyle.Luna
        Me.PreviousAppointmentText = "Vorheriger Termin"
        Me.RowHeight = 25
        Me.TimeFormat = Janus.Windows.Schedule.TimeFormat.TwentyFourHours
        Me.TimeNavigatorFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TimeNavigatorFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.ToText = ""
        Me.VerticalScrollPosition = 16
        Me.VisualStyle = Janus.Windows.Schedule.VisualStyle.Windows7
        Me.WeekFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace

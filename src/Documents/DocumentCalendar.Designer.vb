Namespace Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentCalendar
    Inherits Valmelor.Documents.Document

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MonthCalendar = New Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle
        Me.UCI = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.UCL = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.DayCalendar = New Infragistics.Win.UltraWinSchedule.UltraDayView
        Me.WeekCalendar = New Infragistics.Win.UltraWinSchedule.UltraWeekView
        Me.USPD = New Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument(Me.components)
        CType(Me.MonthCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DayCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WeekCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MonthCalendar
        '
        Me.MonthCalendar.AutoAppointmentDialog = False
        Me.MonthCalendar.CalendarInfo = Me.UCI
        Me.MonthCalendar.CalendarLook = Me.UCL
        Me.MonthCalendar.Location = New System.Drawing.Point(0, 0)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.Size = New System.Drawing.Size(280, 238)
        Me.MonthCalendar.TabIndex = 1
        Me.MonthCalendar.TimeDisplayStyle = Infragistics.Win.UltraWinSchedule.TimeDisplayStyleEnum.StartTime
        Me.MonthCalendar.WeekendDisplayStyle = Infragistics.Win.UltraWinSchedule.WeekendDisplayStyleEnum.Compressed
        '
        'UCI
        '
        Me.UCI.AppointmentActionsEnabled = False
        '
        'UCL
        '
        Me.UCL.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.Office2007
        '
        'DayCalendar
        '
        Me.DayCalendar.AutoAppointmentDialog = False
        Me.DayCalendar.CalendarInfo = Me.UCI
        Me.DayCalendar.CalendarLook = Me.UCL
        Me.DayCalendar.Location = New System.Drawing.Point(286, 3)
        Me.DayCalendar.Name = "DayCalendar"
        Me.DayCalendar.Size = New System.Drawing.Size(254, 265)
        Me.DayCalendar.TabIndex = 2
        '
        'WeekCalendar
        '
        Me.WeekCalendar.AutoAppointmentDialog = False
        Me.WeekCalendar.CalendarInfo = Me.UCI
        Me.WeekCalendar.CalendarLook = Me.UCL
        Me.WeekCalendar.Location = New System.Drawing.Point(45, 256)
        Me.WeekCalendar.Name = "WeekCalendar"
        Me.WeekCalendar.Size = New System.Drawing.Size(234, 218)
        Me.WeekCalendar.TabIndex = 3
        '
        'USPD
        '
        Me.USPD.CalendarInfo = Me.UCI
        Me.USPD.CalendarLook = Me.UCL
        Me.USPD.TemplateDayView = Me.DayCalendar
        Me.USPD.TemplateMonthViewSingle = Me.MonthCalendar
        Me.USPD.TemplateWeekView = Me.WeekCalendar
        '
        'DocumentCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WeekCalendar)
        Me.Controls.Add(Me.DayCalendar)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Name = "DocumentCalendar"
        Me.Size = New System.Drawing.Size(543, 475)
        CType(Me.MonthCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DayCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WeekCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MonthCalendar As Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle
    Friend WithEvents UCI As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents UCL As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents DayCalendar As Infragistics.Win.UltraWinSchedule.UltraDayView
    Friend WithEvents WeekCalendar As Infragistics.Win.UltraWinSchedule.UltraWeekView
    Friend WithEvents USPD As Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument

End Class
End Namespace

Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim CalendarHighlightRange1 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange
        Dim CalendarHighlightRange2 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange
        Dim CalendarHighlightRange3 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange
        Dim CalendarHighlightRange4 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange
        Dim CalendarHighlightRange5 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange
        Me.MonthView = New System.Windows.Forms.Calendar.MonthView
        Me.CalendarControl = New System.Windows.Forms.Calendar.Calendar
        Me.SuspendLayout()
        '
        'MonthView
        '
        Me.MonthView.ArrowsColor = System.Drawing.SystemColors.Window
        Me.MonthView.ArrowsSelectedColor = System.Drawing.Color.Gold
        Me.MonthView.DayBackgroundColor = System.Drawing.Color.Empty
        Me.MonthView.DayGrayedText = System.Drawing.SystemColors.GrayText
        Me.MonthView.DaySelectedBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.MonthView.DaySelectedColor = System.Drawing.SystemColors.WindowText
        Me.MonthView.DaySelectedTextColor = System.Drawing.SystemColors.HighlightText
        Me.MonthView.ItemPadding = New System.Windows.Forms.Padding(2)
        Me.MonthView.Location = New System.Drawing.Point(12, 12)
        Me.MonthView.MonthTitleColor = System.Drawing.SystemColors.ActiveCaption
        Me.MonthView.MonthTitleColorInactive = System.Drawing.SystemColors.InactiveCaption
        Me.MonthView.MonthTitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.MonthView.MonthTitleTextColorInactive = System.Drawing.SystemColors.InactiveCaptionText
        Me.MonthView.Name = "MonthView1"
        Me.MonthView.Size = New System.Drawing.Size(223, 155)
        Me.MonthView.TabIndex = 0
        Me.MonthView.Text = "MonthView1"
        Me.MonthView.TodayBorderColor = System.Drawing.Color.Maroon
        '
        'CalendarControl
        '
        Me.CalendarControl.Font = New System.Drawing.Font("Tahoma", 9.0!)
        CalendarHighlightRange1.DayOfWeek = System.DayOfWeek.Monday
        CalendarHighlightRange1.EndTime = System.TimeSpan.Parse("23:59:59")
        CalendarHighlightRange1.StartTime = System.TimeSpan.Parse("00:00:00")
        CalendarHighlightRange2.DayOfWeek = System.DayOfWeek.Tuesday
        CalendarHighlightRange2.EndTime = System.TimeSpan.Parse("23:59:59")
        CalendarHighlightRange2.StartTime = System.TimeSpan.Parse("00:00:00")
        CalendarHighlightRange3.DayOfWeek = System.DayOfWeek.Wednesday
        CalendarHighlightRange3.EndTime = System.TimeSpan.Parse("23:59:59")
        CalendarHighlightRange3.StartTime = System.TimeSpan.Parse("00:00:00")
        CalendarHighlightRange4.DayOfWeek = System.DayOfWeek.Thursday
        CalendarHighlightRange4.EndTime = System.TimeSpan.Parse("23:59:59")
        CalendarHighlightRange4.StartTime = System.TimeSpan.Parse("00:00:00")
        CalendarHighlightRange5.DayOfWeek = System.DayOfWeek.Friday
        CalendarHighlightRange5.EndTime = System.TimeSpan.Parse("23:59:59")
        CalendarHighlightRange5.StartTime = System.TimeSpan.Parse("00:00:00")
        Me.CalendarControl.HighlightRanges = New System.Windows.Forms.Calendar.CalendarHighlightRange() {CalendarHighlightRange1, CalendarHighlightRange2, CalendarHighlightRange3, CalendarHighlightRange4, CalendarHighlightRange5}
        Me.CalendarControl.Location = New System.Drawing.Point(12, 173)
        Me.CalendarControl.Name = "Calendar1"
        Me.CalendarControl.Size = New System.Drawing.Size(773, 377)
        Me.CalendarControl.TabIndex = 1
        Me.CalendarControl.Text = "Calendar1"
        '
        'CalendarForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.CalendarControl)
        Me.Controls.Add(Me.MonthView)
        Me.Name = "CalendarForm"
        Me.Text = "CalendarForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MonthView As System.Windows.Forms.Calendar.MonthView
    Friend WithEvents CalendarControl As System.Windows.Forms.Calendar.Calendar

End Class
End Namespace

Imports System.Windows.Forms
Imports Microsoft.Win32
Imports OblaTia.OblaTia
Imports Xunit

Public Class MainWindowTests
    <Fact>
    Public Sub StartLoadsTheSettingsThenTheRefusedLicenceClosesTheWindow()
        Dim dir As String = NewSharedDirectory()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\OblaTia\RegKey")
            key.SetValue("frmOblaTia_Left", "40")
            key.SetValue("frmOblaTia_Top", "30")
        End Using
        Dim main As frmOblaTia = NewMainWindow()
        Using closer As New DialogCloser(main)
            main.Show()
            Assert.Equal(dir, main.MyCompanySettings.SharedDirectory)
            Assert.Equal(New Drawing.Point(40, 30), main.Location)
            Assert.Equal(7, main.ReminderCombo.Items.Count)
            Assert.True(main.DialogCombo.Items.Count > 0)
            ' The licence dialog came up, and after it the window closed.
            Assert.Contains(closer.Seen, Function(s) s.Contains("OblaTia is not currently licensed"))
            Application.DoEvents()
        End Using
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub SelectingDaysInTheMonthViewSetsTheCalendarRange()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewMainWindow()
        main.MyUserSettings = App.SetupHelper.LoadUserSetup()
        main.MyCompanySettings = App.SetupHelper.LoadCompanySetup(main.MyUserSettings)
        Dim first As Date = Date.Today.AddDays(3), last As Date = Date.Today.AddDays(5)
        main.CalendarView.SelectionEnd = last
        main.CalendarView.SelectionStart = first
        Assert.Equal(first, main.MainCalendar.ViewStart)
        Assert.Equal(last, main.MainCalendar.ViewEnd)
    End Sub

    <Fact>
    Public Sub EmbeddedExpressionsAreEvaluated()
        Assert.Equal("Due 3 days", App.SetupHelper.EvaluateEmbeddedExpression("Due [[1+2]] days"))
        Assert.Equal("no expression", App.SetupHelper.EvaluateEmbeddedExpression("no expression"))
    End Sub
End Class

Imports System.Windows.Forms
Imports Microsoft.Win32
Imports OblaTia.OblaTia
Imports Xunit

Public Class MainWindowTests
    <Fact>
    Public Sub StartLoadsTheSettingsThenOpensTheLicenceDialog()
        Dim dir As String = NewSharedDirectory()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & Application.ProductName & "\RegKey")
            key.SetValue("frmOblaTia_Left", "40")
            key.SetValue("frmOblaTia_Top", "30")
        End Using
        Dim main As frmOblaTia = NewMainWindow()
        Using closer As New DialogCloser(main)
            main.Show()
            Assert.Equal(dir, main.MyCompanySettings.SharedDirectory)
            Assert.Equal(New Drawing.Point(40, 30), main.Location)
            Assert.Equal(7, main.FirstDayOfWeekCombo.Items.Count)
            Assert.True(main.NewItemColorCombo.Items.Count > 0)
            ' The licence dialog came up. While it was open, the first load of closings stopped at
            ' the hidden time strings, and Mono's handler of that exception closed the window.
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
    Public Sub ClosingsInTheViewArePlacedOnTheCalendar()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        NewClosing(main)
        main.CalendarView.SelectionStart = Date.Today.AddDays(-1)
        Dim placed As System.Windows.Forms.Calendar.CalendarItem = Assert.Single(main.MainCalendar.Items)
        Assert.Equal("F-100 closing", placed.Text)
        Assert.Equal(Drawing.Color.Orange, placed.BackgroundColor)
        main.CalendarView.SelectionStart = Date.Today.AddDays(2)
        Assert.Empty(main.MainCalendar.Items)
    End Sub

    <Fact>
    Public Sub SelectingAnItemFillsTheDetailBoxes()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        Dim closing As MySoftProData = NewClosing(main)
        closing.LoanOfcr = "Olly Officer"
        closing.LoanPrcr = "Pat Processor"
        main.PlaceItems()
        Raise(main.MainCalendar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 120, 0))
        Assert.Equal("Bea Buyer", main.BuyerNameBox.Text)
        Assert.Equal("Olly Officer", main.LoanOfficerBox.Text)
        Assert.Equal("Pat Processor", main.LoanProcessorBox.Text)
        Assert.Equal("Sam Seller", main.SellerBox.Text)
        Assert.Equal("F-100", main.FirmFileBox.Text)
        Assert.Equal("F-100 closing", main.HighlightedItemBox.Text)
        Assert.Null(main.EventGrid.DataSource)
    End Sub

    <Fact>
    Public Sub OffsetButtonsMoveTheCalendarHoursAndKeepThemForTheUser()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        main.MainCalendar.TimeUnitsOffset = -5
        Raise(main.IncreaseOffsetButton, "OnClick", EventArgs.Empty)
        Assert.Equal(-4, main.MainCalendar.TimeUnitsOffset)
        Assert.Equal(4, main.ScrollBar.Value)
        Raise(main.DecreaseOffsetButton, "OnClick", EventArgs.Empty)
        Raise(main.DecreaseOffsetButton, "OnClick", EventArgs.Empty)
        Assert.Equal(-6, main.MainCalendar.TimeUnitsOffset)
        Assert.Equal("-6", main.MyUserSettings.TimeOffset)
        main.MainCalendar.TimeUnitsOffset = 0
        Raise(main.IncreaseOffsetButton, "OnClick", EventArgs.Empty)
        Assert.Equal(0, main.MainCalendar.TimeUnitsOffset)

        ' A calendar scrolled past the bar's range leaves the bar where it is.
        main.MainCalendar.TimeUnitsOffset = -(main.ScrollBar.Maximum + 8)
        Raise(main.MainCalendar, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 0))
        Assert.Equal(0, main.ScrollBar.Value)
    End Sub

    <Fact>
    Public Sub AFailedLoadOfLaterClosingsIsShown()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        main.MySpDataEndDate = CInt(Date.Today.ToString("yyyyMMdd"))
        Using closer As New DialogCloser(main)
            ' Here the closings cannot be loaded, so scrolling past the loaded days fails.
            main.CalendarCheckForMoreData(Date.Today, Date.Today, Date.Today, Date.Today.AddDays(3))
            Assert.NotEmpty(closer.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub StatusListsMoveStatusesAndSavingKeepsTheIgnoredOnes()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        main.NoMatchListBox.Add("Pending")
        main.MatchListBox.DataSource = New List(Of String) From {"CLOSED", "SCHEDULED"}
        main.GetType().GetProperty("NoMatchItems", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(main, main.MatchListBox.DataSource)
        main.MatchListBox.SelectedItem = "CLOSED"
        Raise(main.MatchListBox, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"SCHEDULED"}, main.MatchListBox.Items.Cast(Of String)())
        Assert.Equal({"Pending", "CLOSED"}, main.UnmatchedListBox.Items.Cast(Of String)())

        main.UnmatchedListBox.SelectedItem = "Pending"
        Raise(main.UnmatchedListBox, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"CLOSED"}, main.NoMatchListBox)

        main.MyUserSettings.WorkWeekStart = "Tuesday"
        Raise(main.SaveSettingsButton, "OnClick", EventArgs.Empty)
        Dim saved As Global.OblaTia.UserSetup = App.SetupHelper.LoadUserSetup()
        Assert.Equal("Tuesday", saved.WorkWeekStart)
        Assert.Equal({"CLOSED"}, saved.NoMatchList)
        Assert.True(main.NoticeTimer.Enabled)
    End Sub

    <Fact>
    Public Sub EmbeddedExpressionsAreEvaluated()
        Assert.Equal("Due 3 days", App.SetupHelper.EvaluateEmbeddedExpression("Due [[1+2]] days"))
        Assert.Equal("no expression", App.SetupHelper.EvaluateEmbeddedExpression("no expression"))
    End Sub
End Class

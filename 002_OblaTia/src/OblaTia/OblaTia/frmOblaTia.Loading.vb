' Loads and refreshes a scheduling calendar form. Load reads the user and company setup, fills the
' settings controls with company values and then lets non-empty user values override them, binds
' the template and status lists, and checks the license. The heavy data load waits for the
' StartupTimer's first tick, which fetches ProForm records for a window around now into the
' MySpData cache, adds the calendar entries linked to them by FirmFile, then calls PlaceItems.
' MySpDataStartDate and MySpDataEndDate record the cached span: CalendarCheckForMoreData extends
' it one side at a time, and RefreshIntervalTimer_Tick clears and reloads the whole span. Option
' Compare Text makes every string comparison here ignore case, including the Select Case on the
' selection mode.
Option Compare Text

Imports App
Imports System.Windows.Forms.Calendar


Namespace OblaTia.OblaTia
Partial Public Class frmOblaTia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: combo data sources and defaults first, then company values, then user
    ''' overrides through ApplyUserSettings, then the selection mode that depends on them, then the
    ''' license check. The data load is left to StartupTimer so the form can appear before the slow
    ''' queries run.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadingLabel.Visible = False
        PopulateComboBoxes()
        Me.ScrollBar.Minimum = 0
        ' The scroll bar spans 0 to 32 and starts at 16, the midpoint of that range.
        Me.ScrollBar.Maximum = 32
        Me.ScrollBar.Value = 16

        ' The company setup is loaded with the user setup as its argument, so the user setup must
        ' be read first.
        MyUserSettings = SetupHelper.LoadUserSetup
        MyCompanySettings = SetupHelper.LoadCompanySetup(MyUserSettings)
        ' The ProForm database the company set up is the settings file the user provides.
        SetupHelper.SettingsFilePath = MyCompanySettings.ProFormDatabaseName
        Me.MyCustomDisplay = MyCompanySettings.CustomDisplay

        SetupHelper.RestoreWindowState(Me)

        ' Builds the override value by wrapping the company's SharedDirectory between two
        ' string-table pieces.
        SettingsAccessor.Settings.SetUserOverride(StringTable.B(17330), StringTable.B(199) & MyCompanySettings.SharedDirectory & StringTable.B(17377))
        '***** Setup TemplateView
        Me.EmailTemplateCombo.DataSource = Nothing
        Dim MessagesData As New MessagesBLL
        ' Each template combo is bound to its own GetAll result. If one list object were bound to
        ' both, the form's shared BindingContext would give them one currency manager, and
        ' selecting in one combo would move the other.
        Dim MyMessages As MyMessagesCollection = MessagesData.GetAll
        Dim MyMessages2 As MyMessagesCollection = MessagesData.GetAll
        Me.EmailTemplateCombo.DataSource = MyMessages
        Me.EmailTemplateCombo.DisplayMember = StringTable.B(9819)
        Me.AppointmentTemplateCombo.DataSource = MyMessages2
        Me.AppointmentTemplateCombo.DisplayMember = StringTable.B(9819)

        '-----scrollcontrol-----\\
        MainCalendar.VerticalScroll.Visible = False
        MainCalendar.AllowDelete = False
        '-----end scrollcontrol-----\\

        Me.CalendarView.ArrowsSelectedColor = Color.Blue
        Me.CalendarView.DaySelectedBackgroundColor = System.Drawing.Color.LightBlue
        Me.CalendarView.TodayBorderColor = System.Drawing.Color.Green
        'Make sure focus is on the CalendarView.
        Me.CalendarView.Select()
        ' Make sure the colors are visible.
        Me.CalendarView.DaySelectedTextColor = Me.CalendarView.ForeColor

        With MyCompanySettings
            'Setup Defaults
            If Not .FileAttachPath Is Nothing Then
                Me.FileAttachPathBox.Text = .FileAttachPath
            End If
            If Not .ProformPath Is Nothing Then
                Me.ProformPathBox.Text = .ProformPath
            End If
            If Not .NewItemColor Is Nothing Then
                NewItemColorCombo.Text = .NewItemColor
            End If


            Dim ES As EmailSetup = .EmailSetupCompany
            If MyCompanySettings.EmailSetupCompany IsNot Nothing Then
                With ES
                    If Not .SmtpFromAddress Is Nothing Then
                        SmtpFromAddressBox.Text = .SmtpFromAddress
                    End If
                    If Not .SmtpFromName Is Nothing Then
                        SmtpFromNameBox.Text = .SmtpFromName
                    End If
                    ' SSL is only ever switched on here and never cleared, so the checkbox keeps
                    ' its designer state when the company value is False.
                    If .SmtpIsSSL = True Then
                        SmtpSslCheckBox.Checked = True
                    End If
                    If Not .SmtpPassword Is Nothing Then
                        SmtpPasswordBox.Text = .SmtpPassword
                    End If
                    If Not .SmtpPort Is Nothing Then
                        SmtpPortBox.Text = .SmtpPort
                    End If
                    If Not .SmtpServer Is Nothing Then
                        SmtpServerBox.Text = .SmtpServer
                    End If
                    If Not .SmtpUser Is Nothing Then
                        SmtpUserBox.Text = .SmtpUser
                    End If
                End With
            End If
        End With

        ' Runs after the company values so that any non-empty user value replaces the company
        ' value already placed in the same control.
        ApplyUserSettings()
        Me.LoadingLabel.Visible = True

        ' RefreshCalendarData turns the timer off on its first tick, so this triggers exactly one
        ' deferred load.
        Me.StartupTimer.Enabled = True

        With CalendarView
            ' Default selection of today alone. The Select Case below then replaces it according
            ' to the selection mode.
            .SelectionStart = Today.Date
            .SelectionEnd = Today.Date
        End With

        ' SelectionModeCombo holds the selection mode set by ApplyUserSettings, so this must run after
        ' it.
        Select Case SelectionModeCombo.Text
            Case StringTable.B(17513) 'Today
                With CalendarView
                    .SelectionStart = Today.Date
                    .SelectionEnd = Today.Date
                End With
            ' AddDays(4) gives a five-day span that counts today as the first day.
            Case StringTable.B(17520) 'Next 5 Days
                With CalendarView
                    .SelectionStart = Today.Date
                    .SelectionEnd = Today.Date.AddDays(4)
                End With
            Case StringTable.B(17533) 'Current Week
                SelectWeekOfDay(Today.DayOfWeek)

            Case StringTable.B(17550) 'Remaining Week
                ' DayOfWeek counts from Sunday as 0. On a Wednesday (3) the end becomes today plus
                ' 3, the Saturday of the same week; on a Saturday (6) start and end are both
                ' today.
                Dim mydow As Integer = Today.DayOfWeek

                With CalendarView
                    .SelectionEnd = Today.Date.AddDays(6 - mydow)
                    .SelectionStart = Today.Date
                End With
            ' Any text matching none of the cases, such as the Manual default set in
            ' PopulateComboBoxes, keeps a single-day selection of today.
            Case Else
                With CalendarView
                    .SelectionStart = Today.Date
                    .SelectionEnd = Today.Date
                End With
        End Select
        Me.RestartLabel.Visible = False

        '**** Initialize the NoMatchListBox box
        Dim R As New SettlementStatusClass
        ' The user's list replaces the company's entirely; the two are never merged.
        Dim UserListUsed As Boolean = False
        '*** Check the User then the Company settings
        If MyUserSettings.NoMatchList.Count > 0 AndAlso MyUserSettings.NoMatchList(0) > "" Then
            For Each Item In MyUserSettings.NoMatchList
                'Fix the blank lines issue **** :
                If Item > "" Then
                    NoMatchListBox.Add(Item.ToString)
                End If
            Next
            UserListUsed = True
        End If

        If UserListUsed = False Then
            For Each Item In MyCompanySettings.NoMatchList
                NoMatchListBox.Add(Item.ToString)
            Next
        End If


        'filter the listbox for what isn't there
        NoMatchItems = R(NoMatchListBox)
        '***** Initialize the Ignore fieldcombo box
        Me.MatchListBox.DataSource = NoMatchItems

        ' UnmatchedListBox is bound to the same NoMatchListBox list that LoadProFormDataRange
        ' passes as ExcludedList, so changing the ignored statuses changes what later date-range
        ' loads exclude.
        Me.UnmatchedListBox.DataSource = NoMatchListBox

        ' When Main returns True, the license object and serial number it may have updated are
        ' copied back to the form and the company settings. When it fails and IsGetOne is False, a
        ' message is shown and the form closes from inside its own Load.
        With Me.LicenseOblaTia
            .SerialNumber = MyCompanySettings.SerialNumber
            .MyLicense = Me.MyLicense
            If .Main = True Then
                Me.MyLicense = .MyLicense
                MyCompanySettings.SerialNumber = .SerialNumber
                Me.HighlightedItemBox.Text = .Results

                If .IsEvalMode = True Then
                    Me.EvalModeLabel.Visible = .IsEvalMode
                    ' Subtraction binds tighter than &, so the remaining days are worked out
                    ' before the text is joined. With TrialDays 30 and DaysUsed 12, the number 18
                    ' is placed between the two string-table pieces.
                    Me.HighlightedItemBox.Text = StringTable.B(17559) & MyLicense.TrialDays - MyLicense.DaysUsed & StringTable.B(17598)
                    Me.HighlightedItemBox.Text += StringTable.B(17637)
                    Me.HighlightedItemBox.Text += StringTable.B(17720)
                    Me.HighlightedItemBox.Text += StringTable.B(17807)
                End If
            Else
                If .IsGetOne = False Then
                    Dim MyDr As DialogResult = MessageBox.Show(StringTable.B(17932))
                    Me.Close()
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Re-reads the user setup from SetupHelper and replaces MyUserSettings, so values changed on
    ''' disk since Load are applied. Only non-empty or positive user values are written to controls;
    ''' anything else leaves the company value or default already there.
    ''' </summary>
    Private Sub ApplyUserSettings()
        MyUserSettings = SetupHelper.LoadUserSetup
        Dim UserSettings As UserSetup = MyUserSettings

        '' Calendar Formatting
        If UserSettings.TimeOffset > "" Then
            Me.MainCalendar.TimeUnitsOffset = UserSettings.TimeOffset
        Else
            ' With no user offset stored, the calendar's time-unit offset falls back to -16.
            Me.MainCalendar.TimeUnitsOffset = -16
        End If
        '' End Calendar
        '' local user defaults where company default fails
        If UserSettings.FileAttachPath > "" Then
            Me.FileAttachPathBox.Text = UserSettings.FileAttachPath
        Else
            ' An empty user path is filled from the company setup in the settings object only. The
            ' text box already holds the company value from Load.
            UserSettings.FileAttachPath = MyCompanySettings.FileAttachPath
        End If

        If UserSettings.ProformPath > "" Then
            Me.ProformPathBox.Text = UserSettings.ProformPath
        End If

        If UserSettings.NewItemColor IsNot Nothing Then
            NewItemColorCombo.Text = UserSettings.NewItemColor
        End If

        Dim ES As EmailSetup = UserSettings.EmailSetupUser
        ' Each SMTP field overrides the company value only when the user value has text, so user
        ' and company fields can mix. SSL, as in Load, can only be switched on.
        If MyUserSettings.EmailSetupUser IsNot Nothing Then
            With ES
                If .SmtpFromAddress > "" Then
                    Me.SmtpFromAddressBox.Text = .SmtpFromAddress
                End If
                If .SmtpFromName > "" Then
                    Me.SmtpFromNameBox.Text = .SmtpFromName
                End If
                If .SmtpIsSSL = True Then
                    Me.SmtpSslCheckBox.Checked = True
                End If
                If .SmtpPassword > "" Then
                    Me.SmtpPasswordBox.Text = .SmtpPassword
                End If
                If .SmtpPort > "" Then
                    Me.SmtpPortBox.Text = .SmtpPort
                End If
                If .SmtpServer > "" Then
                    Me.SmtpServerBox.Text = .SmtpServer
                End If
                If .SmtpUser > "" Then
                    Me.SmtpUserBox.Text = .SmtpUser
                End If
            End With
        End If
        If UserSettings.EmailTemplate > "" Then
            Me.EmailTemplateCombo.Text = UserSettings.EmailTemplate
        Else
            ' An empty template clears the combo's selection instead of leaving the first bound
            ' message selected.
            Me.EmailTemplateCombo.SelectedIndex = -1
        End If

        If UserSettings.AppointmentTemplate > "" Then
            Me.AppointmentTemplateCombo.Text = UserSettings.AppointmentTemplate
        Else
            Me.AppointmentTemplateCombo.SelectedIndex = -1
        End If

        If UserSettings.RefreshRate > 0 Then
            ' The stored rate is in minutes and the timer needs milliseconds: a rate of 5 gives 5
            ' * 60000 = 300000. A rate of zero or less leaves the timer's existing interval and
            ' the up-down value untouched.
            Me.RefreshIntervalTimer.Interval = UserSettings.RefreshRate * 60000
            Me.RefreshRateUpDown.Value = UserSettings.RefreshRate
        End If
        If UserSettings.SpeedWheel > 0 Then
            Me.SpeedWheelUpDown.Value = UserSettings.SpeedWheel
        End If
        If UserSettings.SelectionMode > "" Then
            ' Setting Text selects the matching enum item. HandleFormLoad reads this text
            ' afterwards to choose the initial calendar selection.
            Me.SelectionModeCombo.Text = UserSettings.SelectionMode
        End If

        If UserSettings.FirstDayOfWeek > "" Then
            Me.FirstDayOfWeekCombo.Text = UserSettings.FirstDayOfWeek
        End If
        If UserSettings.WorkWeekStart > "" Then
            Me.WorkWeekStartCombo.Text = UserSettings.WorkWeekStart
        End If
        If UserSettings.WorkWeekEnd > "" Then
            Me.WorkWeekEndCombo.Text = UserSettings.WorkWeekEnd
        End If

        If UserSettings.CalendarScale > "" Then
            Me.CalendarScaleCombo.Text = UserSettings.CalendarScale
        End If
    End Sub

    Private Sub PopulateComboBoxes()
        ' Each combo gets its own GetValues array, so their selections stay independent, unlike a
        ' shared bound list.
        Me.FirstDayOfWeekCombo.DataSource = System.Enum.GetValues(GetType(DaysOfWeek))
        Me.WorkWeekEndCombo.DataSource = System.Enum.GetValues(GetType(DaysOfWeek))
        Me.WorkWeekStartCombo.DataSource = System.Enum.GetValues(GetType(DaysOfWeek))
        Me.CalendarScaleCombo.DataSource = System.Enum.GetValues(GetType(CalendarScale))
        Me.SelectionModeCombo.DataSource = System.Enum.GetValues(GetType(SelectionMode))

        ' FillColorComboBox is handed the combo and its return value is assigned back to the
        ' field.
        NewItemColorCombo = SetupHelper.FillColorComboBox(NewItemColorCombo)

        ' These defaults apply until ApplyUserSettings or the company values in Load set other
        ' text.
        CalendarScaleCombo.SelectedItem = CalendarScale.Half_Hour
        SelectionModeCombo.SelectedItem = SelectionMode.Manual
        WorkWeekEndCombo.SelectedItem = DaysOfWeek.Friday
        WorkWeekStartCombo.SelectedItem = DaysOfWeek.Monday
    End Sub

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Counterpart of RestoreWindowState in HandleFormLoad, so the next start reopens with the
        ' saved window state.
        SetupHelper.SaveWindowState(Me)
    End Sub

    Private Sub RefreshCalendarData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartupTimer.Tick
        ' Disabling the timer first makes this handler run once per Enabled = True.
        Me.StartupTimer.Enabled = False
        Me.LoadingLabel.Visible = True
        Me.Refresh()
        Dim IA As New ProFormDataLayer

        ' The first load covers five days back to seven days ahead: if today is day 10 of a month,
        ' the range runs from day 5 to day 17. FormatDate's string result is passed to an Integer
        ' parameter through implicit conversion.
        Dim MyNowDateInt As String = FormatDate(System.DateTime.Now.Subtract(New System.TimeSpan(5, 0, 0, 0))) ' subtract 5 days
        Dim MyNowDateIntEnd As String = FormatDate(System.DateTime.Now.Add(New System.TimeSpan(7, 0, 0, 0)))  ' add 7 days

        ' This call must come first: it sets MySpDataStartDate and MySpDataEndDate and loads the
        ' ProForm rows, and PlaceItems runs only after the calendar entries have been added to the
        ' same cache.
        LoadProFormDataRange(MyNowDateInt, MyNowDateIntEnd)
        GetMoreOblaTiaData(ProFormDatetoDate(MyNowDateInt, StringTable.B(18021)), ProFormDatetoDate(MyNowDateIntEnd, StringTable.B(18038)))
        PlaceItems()


        MainCalendar.Focus()
        MainCalendar.Select()
        Me.MainCalendar.Show()
        Me.Refresh()
        MainCalendar.IsAccessible = True

    End Sub

    ''' <summary>
    ''' Empties every detail box, the tracking list and the grid binding. Emptying FirmFileBox also
    ''' means the next UpdateScreenInformation for any file with a FirmFile rebuilds all fields.
    ''' </summary>
    Private Sub ClearDetailFields()
        Me.PropertyAddressBox.Text = ""
        Me.Agent701NameBox.Text = ""
        Me.Agent702NameBox.Text = ""
        Me.BuyerNameBox.Text = ""
        Me.SellerBox.Text = ""
        Me.CountyBox.Text = ""
        Me.LenderBox.Text = ""
        Me.LoanProcessorBox.Text = ""
        Me.LoanOfficerBox.Text = ""
        Me.StatusCommentBox.Text = ""
        Me.ExaminerBox.Text = ""
        Me.MarketSourceBox.Text = ""
        Me.WhoHasBox.Text = ""
        Me.ProductCodeBox.Text = ""
        Me.SettlementStatusBox.Text = ""
        Me.PurchaseRefiBox.Text = ""
        Me.CloserBox.Text = ""
        Me.EscrowerBox.Text = ""
        Me.FirmFileBox.Text = ""
        Me.OfficeBox.Text = ""
        MyTrackingItems.Clear()
        Me.EventGrid.DataSource = Nothing


    End Sub

    ''' <summary>
    ''' Shows the selected calendar item. The detail fields come from the MySoftProData in the
    ''' item's Tag; a Tag of Nothing clears them. Start time, end time and text are updated on every
    ''' call, even when the detail rebuild is skipped.
    ''' </summary>
    Public Sub UpdateScreenInformation(ByVal item As CalendarItem)
        If item IsNot Nothing Then
            Dim OneMySftPro As MySoftProData = item.Tag
            If OneMySftPro IsNot Nothing Then
                ' FirmFileBox holds the FirmFile of the file last shown. Selecting another item of
                ' the same file skips rebuilding the fields and the tracking grid.
                If Me.FirmFileBox.Text <> OneMySftPro.FirmFile Then
                    ' Address parts are joined with string-table separators between street, city,
                    ' state and ZIP.
                    Me.PropertyAddressBox.Text = OneMySftPro.PropStre & StringTable.B(12197) & OneMySftPro.PropCity & StringTable.B(9684) & OneMySftPro.StateLet & StringTable.B(12197) & OneMySftPro.PropZIP
                    Me.Agent701NameBox.Text = OneMySftPro.Ag701Nam
                    Me.Agent702NameBox.Text = OneMySftPro.Ag702Nam
                    Me.BuyerNameBox.Text = OneMySftPro.ByrName
                    Me.SellerBox.Text = OneMySftPro.SlrName
                    Me.CountyBox.Text = OneMySftPro.County
                    Me.LenderBox.Text = OneMySftPro.LenName
                    Me.LoanProcessorBox.Text = OneMySftPro.LoanPrcr
                    Me.LoanOfficerBox.Text = OneMySftPro.LoanOfcr
                    Me.StatusCommentBox.Text = OneMySftPro.StatCmt
                    Me.ExaminerBox.Text = OneMySftPro.Examiner
                    Me.MarketSourceBox.Text = OneMySftPro.MktSourc
                    Me.WhoHasBox.Text = OneMySftPro.LastModBy
                    Me.ProductCodeBox.Text = OneMySftPro.ProdCode
                    Me.SettlementStatusBox.Text = OneMySftPro.SettStat
                    Me.PurchaseRefiBox.Text = OneMySftPro.PurcRefi
                    Me.CloserBox.Text = OneMySftPro.Closer
                    Me.EscrowerBox.Text = OneMySftPro.Escrower
                    Me.FirmFileBox.Text = OneMySftPro.FirmFile
                    Me.OfficeBox.Text = OneMySftPro.Office

                    'Tracking Items
                    If Not OneMySftPro.TrackingItems Is Nothing Then
                        If Not MyTrackingItems Is Nothing Then MyTrackingItems.Clear()
                        ' Each tracking item's five fields are copied into a new
                        ' LocalTrackingItem, so the grid is bound to MyTrackingItems rather than
                        ' to the objects held by the record.
                        For Each MyTrackingItem As LocalTrackingItem In OneMySftPro.TrackingItems
                            Dim y As New LocalTrackingItem
                            y.CreatedBy = MyTrackingItem.CreatedBy
                            y.DueDate = MyTrackingItem.DueDate
                            y.RequestDate = MyTrackingItem.RequestDate
                            y.Stat = MyTrackingItem.Stat
                            y.What = MyTrackingItem.What

                            MyTrackingItems.Add(y)
                        Next

                        ' Setting DataSource to Nothing before rebinding makes the grid regenerate
                        ' its columns. The widths and headers below are set after binding because
                        ' the columns exist only then.
                        Me.EventGrid.DataSource = Nothing
                        Me.EventGrid.DataSource = MyTrackingItems
                        Me.EventGrid.Columns(StringTable.B(1598)).Width = 60 'track item CreatedBy
                        ' Together the five column widths come to 410 pixels.
                        Me.EventGrid.Columns(StringTable.B(1545)).Width = 130 'track item DueDate - Grid is Sorted so there is no header text
                        Me.EventGrid.Columns(StringTable.B(1589)).Width = 70 'track item RequestDate
                        Me.EventGrid.Columns(StringTable.B(1563)).Width = 70 'track item Stat
                        Me.EventGrid.Columns(StringTable.B(1554)).Width = 80 'track item What
                        Me.EventGrid.ScrollBars = ScrollBars.Vertical

                        Me.EventGrid.Columns(StringTable.B(1589)).HeaderText = StringTable.B(18055)
                        Me.EventGrid.Columns(StringTable.B(1563)).HeaderText = StringTable.B(18072)
                        Me.EventGrid.Columns(StringTable.B(1554)).HeaderText = StringTable.B(18079)
                    Else ' no TRACKING ITEMS
                        Me.EventGrid.DataSource = Nothing
                    End If
                Else 'has already been updated

                End If
            Else
                ClearDetailFields()
            End If
            Me.EventGrid.Refresh()
            Me.ItemStartBox.Text = item.StartDate.ToShortTimeString()
            Me.ItemEndBox.Text = item.EndDate.ToShortTimeString()

            Me.HighlightedItemBox.Text = item.Text
        End If
    End Sub

    ''' <summary>
    ''' Fetches calendar entries for the date range and joins each to its ProForm record by
    ''' FirmFile. Whether or not a record is found, the entry goes through ConvertCalendarItem and
    ''' the result is appended to MySpData.
    ''' </summary>
    Public Sub GetMoreOblaTiaData(ByVal StartDate As Date, ByVal EndDate As Date)
        Dim IA As New ProFormDataLayer
        Dim ID As New OblaTiaCalendarDataBll
        Dim CalendarItems As MyCalendarDataCollection = ID.GetByDateRange(StartDate, EndDate)
        Dim Result As MySoftProData = New MySoftProData
        If Not CalendarItems Is Nothing Then

            For Each ItemOblaTia As MyCalendarData In CalendarItems

                Try
                    ' An entry with an empty FirmFile is not looked up, and a lookup that throws
                    ' is treated the same as one that finds nothing.
                    If ItemOblaTia.FirmFile > "" Then
                        Result = IA.GetByFirmFile(MyCompanySettings.ProFormVersion.ToUpper, ItemOblaTia.FirmFile)
                    Else
                        Result = Nothing
                    End If

                Catch ex As Exception
                    Result = Nothing
                End Try


                If Not Result Is Nothing Then
                    SetupHelper.ConvertCalendarItem(ItemOblaTia, Result)

                    ' Entities are loaded only for entries whose ProForm record was found.
                    Result.Entities = IA.GetEntitiesbyVersion(Result, MyCompanySettings.ProFormVersion)

                Else
                    SetupHelper.ConvertCalendarItem(ItemOblaTia, Result)

                End If

                'Add it to the cache
                MySpData.Add(Result)
            Next
        End If

    End Sub

    ''' <summary>
    ''' A and B are the integer form that FormatDate produces. The closing-time changes for the
    ''' range are loaded first, then the cached span is widened and the ProForm rows are appended to
    ''' MySpData.
    ''' </summary>
    Private Sub LoadProFormDataRange(ByVal A As Integer, ByVal B As Integer)    ' A - ViewStart B - ViewEnd

        GetClosingTimeChanges(ProFormDatetoDate(A, StringTable.B(18092)), ProFormDatetoDate(B, StringTable.B(18109)))

        Me.LoadingLabel.Visible = True
        ' Zero marks an empty cache. Otherwise the start only moves earlier and the end only moves
        ' later, so the cache bounds always cover every range loaded so far.
        If MySpDataStartDate > A Or MySpDataStartDate = 0 Then
            MySpDataStartDate = A
        End If
        If MySpDataEndDate < B Or MySpDataEndDate = 0 Then
            MySpDataEndDate = B
        End If
        Me.LoadingLabel.Visible = False
        Dim IA As New ProFormDataLayer
        Dim IB As New MySoftProDataCollection

        ' This is the same list that UnmatchedListBox is bound to in HandleFormLoad, so statuses
        ' on it are excluded from the query.
        Dim ExcludedList As List(Of String) = NoMatchListBox

        IB = IA.GetByDateRange(MyCompanySettings.ProFormVersion.ToUpper, A, B, ExcludedList)
        Dim Item As MySoftProData

        For Each Item In IB

            MySpData.Add(Item)
        Next

    End Sub

    Public Sub GetClosingTimeChanges(ByVal StartDate As Date, ByVal EndDate As Date)
        Dim ID As New ClosingTimeChangeBLL
        ' A result of Nothing adds no entries.
        Dim ClosingTimeChanges As MyClosingTimeChangeCollection = ID.GetByDateRange(StartDate, EndDate)

        If Not ClosingTimeChanges Is Nothing Then
            For Each ItemClosingTimeChange As MyClosingTimeChange In ClosingTimeChanges
                ' This appends without checking for duplicates. Callers ask only for ranges not
                ' yet loaded, and RefreshIntervalTimer_Tick clears the list before it reloads.
                Me.MyClosingTimeChange.Add(ItemClosingTimeChange)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Loads data only for the part of the view outside the cached range, one side per call: when
    ''' the view starts before the cache, the later side is not checked even if the view also ends
    ''' after the cache.
    ''' </summary>
    Public Sub CalendarCheckForMoreData(ByVal MemoryCacheStartDate As DateTime, ByVal MemoryCacheEndDate As DateTime, ByVal ViewStart As DateTime, ByVal ViewEnd As DateTime)

        If ViewStart < MemoryCacheStartDate Then
            If ViewStart > StringTable.B(18126) Then
                Me.LoadingLabel.Visible = True
                Me.Refresh()
                Try
                    Dim MyNewStartDate As DateTime = ViewStart.Subtract(New System.TimeSpan(7, 0, 0, 0))
                    ' The new range ends the day before the current cache start and starts a week
                    ' before the view, so it neither overlaps rows already cached nor needs
                    ' another fetch for small backward scrolls.
                    Dim MyNewEndDate As DateTime = ProFormDatetoDate(MySpDataStartDate, StringTable.B(18021)).Subtract(New System.TimeSpan(1, 0, 0, 0))
                    LoadProFormDataRange(FormatDate(MyNewStartDate), FormatDate(MyNewEndDate))
                    GetMoreOblaTiaData(MyNewStartDate, MyNewEndDate)
                Catch ex As Exception
                    Me.LoadingLabel.Visible = False
                    MsgBox(ex.Message)
                End Try

                Me.Refresh()

            End If
        Else

            ' MySpDataEndDate > 0 stops an extension before the first load has set the cache
            ' bounds.
            If ViewEnd > MemoryCacheEndDate And MySpDataEndDate > 0 Then

                Me.LoadingLabel.Visible = True
                Me.Refresh()
                Try
                    ' Starts the day after the current cache end and runs a week past the view,
                    ' the mirror of the earlier-side case.
                    Dim MyNewStartDate As DateTime = ProFormDatetoDate(MySpDataEndDate, StringTable.B(18021)).AddDays(1)
                    Dim MyNewEndDate As DateTime = ViewEnd.AddDays(7)
                    LoadProFormDataRange(FormatDate(MyNewStartDate), FormatDate(MyNewEndDate))
                    GetMoreOblaTiaData(MyNewStartDate, MyNewEndDate)
                Catch ex As Exception
                    Me.LoadingLabel.Visible = False
                    MsgBox(ex.Message)
                End Try
                Me.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the whole cached span. The current selection is saved first and restored after
    ''' PlaceItems so the refresh does not move the view.
    ''' </summary>
    Public Sub RefreshIntervalTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshIntervalTimer.Tick
        Dim SStart As System.DateTime = CalendarView.SelectionStart
        Dim SEnd As System.DateTime = CalendarView.SelectionEnd

        MainCalendar.SuspendLayout()
        Me.LoadingLabel.Visible = True
        Me.LoadingLabel.Text = StringTable.B(18147)
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        ' The item cache, the closing-time changes and the calendar items are all cleared before
        ' reloading, because the loaders only append and would otherwise add duplicates.
        MySpData.Clear()
        Me.MyClosingTimeChange.Clear()
        MainCalendar.Items.Clear()
        ' The stored bounds are unchanged by the clear, so the reload covers the same span as
        ' before and the bound checks in LoadProFormDataRange leave them as they are.
        LoadProFormDataRange(MySpDataStartDate, MySpDataEndDate)
        GetMoreOblaTiaData(ProFormDatetoDate(MySpDataStartDate, StringTable.B(18021)), ProFormDatetoDate(MySpDataEndDate, StringTable.B(18038)))

        PlaceItems()
        CalendarView.SelectionStart = SStart
        CalendarView.SelectionEnd = SEnd
        MainCalendar.ResumeLayout()
        MainCalendar.PerformLayout()
        Me.Cursor = Cursors.Default
        Me.LoadingLabel.Visible = False
        Me.LoadingLabel.Text = StringTable.B(18178)
    End Sub

#Region "Combo Box shows the colors"


    ''' <summary>
    ''' Owner-draw handler that paints each item of the color combo from its name. A new font and
    ''' brush are created per item and disposed at the end.
    ''' </summary>
    Private Sub DrawColorComboItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles NewItemColorCombo.DrawItem
        ' Make a reference to a Graphics object.
        Dim G As Graphics = e.Graphics
        Dim Area As Rectangle = e.Bounds

        Dim ColorString As String
        Dim ItemColor As Color
        Dim ColorBrush As Brush
        Dim CboFont As Font

        ' Index is -1 when there is no item to paint, and then nothing is drawn.
        If e.Index >= 0 Then
            ' Get the color associated with the item being painted from the Items
            ' - collection color and create a new SolidBrush.

            ColorString = CType(sender, ComboBox).Items(e.Index).ToString()
            CboFont = New Font(StringTable.B(17204), 7, FontStyle.Regular)
            ' Color.FromName gives a color with all ARGB components zero for a name it does not
            ' know.
            ItemColor = Color.FromName(ColorString)
            ColorBrush = New SolidBrush(ItemColor)

            ' Draw the color name in the Combo Box.
            G.DrawString(ColorString, CboFont, ColorBrush, Area.X, Area.Top)

            ' Draw the color in the Combo Box.
            G.FillRectangle(ColorBrush, Area.X, Area.Y, Area.Width, Area.Height)
            ColorBrush.Dispose()
            CboFont.Dispose()
        End If
    End Sub


#End Region
End Class
End Namespace

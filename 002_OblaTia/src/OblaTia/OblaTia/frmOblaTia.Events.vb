' Handles events for the main calendar form: it moves calendar items into editor, send and launch
' forms, keeps the calendar's time offset and the scroll bar in step, and writes each settings
' control into MyUserSettings as it changes. The scroll bar always holds the negated
' TimeUnitsOffset, so offset -5 is shown as bar value 5, and every scroll, wheel and offset-button
' handler converts between the two that way. Settings edits only change the in-memory
' MyUserSettings object until OnSettingsSaved writes it and MyCompanySettings out through
' SetupHelper. Two list boxes are bound to NoMatchItems and NoMatchListBox, and items are moved
' between those lists and then rebound. Option Compare Text makes string comparisons here, such as
' the template checks, case-insensitive.
Option Compare Text

Imports System
Imports System.IO
Imports System.Linq
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.Calendar
Imports System.ComponentModel
Imports System.Drawing.Design
Imports Microsoft.Win32

Namespace OblaTia.OblaTia
Partial Public Class frmOblaTia
    Inherits System.Windows.Forms.Form

#Region "Standard Functions"

    ''' <summary>
    ''' Builds a compact year-month-day string by zero-padding month and day to two digits, so month
    ''' 3 and day 7 give "03" and "07" after the year. The year is not padded.
    ''' </summary>
    Private Function FormatDate(ByVal MyDate As Date) As String
        Dim intMonth As Integer
        Dim strMonth As String = ""
        Dim intDay As Integer
        Dim strDay As String = ""
        intMonth = MyDate.Month
        intDay = MyDate.Day

        If intMonth >= 10 Then
            strMonth = CStr(intMonth)
        Else
            strMonth = "0" & CStr(intMonth)
        End If

        If intDay >= 10 Then
            strDay = CStr(intDay)
        Else
            strDay = "0" & CStr(intDay)
        End If

        Return CStr(MyDate.Year) & strMonth & strDay


    End Function

    ''' <summary>
    ''' Returns a 24-hour "HH:mm" string, so hour 9 and minute 5 give "09:05". Seconds are dropped.
    ''' </summary>
    Private Function FormatTime(ByVal MyTime As Date) As String
        Dim intHour As Integer
        Dim strHour As String = ""
        Dim intMinute As Integer
        Dim strMinute As String = ""

        intHour = MyTime.Hour
        intMinute = MyTime.Minute

        If intHour >= 10 Then
            strHour = CStr(intHour)
        Else
            strHour = "0" & CStr(intHour)
        End If

        If intMinute >= 10 Then
            strMinute = CStr(intMinute)
        Else
            strMinute = "0" & CStr(intMinute)
        End If

        Return strHour & ":" & strMinute


    End Function

    ''' <summary>
    ''' Writes Val into the ByRef target and also returns it, so an assignment can be used inside an
    ''' expression.
    ''' </summary>
    Private Shared Function Assign(Of T)(ByRef Something As T, ByVal Val As T) As T
        Something = Val
        Return Val
    End Function

    ''' <summary>
    ''' Opens a non-modal send form for the first selected calendar item and fills in the sender,
    ''' the item, the settings and the template. bSendEmail picks the email or appointment mode.
    ''' </summary>
    Private Sub SendSelectedItem(ByVal bSendEmail As Boolean)
        Dim frmSendAppt As New frmSendAppointment
        Dim GrabItem As CalendarItem


        frmSendAppt.MyCompanySettings = MyCompanySettings

        ' First() throws when nothing is selected, so both menu handlers that call this method
        ' check Count() > 0 beforehand.
        GrabItem = MainCalendar.GetSelectedItems().First()
        If Not GrabItem.Tag Is Nothing Then
            ' The Tag is late bound; only items whose Tag holds the ProForm file's contacts
            ' (Entities) can be sent, and other items get a message instead.
            If Not GrabItem.Tag.Entities Is Nothing Then
                ' The send form is placed 60 pixels right and down from this form so it does not
                ' sit exactly over it.
                Dim ll As System.Drawing.Point
                ll = Me.Location
                ll.Offset(60, 60)

                ' The sender fields come from this form's SMTP settings boxes, not from the saved
                ' settings object.
                frmSendAppt.FromAddressBox.Text = SmtpFromAddressBox.Text
                frmSendAppt.FromNameBox.Text = SmtpFromNameBox.Text

                frmSendAppt.item = GrabItem
                frmSendAppt.Show()
                ' Location is set after Show, so the form appears first and is then moved to the
                ' offset point.
                frmSendAppt.Location = ll

                frmSendAppt.MyUserSettings = MyUserSettings

                If bSendEmail Then
                    frmSendAppt.Text = "Send Email"
                    frmSendAppt.SendAsEmailCheckBox.Checked = True

                    ' A Nothing or empty template fails this comparison, so the send form's own
                    ' template text is kept unless the user has stored one.
                    If MyUserSettings.EmailTemplate > "" Then
                        frmSendAppt.TemplateBox.Text = MyUserSettings.EmailTemplate
                    End If
                Else
                    frmSendAppt.Text = "Send Appointment"
                    frmSendAppt.SendAsEmailCheckBox.Checked = False

                    If MyUserSettings.AppointmentTemplate > "" Then
                        frmSendAppt.TemplateBox.Text = MyUserSettings.AppointmentTemplate
                    End If
                End If
            Else
                MsgBox("Only Proform Events can be exported")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows a folder picker rooted at SpecialFolder and returns the chosen path, or the incoming
    ''' Path unchanged if the dialog is cancelled. The result is typed Object, so callers convert it
    ''' with CStr.
    ''' </summary>
    Private Shared Function BrowseFolder(ByVal Description As String, _
                   ByVal SpecialFolder As Environment.SpecialFolder, _
                   ByVal Path As String) As Object
        Dim Return_Path As String = Path
        Dim Folder As New FolderBrowserDialog()
        Try
            Folder.RootFolder = SpecialFolder
            Folder.SelectedPath = Path
            Folder.Description = Description
            Folder.ShowNewFolderButton = True


            If Folder.ShowDialog() = DialogResult.OK Then
                Return_Path = Folder.SelectedPath
            End If

        Finally
            If Not Folder Is Nothing Then
                Folder.Dispose()
            End If

        End Try

        Return Return_Path

    End Function

    ''' <summary>
    ''' Shows an open-file dialog and returns the chosen file, or the incoming FileName when the
    ''' user cancels. The caller can therefore assign the result straight back to its text box
    ''' without losing the old value.
    ''' </summary>
    Private Function BrowseFile(ByVal Filter As String, ByVal Title As String, _
            ByVal InitDir As String, _
            ByVal FileName As String) As String
        Dim Return_FileName As String = FileName
        Dim Folder As New OpenFileDialog()
        Try
            Folder.Filter = Filter
            Folder.Title = Title
            Folder.InitialDirectory = InitDir

            If Folder.ShowDialog() = DialogResult.OK Then
                Return_FileName = Folder.FileName
            End If
        Finally
            If Not Folder Is Nothing Then
                Folder.Dispose()
            End If
        End Try

        Return Return_FileName

    End Function
#End Region

#Region "Calendar Events"

    ''' <summary>
    ''' The bar value is the negated calendar offset, so dragging the bar to 5 sets TimeUnitsOffset
    ''' to -5. Refresh redraws the calendar at the new offset.
    ''' </summary>
    Private Sub OnSliderScrolled(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ScrollBar.Scroll
        MainCalendar.TimeUnitsOffset = -e.NewValue
        MainCalendar.Refresh()
    End Sub

    Private Sub OnCalendarLayout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MainCalendar.Layout
    End Sub

    ''' <summary>
    ''' After a mouse-wheel scroll, the calendar's new offset is copied back to the bar. It is
    ''' copied only while inside the bar's Minimum..Maximum, because an out-of-range Value would
    ''' throw. Any other exception is swallowed.
    ''' </summary>
    Private Sub SyncSliderToOffset(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainCalendar.MouseWheel
        Try
            If -MainCalendar.TimeUnitsOffset <= ScrollBar.Maximum And -MainCalendar.TimeUnitsOffset >= ScrollBar.Minimum Then
                ScrollBar.Value = -MainCalendar.TimeUnitsOffset
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same sync as the mouse-wheel handler for the calendar's own Scroll event, using the same
    ''' range guard but no Try block.
    ''' </summary>
    Private Sub OnCalendarScrolled(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles MainCalendar.Scroll
        If -MainCalendar.TimeUnitsOffset <= ScrollBar.Maximum And -MainCalendar.TimeUnitsOffset >= ScrollBar.Minimum Then
            ScrollBar.Value = -MainCalendar.TimeUnitsOffset
        End If
    End Sub

    ''' <summary>
    ''' Hover updates the info panel only while the calendar has a selection start.
    ''' </summary>
    Private Sub OnItemHover(ByVal sender As Object, ByVal e As CalendarItemEventArgs) Handles MainCalendar.ItemMouseHover
        If Not MainCalendar.SelectedElementStart Is Nothing Then
            UpdateScreenInformation(e.Item)
        End If
    End Sub

    Private Sub OnItemDeleted(ByVal sender As Object, ByVal e As CalendarItemEventArgs) Handles MainCalendar.ItemDeleted
    End Sub

    Private Sub OnItemClick(ByVal sender As Object, ByVal e As CalendarItemEventArgs) Handles MainCalendar.ItemClick
    End Sub

    ''' <summary>
    ''' Clicking a day header narrows both the main calendar and the month view to that single day.
    ''' </summary>
    Private Sub OnDayClicked(ByVal sender As Object, ByVal e As CalendarDayEventArgs) Handles MainCalendar.DayHeaderClick
        MainCalendar.SetViewRange(e.CalendarDay.Date, e.CalendarDay.Date)
        CalendarView.SelectionStart = e.CalendarDay.Date
        CalendarView.SelectionEnd = e.CalendarDay.Date
        CalendarView.Refresh()
    End Sub

    Private Sub OnItemCreated(ByVal sender As Object, ByVal e As CalendarItemCancelEventArgs) Handles MainCalendar.ItemCreated
    End Sub

    ''' <summary>
    ''' Intercepts the calendar's built-in item creation and opens the add/edit form instead,
    ''' prefilled with the dragged start and end. Setting e.Cancel stops the calendar adding its own
    ''' item, so any new item comes only from the editor form.
    ''' </summary>
    Private Sub OpenNewItemEditor(ByVal sender As Object, ByVal e As CalendarItemCancelEventArgs) Handles MainCalendar.ItemCreating
        Dim NewItemForm As New frmAddEditItem
        Dim ll As System.Drawing.Point
        With NewItemForm
            .StartDatePicker.Value = e.Item.StartDate
            .StartTimePicker.Value = e.Item.StartDate
            .EndTimePicker.Value = e.Item.EndDate
            .EndDatePicker.Value = e.Item.EndDate
            .SubjectBox.Text = ""
            ' The editor gets a fresh CalendarItem bound to MainCalendar rather than e.Item, which
            ' is discarded by the cancel below.
            .TheCalendarItem = New CalendarItem(MainCalendar)
            ' Each new settings instance is immediately replaced by this form's own settings
            ' object, so the editor works with the same settings as this form.
            .MyCompanySettings = New CompanySetup()
            .MyCompanySettings = MyCompanySettings
            .MyUserSettings = New UserSetup()
            .MyUserSettings = MyUserSettings
            ll = Location
            ll.Offset(60, 60)
            .Show()
            .Location = ll
        End With
        Me.Cursor = Cursors.Default
        e.Cancel = True
    End Sub

    Private Sub OnItemSelected(ByVal sender As Object, ByVal e As CalendarItemEventArgs) Handles MainCalendar.ItemSelected
        UpdateScreenInformation(e.Item)
    End Sub

    ''' <summary>
    ''' Runs each time the calendar asks for items. PlaceItems fills it, then the days-mode button
    ''' is resized to 40 pixels wide in Short mode and to NavButton's size otherwise.
    ''' </summary>
    Public Sub MainCalendar_LoadItems(ByVal sender As Object, ByVal e As CalendarLoadEventArgs) Handles MainCalendar.LoadItems
        PlaceItems()
        If MainCalendar.DaysMode = CalendarDaysMode.Short Then
            DaysModeButton.Size = New Size(40, DaysModeButton.Height)
            DaysModeButton.Text = ""
        Else
            DaysModeButton.Size = NavButton.Size
            DaysModeButton.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' IsStartingProForm is set for the length of the ProFormOperations.Main call, so a second
    ''' request while one is running shows a message box instead of launching again.
    ''' </summary>
    Private Sub RunProForm(ByVal ProFormPath As String)
        If Not IsStartingProForm Then
            IsStartingProForm = True
            ProFormOperations.Main(ProFormPath)
            IsStartingProForm = False
        Else
            MessageBox.Show("", "", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Dispatches a double-click on the item's late-bound Tag. A non-Nothing CallByName result
    ''' opens the add/edit form, and the other branch passes the converted result to RunProForm.
    ''' Items without a Tag are ignored.
    ''' </summary>
    Private Sub OnItemDoubleClick(ByVal sender As Object, ByVal e As CalendarItemEventArgs) Handles MainCalendar.ItemDoubleClick
        If Not e.Item.Tag Is Nothing Then
            If Not CallByName(e.Item.Tag, "", CallType.Get) Is Nothing Then
                ShowAddEditItemForm(e.Item)
            Else
                Dim ProFormPath As String = CStr(CallByName(e.Item.Tag, "", CallType.Get))
                RunProForm(ProFormPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inline text editing is always cancelled. Tagged items are sent to the add/edit form or the
    ''' closing-time editor by the same CallByName test used on double-click.
    ''' </summary>
    Private Sub OnItemTextEditing(ByVal sender As Object, ByVal e As CalendarItemCancelEventArgs) Handles MainCalendar.ItemTextEditing
        If Not e.Item.Tag Is Nothing Then
            If Not CallByName(e.Item.Tag, "", CallType.Get) Is Nothing Then
                ShowAddEditItemForm(e.Item)
            Else
                ShowClosingTimeEditor(e.Item)
            End If
        End If
        e.Cancel = True
    End Sub

    Private Sub OnItemDeleting(ByVal sender As Object, ByVal e As CalendarItemCancelEventArgs) Handles MainCalendar.ItemDeleting
    End Sub

    ''' <summary>
    ''' Sets the month view to a work week using the DayOfWeek values in the start and end combos,
    ''' with offsets counted from today as if today were targetDay. For target Friday (5), start
    ''' Monday (1) and end Friday (5), extraDays stays 0, so the end is today and the start is today
    ''' minus 4. With end Thursday (4), extraDays becomes 7, which moves the range to the following
    ''' week.
    ''' </summary>
    Private Sub SelectWeekOfDay(ByVal targetDay As DayOfWeek)
        Dim extraDays As Integer = 0
        If WorkWeekEndCombo.SelectedItem < targetDay Then
            extraDays = 7
        End If
        ' SelectionEnd is set before SelectionStart, and each assignment can raise
        ' SelectionChanged, which resets the main calendar's view range.
        CalendarView.SelectionEnd = Today.Date.AddDays(WorkWeekEndCombo.SelectedItem - targetDay + extraDays)
        CalendarView.SelectionStart = Today.Date.AddDays(WorkWeekStartCombo.SelectedItem - targetDay + extraDays)
    End Sub

    Private Sub OnViewDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarView.DoubleClick
    End Sub

    Private Sub OnViewMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CalendarView.MouseUp
    End Sub

    ''' <summary>
    ''' Mirrors the month-view selection into the main calendar's visible range. OnDayClicked and
    ''' SelectWeekOfDay both reach the main view through this handler.
    ''' </summary>
    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarView.SelectionChanged
        MainCalendar.SetViewRange(CalendarView.SelectionStart, CalendarView.SelectionEnd)
    End Sub

    Private Sub OnContextOpening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ItemContextMenu.Opening
        ' Records the item under the context menu's location when the menu opens, before any menu
        ' command runs.
        _selectedCalItem = MainCalendar.ItemAt(ItemContextMenu.Bounds.Location)
    End Sub

    Private Sub OnEditRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditItemMenuItem.Click
        MainCalendar.ActivateEditMode()
    End Sub

    ''' <summary>
    ''' Applies one chosen colour to every selected item and invalidates each one so only those
    ''' items repaint. A cancelled dialog changes nothing.
    ''' </summary>
    Private Sub ChooseItemColor(ByVal sender As Object, ByVal e As System.EventArgs)
        Using ColorPicker As New ColorDialog()
            If ColorPicker.ShowDialog() = DialogResult.OK Then
                For Each SelItem As CalendarItem In MainCalendar.GetSelectedItems()
                    SelItem.ApplyColor(ColorPicker.Color)
                    MainCalendar.Invalidate(SelItem)
                Next
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Gives every selected item a diagonal-cross hatch with an empty pattern colour and repaints
    ''' each one.
    ''' </summary>
    Private Sub ApplyHatchPattern(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each SelItem As CalendarItem In MainCalendar.GetSelectedItems()
            SelItem.Pattern = HatchStyle.DiagonalCross
            SelItem.PatternColor = Color.Empty
            MainCalendar.Invalidate(SelItem)
        Next
    End Sub

    ''' <summary>
    ''' Uses FirstOrDefault, so an empty selection or an item without a Tag does nothing. The launch
    ''' happens only when the Tag's CallByName result is non-Nothing.
    ''' </summary>
    Private Sub RunSelectedItemTag(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFileMenuItem.Click
        Dim SelItem As CalendarItem
        SelItem = MainCalendar.GetSelectedItems().FirstOrDefault()
        If Not SelItem Is Nothing Then
            If Not SelItem.Tag Is Nothing Then
                If Not CallByName(SelItem.Tag, "", CallType.Get) Is Nothing Then
                    Dim ProFormPath As String = CStr(CallByName(SelItem.Tag, "", CallType.Get))
                    RunProForm(ProFormPath)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Count() check protects SendSelectedItem, whose First() call would throw on an empty
    ''' selection.
    ''' </summary>
    Private Sub SendSelectedAsAppointment(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendAppointmentMenuItem.Click
        If MainCalendar.GetSelectedItems().Count() > 0 Then
            SendSelectedItem(False)
        End If
    End Sub

    Private Sub SendSelectedAsEmail(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendEmailMenuItem.Click
        If MainCalendar.GetSelectedItems().Count() > 0 Then
            SendSelectedItem(True)
        End If
    End Sub

    Private Sub ShowAboutBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        Dim About As New AboutBox1
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts the file browser in Program Files. Cancelling writes back the current text, which
    ''' leaves ProformPath unchanged.
    ''' </summary>
    Private Sub BrowseProformPath(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProformPathButton.Click
        Dim InitDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        ProformPathBox.Text = BrowseFile("", "", InitDir, ProformPathBox.Text)
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Persists the user and company settings as the change handlers below have already filled
    ''' them. It then shows the saved notice, which NoticeTimer hides on its next tick.
    ''' </summary>
    Private Sub OnSettingsSaved(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveSettingsButton.Click
        App.SetupHelper.SaveUserOverrides(MyUserSettings, MyCompanySettings)
        If RestartLabel.Visible Then
            RestartLabel.Text = ""
        End If
        NoticeTimer.Enabled = True
        SavedNoticeLabel.Visible = True
    End Sub

    ''' <summary>
    ''' The offset is zero or negative. This moves it one step toward zero and never past zero, so
    ''' -3 becomes -2 and the bar shows 2. The result is stored in TimeOffset as text.
    ''' </summary>
    Private Sub IncreaseTimeOffset(ByVal sender As Object, ByVal e As System.EventArgs) Handles IncreaseOffsetButton.Click
        If MainCalendar.TimeUnitsOffset < 0 Then
            MainCalendar.TimeUnitsOffset += 1
        End If
        MainCalendar.Refresh()
        If Math.Abs(MainCalendar.TimeUnitsOffset) >= ScrollBar.Minimum Then
            ScrollBar.Value = -MainCalendar.TimeUnitsOffset
            ScrollBar.Refresh()
        End If
        MyUserSettings.TimeOffset = CStr(MainCalendar.TimeUnitsOffset)
    End Sub

    ''' <summary>
    ''' Moves the offset one step further negative while its size is below the bar's Maximum. With
    ''' Maximum 10, -4 becomes -5 and the bar shows 5. The bar is updated only while the new size is
    ''' still below Maximum.
    ''' </summary>
    Private Sub DecreaseTimeOffset(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecreaseOffsetButton.Click
        If Math.Abs(MainCalendar.TimeUnitsOffset) < ScrollBar.Maximum Then
            MainCalendar.TimeUnitsOffset -= 1
        End If
        MainCalendar.Refresh()
        If Math.Abs(MainCalendar.TimeUnitsOffset) < ScrollBar.Maximum Then
            ScrollBar.Value = -MainCalendar.TimeUnitsOffset
            ScrollBar.Refresh()
        End If
        MyUserSettings.TimeOffset = CStr(MainCalendar.TimeUnitsOffset)
    End Sub

    ''' <summary>
    ''' Hides the refresh-needed notice and runs the periodic refresh handler at once, passing
    ''' Nothing for sender and args.
    ''' </summary>
    Private Sub HideNoMatchPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        RefreshNeededLabel.Visible = False
        RefreshIntervalTimer_Tick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Saves the settings through the shared save handler, then shows the restart notice, which
    ''' NoticeTimer also hides.
    ''' </summary>
    Private Sub OnSettingsOkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsOkButton.Click
        OnSettingsSaved(sender, e)
        RestartNoticeLabel.Visible = True
    End Sub

    Private Sub OnSettingsApplyClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusDisplaySaveButton.Click
        OnSettingsSaved(sender, e)
        RestartNoticeLabel.Visible = True
    End Sub

    Private Sub BrowseAttachFolder(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileAttachPathButton.Click
        FileAttachPathBox.Text = CStr(BrowseFolder("", Environment.SpecialFolder.MyComputer, FileAttachPathBox.Text))
    End Sub

    ''' <summary>
    ''' Opens the report as a form owned by this one, with the shared data and the month view's
    ''' current selection as its date range.
    ''' </summary>
    Private Sub OpenPrintReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintReportButton.Click
        Dim Report As New PrintReport
        Report.dtp = MySpData
        Report.StartPicker.Value = CalendarView.SelectionStart
        Report.EndPicker.Value = CalendarView.SelectionEnd
        Report.Show(Me)
        Report.Location = Location
    End Sub

    ''' <summary>
    ''' Expands the settings group to fill the options tab, less a 10-pixel margin, and hides the
    ''' other groups and the OK button. The second Size assignment replaces the first.
    ''' </summary>
    Private Sub ShowSettingsPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowSettingsButton.Click
        SettingsGroup.Location = New System.Drawing.Point(5, 5)
        SettingsGroup.Size = OptionsTab.Size
        SettingsGroup.Size = System.Drawing.Size.Subtract(OptionsTab.Size, New System.Drawing.Size(10, 10))
        SettingsGroup.Visible = True
        DisplayGroup.Visible = False
        AccountGroup.Visible = False
        ServerGroup.Visible = False
        OptionsOkButton.Visible = False
    End Sub

    ''' <summary>
    ''' Restores the settings group to its docked position and hides it, and brings the other groups
    ''' and the OK button back.
    ''' </summary>
    Private Sub HideSettingsPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideSettingsButton.Click
        SettingsGroup.Location = New System.Drawing.Point(6, 189)
        SettingsGroup.Visible = False
        OptionsOkButton.Visible = True
        DisplayGroup.Visible = True
        AccountGroup.Visible = True
        ServerGroup.Visible = True
        SettingsGroup.Location = New System.Drawing.Point(6, 189)
    End Sub

    ''' <summary>
    ''' This and the matching KeyDown handlers below suppress every key, so these detail boxes show
    ''' item data but the user cannot type into them. HighlightedItemBox's handler is empty, so keys
    ''' still reach that box.
    ''' </summary>
    Private Sub ExaminerBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ExaminerBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub WhoHasBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WhoHasBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub MarketSourceBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MarketSourceBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub ProductCodeBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ProductCodeBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub PurchaseRefiBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PurchaseRefiBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub BuyerNameBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BuyerNameBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub SellerBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SellerBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub PropertyAddressBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PropertyAddressBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub CountyBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CountyBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub Agent701NameBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Agent701NameBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub Agent702NameBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Agent702NameBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub EscrowerBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EscrowerBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub OfficeBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OfficeBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub SettlementStatusBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SettlementStatusBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub FirmFileBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FirmFileBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub CloserBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CloserBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub StatusCommentBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StatusCommentBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub LenderBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LenderBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub LoanOfficerBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoanOfficerBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub LoanProcessorBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoanProcessorBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub OnKeyPressIgnored(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HighlightedItemBox.KeyDown
    End Sub

    Private Sub ItemStartBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemStartBox.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub ItemEndBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemEndBox.KeyDown
        e.SuppressKeyPress = True
    End Sub
#End Region

#Region "Controls"

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses on this form can attach to these controls.
    ''' </summary>
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents SmtpPasswordBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpUserBox As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel2 As System.Windows.Forms.Label
    Friend WithEvents SmtpServerBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpPortBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpSslCheckBox As System.Windows.Forms.CheckBox


    ''' <summary>
    ''' This handler and those below copy each settings control into MyUserSettings on every change.
    ''' Nothing reaches storage until OnSettingsSaved runs.
    ''' </summary>
    Private Sub OnEmailTemplateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailTemplateCombo.SelectedIndexChanged
        MyUserSettings.EmailTemplate = EmailTemplateCombo.Text
    End Sub

    Private Sub OnAppointmentTemplateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppointmentTemplateCombo.SelectedIndexChanged
        MyUserSettings.AppointmentTemplate = AppointmentTemplateCombo.Text
    End Sub


    Private Sub OnSmtpFromAddressChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SmtpFromAddressBox.TextChanged
        MyUserSettings.EmailSetupUser.SmtpFromAddress = SmtpFromAddressBox.Text
    End Sub

    Private Sub OnSmtpFromNameChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SmtpFromNameBox.TextChanged
        MyUserSettings.EmailSetupUser.SmtpFromName = SmtpFromNameBox.Text
    End Sub

    Private Sub OnAttachPathChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileAttachPathBox.TextChanged
        MyUserSettings.FileAttachPath = FileAttachPathBox.Text
    End Sub

    Private Sub OnSmtpPortChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SmtpPortBox.TextChanged
        ' The port is stored as the raw text of the box, with no numeric check here.
        MyUserSettings.EmailSetupUser.SmtpPort = SmtpPortBox.Text
    End Sub

    Private Sub OnSmtpServerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SmtpServerBox.TextChanged
        MyUserSettings.EmailSetupUser.SmtpServer = SmtpServerBox.Text
    End Sub

    Private Sub OnSmtpPasswordChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SmtpPasswordBox.TextChanged
        ' The password is copied into the settings object as typed, on each keystroke.
        MyUserSettings.EmailSetupUser.SmtpPassword = SmtpPasswordBox.Text
    End Sub

    Private Sub OnSmtpSslChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SmtpSslCheckBox.CheckedChanged
        MyUserSettings.EmailSetupUser.SmtpIsSSL = SmtpSslCheckBox.Checked
    End Sub

    Private Sub OnProformPathChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProformPathBox.TextChanged
        MyUserSettings.ProformPath = ProformPathBox.Text
    End Sub


    Private Sub OnNewItemColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewItemColorCombo.SelectedIndexChanged
        MyUserSettings.NewItemColor = NewItemColorCombo.Text
    End Sub

    ''' <summary>
    ''' Stores the rate in minutes and converts it to the timer interval in milliseconds, so 15
    ''' gives 900000. Values below 15 show the warning label.
    ''' </summary>
    Private Sub OnRefreshRateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshRateUpDown.ValueChanged
        MyUserSettings.RefreshRate = Convert.ToInt32(RefreshRateUpDown.Value)
        RefreshIntervalTimer.Interval = Convert.ToInt32(RefreshRateUpDown.Value * 60000)
        If (RefreshRateUpDown.Value < 15) Then
            RefreshRateWarningLabel.Visible = True
        Else
            RefreshRateWarningLabel.Visible = False
        End If
    End Sub

    Private Sub OnSpeedWheelChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeedWheelUpDown.ValueChanged
        MyUserSettings.SpeedWheel = Convert.ToInt32(SpeedWheelUpDown.Value)
    End Sub


    ''' <summary>
    ''' Acts as a one-shot timer: it hides both notices and disables itself, and the save handler
    ''' enables it again.
    ''' </summary>
    Private Sub HideSettingsControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoticeTimer.Tick
        SavedNoticeLabel.Visible = False
        RestartNoticeLabel.Visible = False
        NoticeTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Double-clicking an entry moves it from NoMatchItems, shown in MatchListBox, to
    ''' NoMatchListBox, shown in UnmatchedListBox. The item is added to the target and that box
    ''' rebound before it is removed from the source, then the notice asks for a refresh.
    ''' </summary>
    Private Sub ExcludeSelectedMatch(ByVal sender As Object, ByVal e As System.EventArgs) Handles MatchListBox.DoubleClick
        If Not MatchListBox.SelectedItem Is Nothing Then
            NoMatchListBox.Add(MatchListBox.SelectedItem)
            RefreshNoMatchList()
            NoMatchItems.Remove(MatchListBox.SelectedItem)
            RefreshMatchList()

            RefreshNeededLabel.Visible = True
        End If

    End Sub


    Private Sub OnNoMatchListClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The reverse move: the entry goes from NoMatchListBox back into NoMatchItems, and both boxes
    ''' are rebound.
    ''' </summary>
    Private Sub IncludeSelectedNoMatch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnmatchedListBox.DoubleClick
        If Not UnmatchedListBox.SelectedItem Is Nothing Then
            NoMatchItems.Add(UnmatchedListBox.SelectedItem)
            RefreshMatchList()
            NoMatchListBox.Remove(UnmatchedListBox.SelectedItem)
            RefreshNoMatchList()

            RefreshNeededLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Setting DataSource to Nothing before reassigning the same list makes the list box rebuild
    ''' its items from the list's current contents. Layout is suspended so the rebuild does not
    ''' redraw in between.
    ''' </summary>
    Private Sub RefreshMatchList()
        MatchListBox.SuspendLayout()
        MatchListBox.DataSource = Nothing
        MatchListBox.DataSource = NoMatchItems
        MatchListBox.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Same rebind for UnmatchedListBox over NoMatchListBox.
    ''' </summary>
    Private Sub RefreshNoMatchList()
        UnmatchedListBox.SuspendLayout()
        UnmatchedListBox.DataSource = Nothing
        UnmatchedListBox.DataSource = NoMatchListBox
        UnmatchedListBox.ResumeLayout()
    End Sub
#End Region

End Class
End Namespace

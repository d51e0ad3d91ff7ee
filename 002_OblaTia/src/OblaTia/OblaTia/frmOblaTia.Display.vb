' Connects the settings combo boxes to the month view and main calendar, builds the calendar items
' shown for the loaded records, and styles those items. Option Compare Text makes every string =
' and > in the file case-insensitive, including each Select Case on combo text. The combo handlers
' map the selected text to a calendar setting and store that text in MyUserSettings. PlaceItems
' turns each record in MySpData into a CalendarItem and passes it through FormatCalendarItem,
' which walks the MyCustomDisplay rules down through ApplyFillField, TryApplyMatch and
' ApplyDisplayMatch. ProFormDatetoDate and NormalizeTimeText turn stored eight-digit dates and
' time text into DateTime values.
Option Compare Text
Imports System.Windows.Forms.Calendar
Imports System.Drawing.Drawing2D
Imports System.IO
Imports App

Namespace OblaTia.OblaTia
Partial Public Class frmOblaTia
    Inherits Form

    ''' <summary>
    ''' Maps the combo's text to a DayOfWeek by comparing it with seven resource strings. If the
    ''' text matches none of them, day is not assigned, so the caller's value stays as it was. Each
    ''' caller seeds day with the calendar's current setting, so text that matches nothing leaves
    ''' that setting unchanged.
    ''' </summary>
    Private Sub ReadDayOfWeek(ByVal combo As ComboBox, ByRef day As System.DayOfWeek)
        Select Case combo.Text
            Case My.Resources.ResString5
                day = DayOfWeek.Sunday
            Case My.Resources.ResString6
                day = DayOfWeek.Monday
            Case My.Resources.ResString7
                day = DayOfWeek.Tuesday
            Case My.Resources.ResString8
                day = DayOfWeek.Wednesday
            Case My.Resources.ResString9
                day = DayOfWeek.Thursday
            Case My.Resources.ResString10
                day = DayOfWeek.Friday
            Case My.Resources.ResString11
                day = DayOfWeek.Saturday
        End Select
    End Sub

    ''' <summary>
    ''' Text that matches none of the four resource strings leaves CalendarView.SelectionMode
    ''' unchanged, but the text is still written to MyUserSettings.
    ''' </summary>
    Private Sub ApplySelectionMode(sender As Object, e As EventArgs) Handles SelectionModeCombo.SelectedIndexChanged
        Select Case SelectionModeCombo.Text
            Case My.Resources.ResString12
                CalendarView.SelectionMode = MonthView.MonthViewSelection.Manual
            Case My.Resources.ResString14
                CalendarView.SelectionMode = MonthView.MonthViewSelection.Day
            Case My.Resources.ResString16
                CalendarView.SelectionMode = MonthView.MonthViewSelection.WorkWeek
            Case My.Resources.ResString18
                CalendarView.SelectionMode = MonthView.MonthViewSelection.Week
        End Select
        MyUserSettings.SelectionMode = SelectionModeCombo.Text
    End Sub

    Private Sub OnWorkWeekStartChanged(sender As Object, e As EventArgs) Handles WorkWeekStartCombo.SelectedIndexChanged
        Dim ThisCalendar As MonthView = CalendarView
        ' Seeding with the current WorkWeekStart means combo text that matches no day writes back
        ' the same value.
        Dim WorkingField As DayOfWeek = ThisCalendar.WorkWeekStart

        ReadDayOfWeek(WorkWeekStartCombo, WorkingField)

        ThisCalendar.WorkWeekStart = WorkingField
        MyUserSettings.WorkWeekStart = WorkWeekStartCombo.Text
    End Sub

    Private Sub OnWorkWeekEndChanged(sender As Object, e As EventArgs) Handles WorkWeekEndCombo.SelectedIndexChanged
        Dim ThisCalendar As MonthView = CalendarView
        ' Same pattern as the work-week start handler: an unmatched day name writes back the
        ' current WorkWeekEnd.
        Dim WorkingField As DayOfWeek = ThisCalendar.WorkWeekEnd

        ReadDayOfWeek(WorkWeekEndCombo, WorkingField)

        ThisCalendar.WorkWeekEnd = WorkingField
        MyUserSettings.WorkWeekEnd = WorkWeekEndCombo.Text
    End Sub

    Private Sub OnFirstDayOfWeekChanged(sender As Object, e As EventArgs) Handles FirstDayOfWeekCombo.SelectedIndexChanged
        Dim ThisCalendar As MonthView = CalendarView
        Dim WorkingField As DayOfWeek = ThisCalendar.FirstDayOfWeek


        ReadDayOfWeek(FirstDayOfWeekCombo, WorkingField)

        ThisCalendar.FirstDayOfWeek = WorkingField
        ' The new first day is applied to the month view at once, but RestartLabel is also shown
        ' with a resource message.
        RestartLabel.Text = My.Resources.ResString20
        RestartLabel.Visible = True
        MyUserSettings.FirstDayOfWeek = FirstDayOfWeekCombo.Text
    End Sub

    Private Sub OnTimeScaleChanged(sender As Object, e As EventArgs) Handles CalendarScaleCombo.SelectedIndexChanged

        ' Before the scale changes, converts the current scroll offset from time units into hours,
        ' rounded to whole hours. The code treats the numeric TimeScale as minutes per unit.
        ' Example: an offset of -16 at a 30-minute scale gives 16*30/60 = 8. Math.Round rounds
        ' halves to even, so a 2.5-hour position becomes 2.
        Dim Position As Double = Math.Round(CInt(-MainCalendar.TimeUnitsOffset) * MainCalendar.TimeScale / 60)
        Dim Position2 As Integer = Position


        ' Text that matches none of the five resource strings leaves TimeScale as it was. The
        ' scroll range and position below are then rebuilt for that same scale.
        Select Case CalendarScaleCombo.Text
            Case My.Resources.ResString21
                MainCalendar.TimeScale = CalendarTimeScale.SixtyMinutes
            Case My.Resources.ResString23
                MainCalendar.TimeScale = CalendarTimeScale.ThirtyMinutes
            Case My.Resources.ResString25
                MainCalendar.TimeScale = CalendarTimeScale.FifteenMinutes
            Case My.Resources.ResString27
                MainCalendar.TimeScale = CalendarTimeScale.TenMinutes
            Case My.Resources.ResString29
                MainCalendar.TimeScale = CalendarTimeScale.FiveMinutes
        End Select

        Dim UnitsInADayInMinutes As Integer = 1440 ' 60 mins * 24 hours
        ' One scroll step per time unit across a day. At a 15-minute scale the maximum is 1440/15
        ' = 96.
        Dim VScrollEndValue As Integer = Math.Round(UnitsInADayInMinutes / MainCalendar.TimeScale)
        ScrollBar.Minimum = 0
        ScrollBar.Maximum = VScrollEndValue
        ' Converts the saved hour back into units of the new scale, so the same time of day stays
        ' at the top. Example: 8 hours at a 15-minute scale gives a value of 8*60/15 = 32 and an
        ' offset of -32.
        ScrollBar.Value = Math.Round(Position2 * 60 / MainCalendar.TimeScale)
        MainCalendar.TimeUnitsOffset = 0 - ScrollBar.Value
        MainCalendar.Refresh()
        MyUserSettings.CalendarScale = CalendarScaleCombo.Text

    End Sub

    ''' <summary>
    ''' Rebuilds the whole item set from scratch on each call. Both listCalItem and the calendar's
    ''' Items are emptied first, so calling it again does not duplicate entries.
    ''' </summary>
    Public Sub PlaceItems()
        Dim ProFormStartDate As Date
        Dim ProFormEndDate As Date
        Dim SPItem As CalendarItem
        Dim SMS As MySoftProData
        Dim CTC As MyClosingTimeChange
        Dim WorkingItem As CalendarItem


        listCalItem.Clear()
        MainCalendar.Items.Clear()



        ' Turns the loaded data's start and end dates into DateTime values. A date of zero or less
        ' comes back as Nothing, which is DateTime.MinValue.
        ProFormStartDate = ProFormDatetoDate(MySpDataStartDate, My.Resources.ResString31)
        ProFormEndDate = ProFormDatetoDate(MySpDataEndDate, My.Resources.ResString31)


        ' An unset ViewStart stops the data check with a message, but the loop below still runs.
        If MainCalendar.ViewStart = Nothing Then
            MsgBox(My.Resources.ResString32)
        ElseIf MainCalendar.ViewIntersects(ProFormStartDate, ProFormEndDate) = False Then
            ' When the visible range falls outside the loaded date range, both ranges are passed
            ' to CalendarCheckForMoreData.
            CalendarCheckForMoreData(ProFormStartDate, ProFormEndDate, MainCalendar.ViewStart, MainCalendar.ViewEnd)
        End If

        For Each SMS In MySpData
            SPItem = New CalendarItem(MainCalendar)

            ' make special runs into synthetic appointments
            If SMS.CalendarItem.Text > "" Then
                ' A record whose own CalendarItem already has text is copied as it is, only when
                ' visible. It skips the template, the timing rules and every display rule, and the
                ' GoTo moves straight to the next record.
                If MainCalendar.ViewIntersects(SMS.CalendarItem.StartDate, SMS.CalendarItem.EndDate) Then
                    SPItem.StartDate = SMS.CalendarItem.StartDate
                    SPItem.EndDate = SMS.CalendarItem.EndDate
                    SPItem.Text = SMS.CalendarItem.Text
                    SPItem.BackgroundColor = SMS.CalendarItem.BackgroundColor
                    SPItem.Image = SMS.CalendarItem.Image
                    SPItem.ImageAlign = SMS.CalendarItem.ImageAlign
                    SPItem.Tag = SMS
                    listCalItem.Add(SPItem)
                End If
                GoTo NextSoftProData
            End If


            ' Only records whose SettDate is above the numeric threshold in ResString77 become
            ' appointments. Others are silently dropped.
            If SMS.SettDate > CType(My.Resources.ResString77, Double) Then
                ' With no settlement time, the item spans the two resource times on that date. The
                ' end gets 59 extra seconds so it covers its last minute in full.
                If SMS.SettTime Is Nothing Or SMS.SettTime = "" Then
                    SPItem.StartDate = ProFormDatetoDate(SMS.SettDate, My.Resources.ResString36)
                    SPItem.EndDate = ProFormDatetoDate(SMS.SettDate, My.Resources.ResString37).AddSeconds(59)
                Else
                    SPItem.StartDate = ProFormDatetoDate(SMS.SettDate, SMS.SettTime)
                    ' The length comes from company settings: TimePurchaseDelta when PurcRefi
                    ' equals the resource value, otherwise TimeRefiDelta.
                    If SMS.PurcRefi = My.Resources.ResString38 Then
                        SPItem.EndDate = SPItem.StartDate.AddMinutes(MyCompanySettings.TimePurchaseDelta)
                    Else
                        SPItem.EndDate = SPItem.StartDate.AddMinutes(MyCompanySettings.TimeRefiDelta)
                    End If
                End If

                SPItem.Text = SetupHelper.FillTemplate(MyCompanySettings.ItemText, SMS)
                ' The template is filled from the record first, and the result is then evaluated
                ' for embedded expressions. The order matters because the expressions can only see
                ' the filled-in values.
                SPItem.Text = SetupHelper.EvaluateEmbeddedExpression(SPItem.Text)
                ' Tag must hold the record: FormatCalendarItem casts Tag back to MySoftProData,
                ' and the closing-time loop reads Tag.FirmFile through late binding.
                SPItem.Tag = SMS

                If MainCalendar.ViewIntersects(SPItem) Then

                    ' Every fill field is tried in turn against the display rules whose Master
                    ' equals the paired resource name. A later rule that sets the background color
                    ' or pattern replaces an earlier one, while images from several rules are
                    ' stacked.
                    SPItem = FormatCalendarItem(CustomFillFields.Closer, My.Resources.ResString39, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.County, My.Resources.ResString40, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Escrower, My.Resources.ResString41, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Examiner, My.Resources.ResString42, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.MktSource, My.Resources.ResString43, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Office, My.Resources.ResString44, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.ProdCode, My.Resources.ResString45, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.SettStat, My.Resources.ResString46, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Ag701Nam, My.Resources.ResString47, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Ag701Frm, My.Resources.ResString48, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Ag702Nam, My.Resources.ResString49, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.Ag702Frm, My.Resources.ResString50, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.LenName, My.Resources.ResString51, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.StateLet, My.Resources.ResString52, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.PropZip, My.Resources.ResString53, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.LoanPrcr, My.Resources.ResString54, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.LoanOfcr, My.Resources.ResString55, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.SvrName, My.Resources.ResString56, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.MtbName, My.Resources.ResString57, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.ByrName, My.Resources.ResString58, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.SlrName, My.Resources.ResString59, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.UndName, My.Resources.ResString60, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.PolcType, My.Resources.ResString61, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.UAgentNo, My.Resources.ResString62, SPItem)
                    SPItem = FormatCalendarItem(CustomFillFields.PurcRefi, My.Resources.ResString63, SPItem)
                    ' A per-file closing time replaces the default length. Only the first entry
                    ' whose FirmFile matches is used. The start time is not changed.
                    For Each CTC In MyClosingTimeChange
                        If SPItem.Tag IsNot Nothing Then
                            If SPItem.Tag.FirmFile IsNot Nothing Then
                                If CTC.FirmFile = SPItem.Tag.FirmFile Then
                                    SPItem.EndDate = SPItem.StartDate.AddMinutes(CTC.ClosingTime)
                                    Exit For
                                End If
                            End If

                        End If
                    Next

                    listCalItem.Add(SPItem)

                End If
            End If
NextSoftProData:
        Next

        ' The calendar is filled only from listCalItem, and each item is checked against the view
        ' again before it is added.
        MainCalendar.Items.Clear()
        For Each WorkingItem In listCalItem
            If MainCalendar.ViewIntersects(WorkingItem) Then
                MainCalendar.Items.Add(WorkingItem)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Picks which display property to set by comparing the upper-cased PropertyToControl with
    ''' three resource names. Anything else does nothing. locked is set to True after a background
    ''' color or pattern is applied.
    ''' </summary>
    Private Shared Sub ApplyDisplayMatch(ByRef item As CalendarItem, ByRef locked As Boolean, ByVal display As CustomDisplay, ByVal match As MatchValueList)

        If display.PropertyToControl.ToUpper = CStr(My.Resources.ResString65) Then
            ' Color.FromName does not throw for a name it does not recognize. It returns a color
            ' that is not a known color.
            item.BackgroundColor = Color.FromName(match.PropertyToApply)
            locked = True
        ElseIf display.PropertyToControl.ToUpper = CStr(My.Resources.ResString66) Then
            ' Enum.Parse ignores case here but throws for a name that is not a HatchStyle member.
            ' This branch has no Try, so that exception reaches the caller.
            item.Pattern = CType([Enum].Parse(GetType(HatchStyle), match.PropertyToApply, True), HatchStyle)
            item.PatternColor = Color.FromName(match.HatchColor)
            locked = True
        ElseIf display.PropertyToControl.ToUpper = CStr(My.Resources.ResString67) Then
            Try
                If IO.File.Exists(match.PropertyToApply) = True Then
                    ' The image is read into memory before it is decoded, so the image does not
                    ' keep the file open.
                    Dim PathImage As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(match.PropertyToApply)))
                    If item.Image Is Nothing Then
                        item.Image = PathImage
                    Else
                        Dim WorkingImage As System.Drawing.Image = item.Image


                        ' With an image already present, the new image and the existing one are
                        ' passed in that order to StackImagesVertically. Both are cast to Bitmap,
                        ' and an image that is not a Bitmap throws inside the Try.
                        Dim CombinedImage As Bitmap = SetupHelper.StackImagesVertically(CType(PathImage, Bitmap), CType(WorkingImage, Bitmap))
                        item.Image = CombinedImage
                    End If
                    ' An alignment that matches neither resource value leaves ImageAlign
                    ' unchanged.
                    If match.ImageAlignment IsNot Nothing Then
                        Select Case match.ImageAlignment
                            Case My.Resources.ResString68
                                item.ImageAlign = CalendarItemImageAlign.West
                            Case My.Resources.ResString70
                                item.ImageAlign = CalendarItemImageAlign.East
                        End Select
                    End If
                End If
            Catch EX As Exception

            End Try
        End If
    End Sub
    Private Shared Sub TryApplyMatch(ByVal value As String, ByVal item As CalendarItem, ByVal locked As Boolean, ByVal data As MySoftProData, ByVal display As CustomDisplay, ByVal match As MatchValueList)
        ' The caller has already upper-cased value, so an exact match compares upper-case text on
        ' both sides.
        If match.MatchValue.ToUpper = value Then
            ApplyDisplayMatch(item, locked, display, match)
        ElseIf match.MatchValue.EndsWith(CStr(My.Resources.ResString72)) Then
            If value.Length > match.MatchValue.Length - 1 Then
                If match.MatchValue.ToUpper.Substring(0, match.MatchValue.Length - 1) = value.Substring(0, match.MatchValue.Length - 1) Then
                    ApplyDisplayMatch(item, locked, display, match)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the record property that belongs to the fill field, upper-cases it and passes it on.
    ''' A property that is Nothing is skipped, and a field not listed here does nothing.
    ''' </summary>
    Private Shared Sub ApplyFillField(ByVal field As CustomFillFields, ByVal item As CalendarItem, ByVal locked As Boolean, ByVal data As MySoftProData, ByVal display As CustomDisplay, ByVal match As MatchValueList)
        Select Case field
            Case CustomFillFields.Closer
                If data.Closer IsNot Nothing Then TryApplyMatch(data.Closer.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.County
                If data.County IsNot Nothing Then TryApplyMatch(data.County.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Escrower
                If data.Escrower IsNot Nothing Then TryApplyMatch(data.Escrower.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Examiner
                If data.Examiner IsNot Nothing Then TryApplyMatch(data.Examiner.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.MktSource
                If data.MktSourc IsNot Nothing Then TryApplyMatch(data.MktSourc.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Office
                If data.Office IsNot Nothing Then TryApplyMatch(data.Office.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.ProdCode
                If data.ProdCode IsNot Nothing Then TryApplyMatch(data.ProdCode.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.SettStat
                If data.SettStat IsNot Nothing Then TryApplyMatch(data.SettStat.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Ag701Nam
                If data.Ag701Nam IsNot Nothing Then TryApplyMatch(data.Ag701Nam.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Ag701Frm
                If data.Ag701Frm IsNot Nothing Then TryApplyMatch(data.Ag701Frm.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Ag702Nam
                If data.Ag702Nam IsNot Nothing Then TryApplyMatch(data.Ag702Nam.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.Ag702Frm
                If data.Ag702Frm IsNot Nothing Then TryApplyMatch(data.Ag702Frm.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.LenName
                If data.LenName IsNot Nothing Then TryApplyMatch(data.LenName.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.StateLet
                If data.StateLet IsNot Nothing Then TryApplyMatch(data.StateLet.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.PropZip
                If data.PropZIP IsNot Nothing Then TryApplyMatch(data.PropZIP.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.LoanPrcr
                If data.LoanPrcr IsNot Nothing Then TryApplyMatch(data.LoanPrcr.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.LoanOfcr
                If data.LoanOfcr IsNot Nothing Then TryApplyMatch(data.LoanOfcr.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.SvrName
                If data.SvrName IsNot Nothing Then TryApplyMatch(data.SvrName.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.MtbName
                If data.MtbName IsNot Nothing Then TryApplyMatch(data.MtbName.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.ByrName
                If data.ByrName IsNot Nothing Then TryApplyMatch(data.ByrName.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.SlrName
                If data.SlrName IsNot Nothing Then TryApplyMatch(data.SlrName.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.UndName
                If data.UndName IsNot Nothing Then TryApplyMatch(data.UndName.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.PolcType
                If data.PolcType IsNot Nothing Then TryApplyMatch(data.PolcType.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.UAgentNo
                If data.UAgentNo IsNot Nothing Then TryApplyMatch(data.UAgentNo.ToUpper, item, locked, data, display, match)
            Case CustomFillFields.PurcRefi
                If data.PurcRefi IsNot Nothing Then TryApplyMatch(data.PurcRefi.ToUpper, item, locked, data, display, match)
        End Select
    End Sub
    ''' <summary>
    ''' Changes the passed item in place and returns that same item, so the reassignments in
    ''' PlaceItems keep the same object. An item or Tag of Nothing returns the item untouched. A Tag
    ''' that is not a MySoftProData makes the cast throw.
    ''' </summary>
    Public Function FormatCalendarItem(ByVal WorkingField As CustomFillFields, ByVal UpdatingField As String, ByVal Item As CalendarItem) As CalendarItem
        ' this processes the input into the diplay item

        Dim LockItem As Boolean = False
        Dim Workingitem As MySoftProData

        If Item IsNot Nothing Then
            If Item.Tag IsNot Nothing Then
                Workingitem = CType(Item.Tag, MySoftProData)
                For Each WorkingCustomDisplay As CustomDisplay In MyCustomDisplay
                    ' Only display rules whose Master equals UpdatingField are used, compared
                    ' without regard to case. A rule with no UpdateItems is skipped.
                    If WorkingCustomDisplay.Master.ToUpper = UpdatingField.ToUpper Then
                        If WorkingCustomDisplay.UpdateItems IsNot Nothing Then
                            For Each WorkingMatchValueList As MatchValueList In WorkingCustomDisplay.UpdateItems
                                ApplyFillField(WorkingField, Item, LockItem, Workingitem, WorkingCustomDisplay, WorkingMatchValueList)
                            Next
                        End If
                    End If
                Next
            End If
        End If
        Return Item
    End Function
    ''' <summary>
    ''' Opens the closing-time editor as a modeless window on the given item, offset 160 pixels
    ''' right and down from this form.
    ''' </summary>
    Private Sub ShowClosingTimeEditor(ByVal item As CalendarItem)
        Dim WorkingItem As New frmEditClosingTime
        Dim FLoc As Point
        With WorkingItem
            .TheCalendarItem = item
            FLoc = Location
            FLoc.Offset(160, 160)
            .Show()
            ' Location is set after Show, so the placement applied from the start position when
            ' the form is shown does not override it.
            .Location = FLoc
        End With
    End Sub

    ''' <summary>
    ''' Opens the add/edit form as a modeless window for the given item. It receives this form's
    ''' MyCompanySettings and MyUserSettings, and is placed 60 pixels right and down from this form.
    ''' </summary>
    Private Sub ShowAddEditItemForm(ByVal item As CalendarItem)
        Dim WorkingItem As New frmAddEditItem
        Dim FLoc As Point
        With WorkingItem
            .MyCompanySettings = New CompanySetup
            .MyCompanySettings = MyCompanySettings
            .MyUserSettings = New UserSetup
            .MyUserSettings = MyUserSettings
            FLoc = Location
            .HeaderLabel.Text = CStr(My.Resources.ResString73)
            .TheCalendarItem = item
            FLoc.Offset(60, 60)
            .Show()
            .Location = FLoc
        End With
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Function DayOfWeekToIndex(ByVal day As System.DayOfWeek) As Integer
        Select Case day
            Case DayOfWeek.Sunday
            Case DayOfWeek.Monday
            Case DayOfWeek.Tuesday
            Case DayOfWeek.Wednesday
            Case DayOfWeek.Thursday
            Case DayOfWeek.Friday
            Case DayOfWeek.Saturday
        End Select
    End Function
    ''' <summary>
    ''' ValIn must have eight digits: the first four are the year, the next two the month, the last
    ''' two the day. Zero or a negative value returns Nothing. The text is built month first and
    ''' parsed as such whatever the current culture.
    ''' </summary>
    Public Function ProFormDatetoDate(ByVal ValIn As Integer, ByVal TimeIn As String) As DateTime

        ' Substring assumes the value has at least eight digits. A shorter positive number throws
        ' ArgumentOutOfRangeException, and text that is not a valid date makes Date.Parse throw
        ' FormatException.
        If ValIn > 0 Then
            ' ValIn = 20010101
            Dim SpYearstring As String = CStr(ValIn)
            Dim SPYear As String = SpYearstring.Substring(0, 4)
            Dim SPMonth As String = SpYearstring.Substring(4, 2)
            Dim SPDate As String = SpYearstring.Substring(6, 2)
            ' Example: 20240315 gives month 03, day 15 and year 2024. These are joined with the
            ' ResString74 separator, and the normalized time follows after ResString75.
            Return Date.Parse(SPMonth & My.Resources.ResString74 & SPDate & My.Resources.ResString74 & SPYear & My.Resources.ResString75 & NormalizeTimeText(TimeIn), Globalization.CultureInfo.InvariantCulture)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the hour and minute from time text that ends in a two-character postfix. Hours are
    ''' the text before the first ResString78. Minutes start just after it and take as many
    ''' characters as lie between the ResString78 and ResString75 positions.
    ''' </summary>
    Private Function NormalizeTimeText(ByVal timeText As String) As String 'Changing Time From String With am/pm to Domain Formating 13:22"
        If timeText IsNot Nothing Then
            If timeText > "" Then
                Dim WorkingString As String = timeText
                Dim hh, mm As Integer
                Dim Mins, Hours, Postfix As String
                Postfix = WorkingString.Substring(WorkingString.Length - 2, 2)
                Hours = WorkingString.Substring(0, WorkingString.IndexOf(CStr(My.Resources.ResString78)))
                Mins = WorkingString.Substring(WorkingString.IndexOf(CStr(My.Resources.ResString78)) + 1, WorkingString.IndexOf(CStr(My.Resources.ResString75)) - WorkingString.IndexOf(CStr(My.Resources.ResString78)))
                hh = CInt(Hours)
                ' With the ResString79 postfix, hours below 12 get 12 added, so 3 becomes 15. With
                ' any other postfix, hour 12 is replaced by the ResString80 text. The next test
                ' then finds that text equal to, not greater than, ResString80 and leaves it.
                If Postfix = My.Resources.ResString79 Then
                    If hh < 12 Then
                        hh += 12
                    End If
                ElseIf hh = 12 Then
                    Hours = My.Resources.ResString80
                End If
                ' Single-digit hours get the ResString77 text in front, so 9 becomes that text
                ' followed by 9. Hours from 10 up that compare above ResString80 are written back
                ' from the number.
                If hh < 10 Then
                    Hours = CStr(My.Resources.ResString77) & hh.ToString
                ElseIf Hours > CStr(My.Resources.ResString80) Then
                    Hours = hh.ToString
                End If
                mm = CInt(Mins)
                ' Minutes get the same padding as hours: 5 becomes the ResString77 text followed
                ' by 5.
                If mm < 10 Then
                    Mins = CStr(My.Resources.ResString77) & mm.ToString
                Else
                    Mins = mm.ToString
                End If

                Return Hours & CStr(My.Resources.ResString78) & Mins
            End If
        End If
        ' Nothing or empty time text gives an empty string. ProFormDatetoDate then parses the date
        ' followed by the separator alone.
        Return ""
    End Function

End Class
End Namespace

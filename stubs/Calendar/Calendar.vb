' Stand-in for the calendar control library (namespace System.Windows.Forms.Calendar) that OblaTia
' uses: a small working day-view calendar and month view with only the members OblaTia calls.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.Calendar

    ''' <summary>Minutes per time unit.</summary>
    Public Enum CalendarTimeScale
        SixtyMinutes = 60
        ThirtyMinutes = 30
        FifteenMinutes = 15
        TenMinutes = 10
        FiveMinutes = 5
    End Enum

    Public Enum CalendarDaysMode
        [Short]
        Expanded
    End Enum

    Public Enum CalendarItemImageAlign
        North
        East
        South
        West
    End Enum

    Public Class CalendarHighlightRange
        Public Property DayOfWeek As DayOfWeek
        Public Property StartTime As TimeSpan
        Public Property EndTime As TimeSpan
    End Class

    Public NotInheritable Class CalendarColorTable
        ''' <summary>Parses "#RRGGBB" or "RRGGBB" (hexadecimal) into an opaque colour.</summary>
        Public Shared Function FromHex(ByVal hex As String) As Color
            Return Color.FromArgb(255, Color.FromArgb(Convert.ToInt32(hex.TrimStart("#"c), 16)))
        End Function
    End Class

    Public Class CalendarDay
        Public Sub New(ByVal day As Date)
            [Date] = day
        End Sub
        Public ReadOnly Property [Date] As Date
    End Class

    Public Class CalendarItem
        Public Sub New(ByVal calendar As Calendar)
            Me.Calendar = calendar
        End Sub
        Public ReadOnly Property Calendar As Calendar
        Public Property Tag As Object
        Public Property StartDate As Date
        Public Property EndDate As Date
        Public Property Text As String = ""
        Public Property BackgroundColor As Color = Color.Empty
        Public Property PatternColor As Color = Color.Empty
        Public Property Pattern As HatchStyle = HatchStyle.Min
        Public Property Image As Image
        Public Property ImageAlign As CalendarItemImageAlign = CalendarItemImageAlign.West
        Public Property Selected As Boolean

        Public Sub ApplyColor(ByVal color As Color)
            BackgroundColor = color
        End Sub

        Friend Function Intersects(ByVal start As Date, ByVal [end] As Date) As Boolean
            Return StartDate < [end] AndAlso EndDate >= start
        End Function
    End Class

    Public Class CalendarItemEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As CalendarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As CalendarItem
    End Class

    Public Class CalendarItemCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal item As CalendarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As CalendarItem
    End Class

    Public Class CalendarDayEventArgs
        Inherits EventArgs
        Public Sub New(ByVal day As CalendarDay)
            CalendarDay = day
        End Sub
        Public ReadOnly Property CalendarDay As CalendarDay
    End Class

    Public Class CalendarLoadEventArgs
        Inherits EventArgs
        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            DateStart = start
            DateEnd = [end]
        End Sub
        Public ReadOnly Property DateStart As Date
        Public ReadOnly Property DateEnd As Date
    End Class

    ''' <summary>
    ''' Day view: one column a day from ViewStart to ViewEnd, one row a time unit of TimeScale
    ''' minutes, scrolled by TimeUnitsOffset (negative: later hours).
    ''' </summary>
    Public Class Calendar
        Inherits ScrollableControl
        Private Const HeaderHeight As Integer = 20, TimeWidth As Integer = 44, UnitHeight As Integer = 18
        Private _offset As Integer
        Private _scale As CalendarTimeScale = CalendarTimeScale.ThirtyMinutes
        Private _hover As CalendarItem

        Public Event LoadItems As EventHandler(Of CalendarLoadEventArgs)
        Public Event DayHeaderClick As EventHandler(Of CalendarDayEventArgs)
        Public Event ItemCreating As EventHandler(Of CalendarItemCancelEventArgs)
        Public Event ItemCreated As EventHandler(Of CalendarItemCancelEventArgs)
        Public Event ItemTextEditing As EventHandler(Of CalendarItemCancelEventArgs)
        Public Event ItemDeleting As EventHandler(Of CalendarItemCancelEventArgs)
        Public Event ItemClick As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemSelected As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemMouseHover As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemDeleted As EventHandler(Of CalendarItemEventArgs)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
            ViewStart = Date.Today
            ViewEnd = Date.Today
        End Sub

        Public Property AllowDelete As Boolean = True
        Public Property AllowItemEdit As Boolean = True
        Public Property AllowItemResize As Boolean = True
        Public Property HighlightRanges As CalendarHighlightRange() = New CalendarHighlightRange() {}
        Public Property ItemsTimeFormat As String = "t"
        Public Property DaysMode As CalendarDaysMode = CalendarDaysMode.Expanded
        Public Property SelectedElementStart As Object
        Public ReadOnly Property ViewStart As Date
        ''' <summary>The last day shown (a date, not the end of that day).</summary>
        Public ReadOnly Property ViewEnd As Date
        Public ReadOnly Property Items As New List(Of CalendarItem)

        Public Property TimeUnitsOffset As Integer
            Get
                Return _offset
            End Get
            Set(ByVal value As Integer)
                _offset = value
                Invalidate()
            End Set
        End Property

        Public Property TimeScale As CalendarTimeScale
            Get
                Return _scale
            End Get
            Set(ByVal value As CalendarTimeScale)
                _scale = value
                Invalidate()
            End Set
        End Property

        Public Sub SetViewRange(ByVal start As Date, ByVal [end] As Date)
            _ViewStart = start.Date
            _ViewEnd = If([end].Date < start.Date, start.Date, [end].Date)
            RaiseEvent LoadItems(Me, New CalendarLoadEventArgs(ViewStart, ViewEnd.AddDays(1)))
            Invalidate()
        End Sub

        Public Function ViewIntersects(ByVal start As Date, ByVal [end] As Date) As Boolean
            Return start < ViewEnd.AddDays(1) AndAlso [end] >= ViewStart
        End Function

        Public Function ViewIntersects(ByVal item As CalendarItem) As Boolean
            Return ViewIntersects(item.StartDate, item.EndDate)
        End Function

        Public Function GetSelectedItems() As IEnumerable(Of CalendarItem)
            Return Items.Where(Function(i) i.Selected).ToList()
        End Function

        Public Function ItemAt(ByVal p As Point) As CalendarItem
            For i As Integer = Items.Count - 1 To 0 Step -1
                For Each r As Rectangle In ItemBounds(Items(i))
                    If r.Contains(p) Then Return Items(i)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>Asks to edit the selected item's text; the handlers may cancel it.</summary>
        Public Sub ActivateEditMode()
            Dim item As CalendarItem = GetSelectedItems().FirstOrDefault()
            If item IsNot Nothing AndAlso AllowItemEdit Then
                RaiseEvent ItemTextEditing(Me, New CalendarItemCancelEventArgs(item))
            End If
        End Sub

        Public Overloads Sub Invalidate(ByVal item As CalendarItem)
            Invalidate()
        End Sub

        Private ReadOnly Property DayCount As Integer
            Get
                Return CInt((ViewEnd - ViewStart).TotalDays) + 1
            End Get
        End Property

        Private ReadOnly Property DayWidth As Integer
            Get
                Return Math.Max(1, (ClientSize.Width - TimeWidth) \ DayCount)
            End Get
        End Property

        Private Function TimeToY(ByVal day As Date, ByVal t As Date) As Integer
            Return HeaderHeight + CInt(((t - day).TotalMinutes / TimeScale + TimeUnitsOffset) * UnitHeight)
        End Function

        Private Function ItemBounds(ByVal item As CalendarItem) As List(Of Rectangle)
            Dim result As New List(Of Rectangle)
            For d As Integer = 0 To DayCount - 1
                Dim day As Date = ViewStart.AddDays(d)
                If item.Intersects(day, day.AddDays(1)) Then
                    Dim top As Integer = TimeToY(day, If(item.StartDate > day, item.StartDate, day))
                    Dim bottom As Integer = TimeToY(day, If(item.EndDate < day.AddDays(1), item.EndDate, day.AddDays(1)))
                    result.Add(New Rectangle(TimeWidth + d * DayWidth + 2, top, DayWidth - 6, Math.Max(UnitHeight, bottom - top)))
                End If
            Next
            Return result
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            For unit As Integer = 0 To ClientSize.Height \ UnitHeight
                Dim y As Integer = HeaderHeight + unit * UnitHeight
                Dim minutes As Integer = (unit - TimeUnitsOffset) * TimeScale
                If minutes Mod 60 = 0 AndAlso minutes >= 0 AndAlso minutes < 1440 Then
                    g.DrawString((minutes \ 60).ToString("00") & ":00", Font, Brushes.Gray, 2, y)
                End If
                g.DrawLine(Pens.Gainsboro, TimeWidth, y, ClientSize.Width, y)
            Next
            For d As Integer = 0 To DayCount - 1
                Dim x As Integer = TimeWidth + d * DayWidth
                g.FillRectangle(SystemBrushes.Control, x, 0, DayWidth, HeaderHeight)
                g.DrawString(ViewStart.AddDays(d).ToString("ddd d MMM"), Font, Brushes.Black, x + 2, 3)
                g.DrawLine(Pens.Silver, x, 0, x, ClientSize.Height)
            Next
            For Each item As CalendarItem In Items
                For Each r As Rectangle In ItemBounds(item)
                    Using back As New SolidBrush(If(item.BackgroundColor.IsEmpty, Color.LightSteelBlue, item.BackgroundColor))
                        g.FillRectangle(back, r)
                    End Using
                    If Not item.PatternColor.IsEmpty Then
                        Using hatch As New HatchBrush(item.Pattern, item.PatternColor, Color.Transparent)
                            g.FillRectangle(hatch, r)
                        End Using
                    End If
                    Dim textArea As Rectangle = r
                    If item.Image IsNot Nothing Then
                        Dim size As Integer = Math.Min(16, Math.Min(r.Width, r.Height))
                        Dim at As Point = r.Location
                        Select Case item.ImageAlign
                            Case CalendarItemImageAlign.East : at.X = r.Right - size
                            Case CalendarItemImageAlign.South : at.Y = r.Bottom - size
                            Case CalendarItemImageAlign.West : textArea = Rectangle.FromLTRB(r.Left + size, r.Top, r.Right, r.Bottom)
                            Case Else : textArea = Rectangle.FromLTRB(r.Left, r.Top + size, r.Right, r.Bottom)
                        End Select
                        g.DrawImage(item.Image, New Rectangle(at, New Size(size, size)))
                    End If
                    g.DrawString(item.Text, Font, Brushes.Black, textArea)
                    g.DrawRectangle(If(item.Selected, Pens.Black, Pens.SteelBlue), r)
                Next
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Y < HeaderHeight Then
                Dim d As Integer = (e.X - TimeWidth) \ DayWidth
                If e.X >= TimeWidth AndAlso d < DayCount Then
                    RaiseEvent DayHeaderClick(Me, New CalendarDayEventArgs(New CalendarDay(ViewStart.AddDays(d))))
                End If
                Return
            End If
            Dim item As CalendarItem = ItemAt(e.Location)
            For Each other As CalendarItem In Items
                other.Selected = other Is item
            Next
            SelectedElementStart = item
            Invalidate()
            If item IsNot Nothing Then
                RaiseEvent ItemClick(Me, New CalendarItemEventArgs(item))
                RaiseEvent ItemSelected(Me, New CalendarItemEventArgs(item))
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim item As CalendarItem = ItemAt(e.Location)
            If item IsNot Nothing Then
                RaiseEvent ItemDoubleClick(Me, New CalendarItemEventArgs(item))
            ElseIf e.Y >= HeaderHeight AndAlso e.X >= TimeWidth Then
                ' A double click on free time asks for a new item of one time unit there.
                Dim day As Date = ViewStart.AddDays(Math.Min(DayCount - 1, (e.X - TimeWidth) \ DayWidth))
                Dim start As Date = day.AddMinutes(((e.Y - HeaderHeight) \ UnitHeight - TimeUnitsOffset) * TimeScale)
                Dim created As New CalendarItem(Me) With {.StartDate = start, .EndDate = start.AddMinutes(TimeScale)}
                Dim args As New CalendarItemCancelEventArgs(created)
                RaiseEvent ItemCreating(Me, args)
                If Not args.Cancel Then
                    Items.Add(created)
                    RaiseEvent ItemCreated(Me, args)
                    Invalidate()
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item As CalendarItem = ItemAt(e.Location)
            If item IsNot _hover AndAlso item IsNot Nothing Then
                RaiseEvent ItemMouseHover(Me, New CalendarItemEventArgs(item))
            End If
            _hover = item
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Delete AndAlso AllowDelete Then
                For Each item As CalendarItem In GetSelectedItems()
                    Dim args As New CalendarItemCancelEventArgs(item)
                    RaiseEvent ItemDeleting(Me, args)
                    If Not args.Cancel Then
                        Items.Remove(item)
                        RaiseEvent ItemDeleted(Me, New CalendarItemEventArgs(item))
                    End If
                Next
                Invalidate()
            End If
        End Sub
    End Class

    ''' <summary>A month of days to pick the calendar's range from.</summary>
    Public Class MonthView
        Inherits ContainerControl

        Public Enum MonthViewSelection
            Manual
            Day
            WorkWeek
            Week
        End Enum

        Private Const TitleHeight As Integer = 20
        Private _start As Date = Date.Today, _end As Date = Date.Today
        Private _month As New Date(Date.Today.Year, Date.Today.Month, 1)
        Private _anchor As Date

        Public Event SelectionChanged As EventHandler

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property ArrowsColor As Color = SystemColors.Window
        Public Property ArrowsSelectedColor As Color = Color.Gold
        Public Property DayBackgroundColor As Color = Color.Empty
        Public Property DayGrayedText As Color = SystemColors.GrayText
        Public Property DaySelectedBackgroundColor As Color = SystemColors.Highlight
        Public Property DaySelectedColor As Color = SystemColors.WindowText
        Public Property DaySelectedTextColor As Color = SystemColors.HighlightText
        Public Property MonthTitleColor As Color = SystemColors.ActiveCaption
        Public Property MonthTitleColorInactive As Color = SystemColors.InactiveCaption
        Public Property MonthTitleTextColor As Color = SystemColors.ActiveCaptionText
        Public Property MonthTitleTextColorInactive As Color = SystemColors.InactiveCaptionText
        Public Property TodayBorderColor As Color = Color.Black
        Public Property DayNamesLength As Integer = 2
        Public Property MaxSelectionCount As Integer = 35
        Public Property ItemPadding As Padding
        Public Property WorkWeekStart As DayOfWeek = DayOfWeek.Monday
        Public Property WorkWeekEnd As DayOfWeek = DayOfWeek.Friday
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        Public Property SelectionMode As MonthViewSelection = MonthViewSelection.Manual

        Public Property SelectionStart As Date
            Get
                Return _start
            End Get
            Set(ByVal value As Date)
                _start = value.Date
                _month = New Date(_start.Year, _start.Month, 1)
                OnSelectionChanged()
            End Set
        End Property

        Public Property SelectionEnd As Date
            Get
                Return _end
            End Get
            Set(ByVal value As Date)
                _end = value.Date
                OnSelectionChanged()
            End Set
        End Property

        Private Sub OnSelectionChanged()
            Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private ReadOnly Property GridStart As Date
            Get
                Return _month.AddDays(-((7 + _month.DayOfWeek - FirstDayOfWeek) Mod 7))
            End Get
        End Property

        Private ReadOnly Property CellSize As Size
            Get
                Return New Size(Math.Max(1, ClientSize.Width \ 7), Math.Max(1, (ClientSize.Height - 2 * TitleHeight) \ 6))
            End Get
        End Property

        Private Function DayAt(ByVal p As Point) As Date?
            Dim row As Integer = (p.Y - 2 * TitleHeight) \ CellSize.Height, col As Integer = p.X \ CellSize.Width
            If p.Y < 2 * TitleHeight OrElse row > 5 OrElse col > 6 Then Return Nothing
            Return GridStart.AddDays(row * 7 + col)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics, cell As Size = CellSize
            Using title As New SolidBrush(MonthTitleColor), titleText As New SolidBrush(MonthTitleTextColor), arrows As New SolidBrush(ArrowsColor)
                g.FillRectangle(title, 0, 0, ClientSize.Width, TitleHeight)
                g.DrawString(_month.ToString("MMMM yyyy"), Font, titleText, ClientSize.Width \ 2 - 40, 3)
                g.DrawString("<", Font, arrows, 4, 3)
                g.DrawString(">", Font, arrows, ClientSize.Width - 14, 3)
            End Using
            For col As Integer = 0 To 6
                Dim name As String = CType((CInt(FirstDayOfWeek) + col) Mod 7, DayOfWeek).ToString()
                g.DrawString(name.Substring(0, Math.Min(name.Length, DayNamesLength)), Font, Brushes.Black, col * cell.Width + 2, TitleHeight + 3)
            Next
            Using selected As New SolidBrush(DaySelectedBackgroundColor), selectedText As New SolidBrush(DaySelectedTextColor),
                  grayed As New SolidBrush(DayGrayedText), text As New SolidBrush(ForeColor), today As New Pen(TodayBorderColor)
                For i As Integer = 0 To 41
                    Dim day As Date = GridStart.AddDays(i)
                    Dim r As New Rectangle((i Mod 7) * cell.Width, 2 * TitleHeight + (i \ 7) * cell.Height, cell.Width - 1, cell.Height - 1)
                    Dim isSelected As Boolean = day >= _start AndAlso day <= _end
                    If isSelected Then g.FillRectangle(selected, r)
                    g.DrawString(day.Day.ToString(), Font, If(isSelected, selectedText, If(day.Month = _month.Month, text, grayed)), r.X + 2, r.Y + 1)
                    If day = Date.Today Then g.DrawRectangle(today, r)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Y < TitleHeight Then
                _month = _month.AddMonths(If(e.X < ClientSize.Width \ 2, -1, 1))
                Invalidate()
                Return
            End If
            Dim day As Date? = DayAt(e.Location)
            If Not day.HasValue Then Return
            _anchor = day.Value
            Dim first As Date = day.Value, last As Date = day.Value
            Select Case SelectionMode
                Case MonthViewSelection.WorkWeek
                    first = day.Value.AddDays(-((7 + day.Value.DayOfWeek - WorkWeekStart) Mod 7))
                    last = first.AddDays((7 + WorkWeekEnd - WorkWeekStart) Mod 7)
                Case MonthViewSelection.Week
                    first = day.Value.AddDays(-((7 + day.Value.DayOfWeek - FirstDayOfWeek) Mod 7))
                    last = first.AddDays(6)
            End Select
            SelectDays(first, last)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim day As Date? = DayAt(e.Location)
            If e.Button = MouseButtons.Left AndAlso SelectionMode = MonthViewSelection.Manual AndAlso day.HasValue Then
                Dim first As Date = If(day.Value < _anchor, day.Value, _anchor), last As Date = If(day.Value < _anchor, _anchor, day.Value)
                If (last - first).TotalDays < MaxSelectionCount AndAlso (first <> _start OrElse last <> _end) Then SelectDays(first, last)
            End If
        End Sub

        Private Sub SelectDays(ByVal first As Date, ByVal last As Date)
            _start = first
            _end = last
            OnSelectionChanged()
        End Sub
    End Class
End Namespace

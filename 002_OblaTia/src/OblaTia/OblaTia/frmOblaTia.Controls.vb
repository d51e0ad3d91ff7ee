' Declares the controls of one Windows Forms window as fields of frmOblaTia: text boxes, labels,
' combo boxes, tab pages, group boxes, list boxes, buttons, menu items, timers, a grid, a scroll
' bar, a calendar control and a tooltip. Each field is declared WithEvents, so a method of the
' class with a Handles clause naming that field is attached to the control's events, and
' reassigning the field moves those handlers to the new object. Each field is Friend, so any code
' in the same assembly can read or replace it. Apart from two buttons created at construction,
' each field starts as Nothing and must be assigned before use.
Namespace OblaTia.OblaTia
Partial Public Class frmOblaTia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field holds Nothing until something assigns it, as do the plain "As" fields after it.
    ''' Reading its Text before then throws NullReferenceException, and no Handles-clause handler is
    ''' attached until then.
    ''' </summary>
    Friend WithEvents ExaminerBox As System.Windows.Forms.TextBox
    Friend WithEvents WhoHasBox As System.Windows.Forms.TextBox
    Friend WithEvents MarketSourceBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Handlers declared with Handles FileMenuItem.Click run on the UI thread each time the item is
    ''' clicked, including through its keyboard shortcut if one is set.
    ''' </summary>
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' By the VScrollBar contract, a user scroll leaves Value between Minimum and Maximum -
    ''' LargeChange + 1. Code that maps Value to content must use that upper bound, not Maximum.
    ''' </summary>
    Friend WithEvents ScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents ProductCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents PurchaseRefiBox As System.Windows.Forms.TextBox
    Friend WithEvents Agent702NameBox As System.Windows.Forms.TextBox
    Friend WithEvents BuyerNameBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerBox As System.Windows.Forms.TextBox
    Friend WithEvents PropertyAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents CountyBox As System.Windows.Forms.TextBox
    Friend WithEvents Agent701NameBox As System.Windows.Forms.TextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents MonthLabel As System.Windows.Forms.Label
    Friend WithEvents YearLabel As System.Windows.Forms.Label
    Friend WithEvents WeekLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex on a TabControl is -1 when it has no tab pages. Handlers of its selection
    ''' events should guard against that case.
    ''' </summary>
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents QuickInfoTab As System.Windows.Forms.TabPage
    Friend WithEvents TrackingInfoTab As System.Windows.Forms.TabPage
    Friend WithEvents StatusCommentBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents LenderBox As System.Windows.Forms.TextBox
    Friend WithEvents LoanOfficerBox As System.Windows.Forms.TextBox
    Friend WithEvents LoanProcessorBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents OwnerLabel As System.Windows.Forms.Label
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents EndLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingLabel As System.Windows.Forms.Label
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents CloserBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents FirmFileBox As System.Windows.Forms.TextBox
    Friend WithEvents DisplaySetupTab As System.Windows.Forms.TabPage
    Friend WithEvents TitleHintLabel As System.Windows.Forms.Label
    Friend WithEvents ListLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents DurationLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing when nothing is chosen. Code
    ''' reading any combo here must handle that state.
    ''' </summary>
    Friend WithEvents SelectionModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ListCaption As System.Windows.Forms.Label
    Friend WithEvents FirstDayOfWeekCombo As System.Windows.Forms.ComboBox
    Friend WithEvents WorkWeekEndCombo As System.Windows.Forms.ComboBox
    Friend WithEvents WorkWeekStartCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CalendarScaleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SaveSettingsButton As System.Windows.Forms.Button
    Friend WithEvents RestartLabel As System.Windows.Forms.Label
    Friend WithEvents DecreaseOffsetButton As System.Windows.Forms.Button
    Friend WithEvents IncreaseOffsetButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents MainCalendar As System.Windows.Forms.Calendar.Calendar
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridLabel As System.Windows.Forms.Label
    Friend WithEvents OfficeBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' In DataGridView cell events, RowIndex is -1 when a column header is clicked. Indexing Rows
    ''' with it throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents EventGrid As System.Windows.Forms.DataGridView
    Friend WithEvents HighlightedItemBox As System.Windows.Forms.TextBox
    Friend WithEvents GridCaption As System.Windows.Forms.Label
    Friend WithEvents GridFooter As System.Windows.Forms.Label
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The New initializer creates this Button when the form object is constructed, so unlike the
    ''' plain fields it is never Nothing. Its Handles-clause handlers are attached from the start.
    ''' </summary>
    Friend WithEvents DaysModeButton As New System.Windows.Forms.Button
    ''' <summary>
    ''' This button is created at construction, the same as DaysModeButton. Replacing it later
    ''' detaches handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents NavButton As New System.Windows.Forms.Button
    Friend WithEvents EscrowerBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents SettlementStatusBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusDisplayTab As System.Windows.Forms.TabPage
    Friend WithEvents RefreshNeededLabel As System.Windows.Forms.Label
    Friend WithEvents StatusDisplaySaveButton As System.Windows.Forms.Button
    Friend WithEvents SettlementStatusGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FunctionsHintLabel As System.Windows.Forms.Label
    Friend WithEvents SecondaryFunctionsLabel As System.Windows.Forms.Label
    Friend WithEvents PrimaryFunctionsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing whenever this list, or the next one, has no
    ''' selection.
    ''' </summary>
    Friend WithEvents MatchListBox As System.Windows.Forms.ListBox
    Friend WithEvents UnmatchedListBox As System.Windows.Forms.ListBox
    Friend WithEvents UpperIncrementsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal. Setting it outside Minimum..Maximum throws
    ''' ArgumentOutOfRangeException, so values loaded from storage must be clamped before
    ''' assignment.
    ''' </summary>
    Friend WithEvents RefreshRateUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RefreshRateWarningLabel As System.Windows.Forms.Label
    Friend WithEvents LowerIncrementsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' This control also holds a Decimal Value, so conversions to Integer need an explicit cast.
    ''' </summary>
    Friend WithEvents SpeedWheelUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SavedNoticeLabel As System.Windows.Forms.Label
    Friend WithEvents WorkWeekGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OptionsTab As System.Windows.Forms.TabPage
    Friend WithEvents RestartNoticeLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsOkButton As System.Windows.Forms.Button
    Friend WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PasswordResetButton As System.Windows.Forms.Button
    Friend WithEvents SecurityAnswerHintLabel As System.Windows.Forms.Label
    Friend WithEvents SecurityQuestionLabel As System.Windows.Forms.Label
    Friend WithEvents HideSettingsButton As System.Windows.Forms.Button
    Friend WithEvents ServerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ProformPathButton As System.Windows.Forms.Button
    Friend WithEvents ProformPathBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerTwoLabel As System.Windows.Forms.Label
    Friend WithEvents FileAttachPathBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerOneLabel As System.Windows.Forms.Label
    Friend WithEvents FileAttachPathButton As System.Windows.Forms.Button
    Friend WithEvents AccountGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ShowSettingsButton As System.Windows.Forms.Button
    Friend WithEvents FunctionDefinitionLabel As System.Windows.Forms.Label
    Friend WithEvents FunctionNameLabel As System.Windows.Forms.Label
    Friend WithEvents SmtpFromAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpFromNameBox As System.Windows.Forms.TextBox
    Friend WithEvents DisplayGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewItemColorCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DialogLabel As System.Windows.Forms.Label
    Friend WithEvents AppointmentTemplateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents OutputTextLabel As System.Windows.Forms.Label
    Friend WithEvents ThemeLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTemplateCombo As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When this menu opens, its SourceControl property names the control that was right-clicked. A
    ''' shared handler can use that to tell which control the menu applies to.
    ''' </summary>
    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditItemMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendEmailMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendAppointmentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintReportButton As System.Windows.Forms.Button
    Friend WithEvents ItemStartBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemEndBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread only while Enabled is True. Setting
    ''' Interval below 1 millisecond throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents StartupTimer As System.Windows.Forms.Timer
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Tick handlers on this timer run on the UI thread, as with the other two timers. A slow
    ''' handler delays painting and input until it returns.
    ''' </summary>
    Friend WithEvents NoticeTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Changing Interval while this timer is enabled restarts the countdown. An interval taken from
    ''' a NumericUpDown Decimal must be converted to a positive Integer.
    ''' </summary>
    Friend WithEvents RefreshIntervalTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' A single ToolTip serves many controls. Each control's text is set through SetToolTip on this
    ''' instance, and disposing it removes every tip it shows.
    ''' </summary>
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Like every label here, this one raises events only to handlers that name it in a Handles
    ''' clause while the field is assigned.
    ''' </summary>
    Friend WithEvents EvalModeLabel As System.Windows.Forms.Label

End Class
End Namespace

Namespace OblaTia.OblaTia
Partial Public Class frmOblaTia
    Inherits System.Windows.Forms.Form

    Friend WithEvents NoteBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleBox As System.Windows.Forms.TextBox
    Friend WithEvents LocationBox As System.Windows.Forms.TextBox
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Inside this class, "ScrollBar" names this field rather than the ScrollBar type. Code that
    ''' needs the type here has to write it fully qualified.
    ''' </summary>
    Friend WithEvents ScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents StartTimeBox As System.Windows.Forms.TextBox
    Friend WithEvents EndTimeBox As System.Windows.Forms.TextBox
    Friend WithEvents SubjectBox As System.Windows.Forms.TextBox
    Friend WithEvents AttendeesBox As System.Windows.Forms.TextBox
    Friend WithEvents ReminderBox As System.Windows.Forms.TextBox
    Friend WithEvents RecurrenceBox As System.Windows.Forms.TextBox
    Friend WithEvents CategoryBox As System.Windows.Forms.TextBox
    Friend WithEvents PriorityBox As System.Windows.Forms.TextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents MonthLabel As System.Windows.Forms.Label
    Friend WithEvents YearLabel As System.Windows.Forms.Label
    Friend WithEvents WeekLabel As System.Windows.Forms.Label
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents DayTab As System.Windows.Forms.TabPage
    Friend WithEvents EventTab As System.Windows.Forms.TabPage
    Friend WithEvents SearchBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents FilterBox As System.Windows.Forms.TextBox
    Friend WithEvents SortBox As System.Windows.Forms.TextBox
    Friend WithEvents DetailBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents OwnerLabel As System.Windows.Forms.Label
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents EndLabel As System.Windows.Forms.Label
    Friend WithEvents RoomLabel As System.Windows.Forms.Label
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents AddressBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteBox As System.Windows.Forms.TextBox
    Friend WithEvents ReportTab As System.Windows.Forms.TabPage
    Friend WithEvents TitleHintLabel As System.Windows.Forms.Label
    Friend WithEvents ListLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents DurationLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ListCaption As System.Windows.Forms.Label
    Friend WithEvents ReminderCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PriorityCombo As System.Windows.Forms.ComboBox
    Friend WithEvents StatusCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ViewCombo As System.Windows.Forms.ComboBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' This field has the same name as the inherited Form.CancelButton property and hides it inside
    ''' this class. Plain "CancelButton" here means this Button field. Reach the form's Escape-key
    ''' button setting through MyBase.CancelButton.
    ''' </summary>
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel2 As System.Windows.Forms.Label
    ''' <summary>
    ''' MainCalendar and CalendarView are separate controls, so date or selection changes made on
    ''' one are not seen by the other unless code copies them across.
    ''' </summary>
    Friend WithEvents MainCalendar As System.Windows.Forms.Calendar.Calendar
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridLabel As System.Windows.Forms.Label
    Friend WithEvents GridFilterBox As System.Windows.Forms.TextBox
    Friend WithEvents EventGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GridSearchBox As System.Windows.Forms.TextBox
    Friend WithEvents GridCaption As System.Windows.Forms.Label
    Friend WithEvents GridFooter As System.Windows.Forms.Label
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaysModeButton As New System.Windows.Forms.Button
    Friend WithEvents NavButton As New System.Windows.Forms.Button
    Friend WithEvents ContactBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents CodeBox As System.Windows.Forms.TextBox
    Friend WithEvents FunctionsTab As System.Windows.Forms.TabPage
    Friend WithEvents FunctionsWarningLabel As System.Windows.Forms.Label
    Friend WithEvents FunctionsResetButton As System.Windows.Forms.Button
    Friend WithEvents FunctionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FunctionsHintLabel As System.Windows.Forms.Label
    Friend WithEvents SecondaryFunctionsLabel As System.Windows.Forms.Label
    Friend WithEvents PrimaryFunctionsLabel As System.Windows.Forms.Label
    Friend WithEvents PrimaryFunctionsList As System.Windows.Forms.ListBox
    Friend WithEvents SecondaryFunctionsList As System.Windows.Forms.ListBox
    Friend WithEvents UpperIncrementsLabel As System.Windows.Forms.Label
    Friend WithEvents UpperIncrementsUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RightIncrementsLabel As System.Windows.Forms.Label
    Friend WithEvents LowerIncrementsLabel As System.Windows.Forms.Label
    Friend WithEvents LowerIncrementsUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents GraphWarningLabel As System.Windows.Forms.Label
    Friend WithEvents InputFunctionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SetupTab As System.Windows.Forms.TabPage
    Friend WithEvents SetupWarningLabel As System.Windows.Forms.Label
    Friend WithEvents SetupResetButton As System.Windows.Forms.Button
    Friend WithEvents PasswordGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PasswordResetButton As System.Windows.Forms.Button
    Friend WithEvents SecurityAnswerHintLabel As System.Windows.Forms.Label
    Friend WithEvents SecurityQuestionLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordSetButton As System.Windows.Forms.Button
    Friend WithEvents ValidateGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AnswerTwoButton As System.Windows.Forms.Button
    Friend WithEvents AnswerTwoBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerTwoLabel As System.Windows.Forms.Label
    Friend WithEvents AnswerOneBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerOneLabel As System.Windows.Forms.Label
    Friend WithEvents AnswerOneButton As System.Windows.Forms.Button
    Friend WithEvents UserFunctionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InsertFunctionButton As System.Windows.Forms.Button
    Friend WithEvents FunctionDefinitionLabel As System.Windows.Forms.Label
    Friend WithEvents FunctionNameLabel As System.Windows.Forms.Label
    Friend WithEvents FunctionDefinitionBox As System.Windows.Forms.TextBox
    Friend WithEvents FunctionNameBox As System.Windows.Forms.TextBox
    Friend WithEvents ThemeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DialogCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DialogLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFontCombo As System.Windows.Forms.ComboBox
    Friend WithEvents OutputTextLabel As System.Windows.Forms.Label
    Friend WithEvents ThemeLabel As System.Windows.Forms.Label
    Friend WithEvents ThemeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GraphMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametricMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreaUnderCurveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParameterAreaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToCalendarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametersButton As System.Windows.Forms.Button
    Friend WithEvents FromBox As System.Windows.Forms.TextBox
    Friend WithEvents ToBox As System.Windows.Forms.TextBox
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents StdPhysButton As System.Windows.Forms.Button
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents AutoTimer As System.Windows.Forms.Timer
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PlottingLabel As System.Windows.Forms.Label

End Class
End Namespace

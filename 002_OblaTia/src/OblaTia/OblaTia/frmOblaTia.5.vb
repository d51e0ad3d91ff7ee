Imports App

Namespace OblaTia.OblaTia
Partial Public Class frmOblaTia
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim CalendarHighlightRange1 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange2 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange3 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange4 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange5 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOblaTia))
        Me.NoteBox = New System.Windows.Forms.TextBox()
        Me.TitleBox = New System.Windows.Forms.TextBox()
        Me.LocationBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.StartTimeBox = New System.Windows.Forms.TextBox()
        Me.EndTimeBox = New System.Windows.Forms.TextBox()
        Me.AttendeesBox = New System.Windows.Forms.TextBox()
        Me.ReminderBox = New System.Windows.Forms.TextBox()
        Me.RecurrenceBox = New System.Windows.Forms.TextBox()
        Me.CategoryBox = New System.Windows.Forms.TextBox()
        Me.PriorityBox = New System.Windows.Forms.TextBox()
        Me.SubjectBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.MonthLabel = New System.Windows.Forms.Label()
        Me.YearLabel = New System.Windows.Forms.Label()
        Me.WeekLabel = New System.Windows.Forms.Label()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.DayTab = New System.Windows.Forms.TabPage()
        Me.ContactBox = New System.Windows.Forms.TextBox()
        Me.GridLabel = New System.Windows.Forms.Label()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.GridFilterBox = New System.Windows.Forms.TextBox()
        Me.CodeBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.WebsiteBox = New System.Windows.Forms.TextBox()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.AddressBox = New System.Windows.Forms.TextBox()
        Me.SearchBox = New System.Windows.Forms.TextBox()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.FilterBox = New System.Windows.Forms.TextBox()
        Me.SortBox = New System.Windows.Forms.TextBox()
        Me.DetailBox = New System.Windows.Forms.TextBox()
        Me.EventTab = New System.Windows.Forms.TabPage()
        Me.EventGrid = New System.Windows.Forms.DataGridView()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.OwnerLabel = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.StartLabel = New System.Windows.Forms.Label()
        Me.EndLabel = New System.Windows.Forms.Label()
        Me.FunctionsTab = New System.Windows.Forms.TabPage()
        Me.FunctionsWarningLabel = New System.Windows.Forms.Label()
        Me.FunctionsResetButton = New System.Windows.Forms.Button()
        Me.FunctionsGroup = New System.Windows.Forms.GroupBox()
        Me.FunctionsHintLabel = New System.Windows.Forms.Label()
        Me.SecondaryFunctionsLabel = New System.Windows.Forms.Label()
        Me.PrimaryFunctionsLabel = New System.Windows.Forms.Label()
        Me.PrimaryFunctionsList = New System.Windows.Forms.ListBox()
        Me.SecondaryFunctionsList = New System.Windows.Forms.ListBox()
        Me.ReportTab = New System.Windows.Forms.TabPage()
        Me.UpperIncrementsLabel = New System.Windows.Forms.Label()
        Me.UpperIncrementsUpDown = New System.Windows.Forms.NumericUpDown()
        Me.RightIncrementsLabel = New System.Windows.Forms.Label()
        Me.LowerIncrementsLabel = New System.Windows.Forms.Label()
        Me.LowerIncrementsUpDown = New System.Windows.Forms.NumericUpDown()
        Me.GraphWarningLabel = New System.Windows.Forms.Label()
        Me.InputFunctionsGroup = New System.Windows.Forms.GroupBox()
        Me.ReminderCombo = New System.Windows.Forms.ComboBox()
        Me.PriorityCombo = New System.Windows.Forms.ComboBox()
        Me.StatusCombo = New System.Windows.Forms.ComboBox()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.DurationLabel = New System.Windows.Forms.Label()
        Me.TitleHintLabel = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.InfoLabel2 = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ViewCombo = New System.Windows.Forms.ComboBox()
        Me.CategoryCombo = New System.Windows.Forms.ComboBox()
        Me.ListCaption = New System.Windows.Forms.Label()
        Me.ListLabel = New System.Windows.Forms.Label()
        Me.SetupTab = New System.Windows.Forms.TabPage()
        Me.SetupWarningLabel = New System.Windows.Forms.Label()
        Me.SetupResetButton = New System.Windows.Forms.Button()
        Me.PasswordGroup = New System.Windows.Forms.GroupBox()
        Me.PasswordResetButton = New System.Windows.Forms.Button()
        Me.SecurityAnswerHintLabel = New System.Windows.Forms.Label()
        Me.SecurityQuestionLabel = New System.Windows.Forms.Label()
        Me.SmtpSslCheckBox = New System.Windows.Forms.CheckBox()
        Me.PasswordSetButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.SmtpPasswordBox = New System.Windows.Forms.TextBox()
        Me.DetailsBox = New System.Windows.Forms.TextBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.HintLabel2 = New System.Windows.Forms.Label()
        Me.SmtpServerBox = New System.Windows.Forms.TextBox()
        Me.SmtpPortBox = New System.Windows.Forms.TextBox()
        Me.ValidateGroup = New System.Windows.Forms.GroupBox()
        Me.AnswerTwoButton = New System.Windows.Forms.Button()
        Me.AnswerTwoBox = New System.Windows.Forms.TextBox()
        Me.AnswerTwoLabel = New System.Windows.Forms.Label()
        Me.AnswerOneBox = New System.Windows.Forms.TextBox()
        Me.AnswerOneLabel = New System.Windows.Forms.Label()
        Me.AnswerOneButton = New System.Windows.Forms.Button()
        Me.UserFunctionGroup = New System.Windows.Forms.GroupBox()
        Me.InsertFunctionButton = New System.Windows.Forms.Button()
        Me.FunctionDefinitionLabel = New System.Windows.Forms.Label()
        Me.FunctionNameLabel = New System.Windows.Forms.Label()
        Me.FunctionDefinitionBox = New System.Windows.Forms.TextBox()
        Me.FunctionNameBox = New System.Windows.Forms.TextBox()
        Me.ThemeGroup = New System.Windows.Forms.GroupBox()
        Me.DialogCombo = New System.Windows.Forms.ComboBox()
        Me.DialogLabel = New System.Windows.Forms.Label()
        Me.OutputFontCombo = New System.Windows.Forms.ComboBox()
        Me.OutputTextLabel = New System.Windows.Forms.Label()
        Me.ThemeLabel = New System.Windows.Forms.Label()
        Me.ThemeCombo = New System.Windows.Forms.ComboBox()
        Me.GridSearchBox = New System.Windows.Forms.TextBox()
        Me.GridCaption = New System.Windows.Forms.Label()
        Me.GridFooter = New System.Windows.Forms.Label()
        Me.GraphMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.RenderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametricMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreaUnderCurveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParameterAreaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToCalendarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametersButton = New System.Windows.Forms.Button()
        Me.FromBox = New System.Windows.Forms.TextBox()
        Me.ToBox = New System.Windows.Forms.TextBox()
        Me.PollTimer = New System.Windows.Forms.Timer(Me._components)
        Me.CalendarView = New System.Windows.Forms.Calendar.MonthView()
        Me.MainCalendar = New System.Windows.Forms.Calendar.Calendar()
        Me.RoomLabel = New System.Windows.Forms.Label()
        Me.ScrollBar = New System.Windows.Forms.VScrollBar()
        Me.StdPhysButton = New System.Windows.Forms.Button()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.AutoTimer = New System.Windows.Forms.Timer(Me._components)
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.PlottingLabel = New System.Windows.Forms.Label()
        Me.MainTabs.SuspendLayout()
        Me.DayTab.SuspendLayout()
        Me.EventTab.SuspendLayout()
        CType(Me.EventGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FunctionsTab.SuspendLayout()
        Me.FunctionsGroup.SuspendLayout()
        Me.ReportTab.SuspendLayout()
        CType(Me.UpperIncrementsUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowerIncrementsUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InputFunctionsGroup.SuspendLayout()
        Me.SetupTab.SuspendLayout()
        Me.PasswordGroup.SuspendLayout()
        Me.ValidateGroup.SuspendLayout()
        Me.UserFunctionGroup.SuspendLayout()
        Me.ThemeGroup.SuspendLayout()
        Me.GraphMenu.SuspendLayout()
        Me.MainCalendar.SuspendLayout()
        Me.SuspendLayout()
        '
        'NoteBox
        '
        Me.NoteBox.Location = New System.Drawing.Point(85, 146)
        Me.NoteBox.Name = "NoteBox"
        Me.NoteBox.Size = New System.Drawing.Size(122, 20)
        Me.NoteBox.TabIndex = 2
        '
        'TitleBox
        '
        Me.TitleBox.Location = New System.Drawing.Point(85, 186)
        Me.TitleBox.Name = "TitleBox"
        Me.TitleBox.Size = New System.Drawing.Size(122, 20)
        Me.TitleBox.TabIndex = 3
        '
        'LocationBox
        '
        Me.LocationBox.Location = New System.Drawing.Point(85, 166)
        Me.LocationBox.Name = "LocationBox"
        Me.LocationBox.Size = New System.Drawing.Size(122, 20)
        Me.LocationBox.TabIndex = 4
        '
        'StatusLabel2
        '
        Me.StatusLabel2.AutoSize = True
        Me.StatusLabel2.Location = New System.Drawing.Point(64, 6)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(34, 13)
        Me.StatusLabel2.TabIndex = 10
        Me.StatusLabel2.Text = StringTable.B(19365)
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(65, 26)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(33, 13)
        Me.HintLabel.TabIndex = 11
        Me.HintLabel.Text = StringTable.B(19376)
        '
        'StartTimeBox
        '
        Me.StartTimeBox.Location = New System.Drawing.Point(314, 146)
        Me.StartTimeBox.Name = "StartTimeBox"
        Me.StartTimeBox.Size = New System.Drawing.Size(88, 20)
        Me.StartTimeBox.TabIndex = 12
        '
        'EndTimeBox
        '
        Me.EndTimeBox.Location = New System.Drawing.Point(314, 166)
        Me.EndTimeBox.Name = "EndTimeBox"
        Me.EndTimeBox.Size = New System.Drawing.Size(88, 20)
        Me.EndTimeBox.TabIndex = 14
        '
        'AttendeesBox
        '
        Me.AttendeesBox.BackColor = System.Drawing.SystemColors.Window
        Me.AttendeesBox.Location = New System.Drawing.Point(102, 2)
        Me.AttendeesBox.Name = "AttendeesBox"
        Me.AttendeesBox.Size = New System.Drawing.Size(313, 20)
        Me.AttendeesBox.TabIndex = 15
        '
        'ReminderBox
        '
        Me.ReminderBox.BackColor = System.Drawing.SystemColors.Window
        Me.ReminderBox.Location = New System.Drawing.Point(102, 22)
        Me.ReminderBox.Name = "ReminderBox"
        Me.ReminderBox.Size = New System.Drawing.Size(313, 20)
        Me.ReminderBox.TabIndex = 16
        '
        'RecurrenceBox
        '
        Me.RecurrenceBox.BackColor = System.Drawing.SystemColors.Window
        Me.RecurrenceBox.Location = New System.Drawing.Point(102, 42)
        Me.RecurrenceBox.Name = "RecurrenceBox"
        Me.RecurrenceBox.Size = New System.Drawing.Size(313, 20)
        Me.RecurrenceBox.TabIndex = 17
        '
        'CategoryBox
        '
        Me.CategoryBox.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryBox.Location = New System.Drawing.Point(102, 62)
        Me.CategoryBox.Name = "CategoryBox"
        Me.CategoryBox.Size = New System.Drawing.Size(116, 20)
        Me.CategoryBox.TabIndex = 18
        '
        'PriorityBox
        '
        Me.PriorityBox.BackColor = System.Drawing.SystemColors.Window
        Me.PriorityBox.Location = New System.Drawing.Point(102, 83)
        Me.PriorityBox.Name = "PriorityBox"
        Me.PriorityBox.Size = New System.Drawing.Size(116, 20)
        Me.PriorityBox.TabIndex = 19
        '
        'SubjectBox
        '
        Me.SubjectBox.Location = New System.Drawing.Point(303, 83)
        Me.SubjectBox.Name = "SubjectBox"
        Me.SubjectBox.Size = New System.Drawing.Size(116, 20)
        Me.SubjectBox.TabIndex = 20
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(58, 66)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(40, 13)
        Me.DateLabel.TabIndex = 22
        Me.DateLabel.Text = StringTable.B(1957)
        '
        'MonthLabel
        '
        Me.MonthLabel.AutoSize = True
        Me.MonthLabel.Location = New System.Drawing.Point(53, 46)
        Me.MonthLabel.Name = "MonthLabel"
        Me.MonthLabel.Size = New System.Drawing.Size(45, 13)
        Me.MonthLabel.TabIndex = 21
        Me.MonthLabel.Text = "Example"
        '
        'YearLabel
        '
        Me.YearLabel.AutoSize = True
        Me.YearLabel.Location = New System.Drawing.Point(230, 86)
        Me.YearLabel.Name = "YearLabel"
        Me.YearLabel.Size = New System.Drawing.Size(69, 13)
        Me.YearLabel.TabIndex = 24
        Me.YearLabel.Text = StringTable.B(19593)
        '
        'WeekLabel
        '
        Me.WeekLabel.AutoSize = True
        Me.WeekLabel.Location = New System.Drawing.Point(30, 87)
        Me.WeekLabel.Name = "WeekLabel"
        Me.WeekLabel.Size = New System.Drawing.Size(68, 13)
        Me.WeekLabel.TabIndex = 23
        Me.WeekLabel.Text = StringTable.B(19620)
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.DayTab)
        Me.MainTabs.Controls.Add(Me.EventTab)
        Me.MainTabs.Controls.Add(Me.FunctionsTab)
        Me.MainTabs.Controls.Add(Me.ReportTab)
        Me.MainTabs.Controls.Add(Me.SetupTab)
        Me.MainTabs.Location = New System.Drawing.Point(235, 1)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(433, 240)
        Me.MainTabs.TabIndex = 25
        '
        'DayTab
        '
        Me.DayTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DayTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DayTab.Controls.Add(Me.ContactBox)
        Me.DayTab.Controls.Add(Me.GridLabel)
        Me.DayTab.Controls.Add(Me.CodeLabel)
        Me.DayTab.Controls.Add(Me.GridFilterBox)
        Me.DayTab.Controls.Add(Me.CodeBox)
        Me.DayTab.Controls.Add(Me.EmailLabel)
        Me.DayTab.Controls.Add(Me.WebsiteBox)
        Me.DayTab.Controls.Add(Me.ContactLabel)
        Me.DayTab.Controls.Add(Me.PhoneLabel)
        Me.DayTab.Controls.Add(Me.AddressBox)
        Me.DayTab.Controls.Add(Me.SearchBox)
        Me.DayTab.Controls.Add(Me.SearchLabel)
        Me.DayTab.Controls.Add(Me.TotalLabel)
        Me.DayTab.Controls.Add(Me.CountLabel)
        Me.DayTab.Controls.Add(Me.AmountLabel)
        Me.DayTab.Controls.Add(Me.FilterBox)
        Me.DayTab.Controls.Add(Me.SortBox)
        Me.DayTab.Controls.Add(Me.DetailBox)
        Me.DayTab.Controls.Add(Me.SubjectBox)
        Me.DayTab.Controls.Add(Me.YearLabel)
        Me.DayTab.Controls.Add(Me.StatusLabel2)
        Me.DayTab.Controls.Add(Me.WeekLabel)
        Me.DayTab.Controls.Add(Me.HintLabel)
        Me.DayTab.Controls.Add(Me.DateLabel)
        Me.DayTab.Controls.Add(Me.AttendeesBox)
        Me.DayTab.Controls.Add(Me.MonthLabel)
        Me.DayTab.Controls.Add(Me.ReminderBox)
        Me.DayTab.Controls.Add(Me.RecurrenceBox)
        Me.DayTab.Controls.Add(Me.PriorityBox)
        Me.DayTab.Controls.Add(Me.CategoryBox)
        Me.DayTab.Location = New System.Drawing.Point(4, 22)
        Me.DayTab.Name = "DayTab"
        Me.DayTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DayTab.Size = New System.Drawing.Size(425, 214)
        Me.DayTab.TabIndex = 0
        Me.DayTab.Text = StringTable.B(19705)
        '
        'ContactBox
        '
        Me.ContactBox.Location = New System.Drawing.Point(299, 145)
        Me.ContactBox.Name = "ContactBox"
        Me.ContactBox.Size = New System.Drawing.Size(115, 20)
        Me.ContactBox.TabIndex = 41
        '
        'GridLabel
        '
        Me.GridLabel.AutoSize = True
        Me.GridLabel.Location = New System.Drawing.Point(258, 169)
        Me.GridLabel.Name = "GridLabel"
        Me.GridLabel.Size = New System.Drawing.Size(35, 13)
        Me.GridLabel.TabIndex = 40
        Me.GridLabel.Text = StringTable.B(2384)
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.Location = New System.Drawing.Point(256, 66)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(37, 13)
        Me.CodeLabel.TabIndex = 19
        Me.CodeLabel.Text = StringTable.B(19779)
        '
        'GridFilterBox
        '
        Me.GridFilterBox.Location = New System.Drawing.Point(299, 166)
        Me.GridFilterBox.Name = "GridFilterBox"
        Me.GridFilterBox.Size = New System.Drawing.Size(115, 20)
        Me.GridFilterBox.TabIndex = 39
        '
        'CodeBox
        '
        Me.CodeBox.Location = New System.Drawing.Point(303, 63)
        Me.CodeBox.Name = "CodeBox"
        Me.CodeBox.Size = New System.Drawing.Size(88, 20)
        Me.CodeBox.TabIndex = 13
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(33, 169)
        Me.EmailLabel.Name = "EmailLabel"
        Me.EmailLabel.Size = New System.Drawing.Size(63, 13)
        Me.EmailLabel.TabIndex = 38
        Me.EmailLabel.Text = StringTable.B(14575)
        '
        'WebsiteBox
        '
        Me.WebsiteBox.Location = New System.Drawing.Point(102, 166)
        Me.WebsiteBox.Name = "WebsiteBox"
        Me.WebsiteBox.Size = New System.Drawing.Size(115, 20)
        Me.WebsiteBox.TabIndex = 37
        '
        'ContactLabel
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Location = New System.Drawing.Point(242, 148)
        Me.ContactLabel.Name = "ContactLabel"
        Me.ContactLabel.Size = New System.Drawing.Size(51, 13)
        Me.ContactLabel.TabIndex = 36
        Me.ContactLabel.Text = StringTable.B(2132)
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Location = New System.Drawing.Point(58, 148)
        Me.PhoneLabel.Name = "PhoneLabel"
        Me.PhoneLabel.Size = New System.Drawing.Size(36, 13)
        Me.PhoneLabel.TabIndex = 34
        Me.PhoneLabel.Text = StringTable.B(2119)
        '
        'AddressBox
        '
        Me.AddressBox.Location = New System.Drawing.Point(102, 145)
        Me.AddressBox.Name = "AddressBox"
        Me.AddressBox.Size = New System.Drawing.Size(115, 20)
        Me.AddressBox.TabIndex = 33
        '
        'SearchBox
        '
        Me.SearchBox.Location = New System.Drawing.Point(102, 187)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(312, 20)
        Me.SearchBox.TabIndex = 28
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Location = New System.Drawing.Point(14, 188)
        Me.SearchLabel.Name = "SearchLabel"
        Me.SearchLabel.Size = New System.Drawing.Size(84, 13)
        Me.SearchLabel.TabIndex = 32
        Me.SearchLabel.Text = StringTable.B(19927)
        '
        'TotalLabel
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Location = New System.Drawing.Point(57, 127)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(38, 13)
        Me.TotalLabel.TabIndex = 31
        Me.TotalLabel.Text = StringTable.B(19969)
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.Location = New System.Drawing.Point(239, 127)
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.Size = New System.Drawing.Size(54, 13)
        Me.CountLabel.TabIndex = 30
        Me.CountLabel.Text = StringTable.B(19997)
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(56, 106)
        Me.AmountLabel.Name = "AmountLabel"
        Me.AmountLabel.Size = New System.Drawing.Size(40, 13)
        Me.AmountLabel.TabIndex = 29
        Me.AmountLabel.Text = StringTable.B(20031)
        '
        'FilterBox
        '
        Me.FilterBox.Location = New System.Drawing.Point(102, 103)
        Me.FilterBox.Name = "FilterBox"
        Me.FilterBox.Size = New System.Drawing.Size(194, 20)
        Me.FilterBox.TabIndex = 25
        '
        'SortBox
        '
        Me.SortBox.Location = New System.Drawing.Point(102, 124)
        Me.SortBox.Name = "SortBox"
        Me.SortBox.Size = New System.Drawing.Size(115, 20)
        Me.SortBox.TabIndex = 27
        '
        'DetailBox
        '
        Me.DetailBox.Location = New System.Drawing.Point(299, 124)
        Me.DetailBox.Name = "DetailBox"
        Me.DetailBox.Size = New System.Drawing.Size(115, 20)
        Me.DetailBox.TabIndex = 26
        '
        'EventTab
        '
        Me.EventTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.EventTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EventTab.Controls.Add(Me.EventGrid)
        Me.EventTab.Controls.Add(Me.NotesLabel)
        Me.EventTab.Controls.Add(Me.OwnerLabel)
        Me.EventTab.Controls.Add(Me.ColorLabel)
        Me.EventTab.Controls.Add(Me.StartLabel)
        Me.EventTab.Controls.Add(Me.EndLabel)
        Me.EventTab.Controls.Add(Me.StartTimeBox)
        Me.EventTab.Controls.Add(Me.NoteBox)
        Me.EventTab.Controls.Add(Me.TitleBox)
        Me.EventTab.Controls.Add(Me.EndTimeBox)
        Me.EventTab.Controls.Add(Me.LocationBox)
        Me.EventTab.Location = New System.Drawing.Point(4, 22)
        Me.EventTab.Name = "EventTab"
        Me.EventTab.Padding = New System.Windows.Forms.Padding(3)
        Me.EventTab.Size = New System.Drawing.Size(425, 214)
        Me.EventTab.TabIndex = 1
        Me.EventTab.Text = StringTable.B(20140)
        '
        'EventGrid
        '
        Me.EventGrid.AllowUserToAddRows = False
        Me.EventGrid.AllowUserToDeleteRows = False
        Me.EventGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.EventGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EventGrid.Location = New System.Drawing.Point(2, 2)
        Me.EventGrid.Name = "EventGrid"
        Me.EventGrid.ReadOnly = True
        Me.EventGrid.RowHeadersVisible = False
        Me.EventGrid.Size = New System.Drawing.Size(413, 138)
        Me.EventGrid.TabIndex = 21
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Location = New System.Drawing.Point(277, 170)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(31, 13)
        Me.NotesLabel.TabIndex = 20
        Me.NotesLabel.Text = StringTable.B(20211)
        '
        'OwnerLabel
        '
        Me.OwnerLabel.AutoSize = True
        Me.OwnerLabel.Location = New System.Drawing.Point(237, 149)
        Me.OwnerLabel.Name = "OwnerLabel"
        Me.OwnerLabel.Size = New System.Drawing.Size(72, 13)
        Me.OwnerLabel.TabIndex = 18
        Me.OwnerLabel.Text = StringTable.B(20235)
        '
        'ColorLabel
        '
        Me.ColorLabel.AutoSize = True
        Me.ColorLabel.Location = New System.Drawing.Point(3, 189)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(75, 13)
        Me.ColorLabel.TabIndex = 17
        Me.ColorLabel.Text = StringTable.B(20275)
        '
        'StartLabel
        '
        Me.StartLabel.AutoSize = True
        Me.StartLabel.Location = New System.Drawing.Point(14, 169)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(65, 13)
        Me.StartLabel.TabIndex = 16
        Me.StartLabel.Text = StringTable.B(20317)
        '
        'EndLabel
        '
        Me.EndLabel.AutoSize = True
        Me.EndLabel.Location = New System.Drawing.Point(29, 152)
        Me.EndLabel.Name = "EndLabel"
        Me.EndLabel.Size = New System.Drawing.Size(50, 13)
        Me.EndLabel.TabIndex = 15
        Me.EndLabel.Text = StringTable.B(2102)
        '
        'FunctionsTab
        '
        Me.FunctionsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.FunctionsTab.Controls.Add(Me.FunctionsWarningLabel)
        Me.FunctionsTab.Controls.Add(Me.FunctionsResetButton)
        Me.FunctionsTab.Controls.Add(Me.FunctionsGroup)
        Me.FunctionsTab.Location = New System.Drawing.Point(4, 22)
        Me.FunctionsTab.Name = "FunctionsTab"
        Me.FunctionsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FunctionsTab.Size = New System.Drawing.Size(425, 214)
        Me.FunctionsTab.TabIndex = 4
        Me.FunctionsTab.Text = StringTable.B(20388)
        '
        'FunctionsWarningLabel
        '
        Me.FunctionsWarningLabel.AutoSize = True
        Me.FunctionsWarningLabel.Font = New System.Drawing.Font("Palatino Linotype", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionsWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.FunctionsWarningLabel.Location = New System.Drawing.Point(91, 187)
        Me.FunctionsWarningLabel.Name = "FunctionsWarningLabel"
        Me.FunctionsWarningLabel.Size = New System.Drawing.Size(192, 17)
        Me.FunctionsWarningLabel.TabIndex = 5
        Me.FunctionsWarningLabel.Text = StringTable.B(20523)
        Me.FunctionsWarningLabel.Visible = False
        '
        'FunctionsResetButton
        '
        Me.FunctionsResetButton.Location = New System.Drawing.Point(313, 188)
        Me.FunctionsResetButton.Name = "FunctionsResetButton"
        Me.FunctionsResetButton.Size = New System.Drawing.Size(109, 23)
        Me.FunctionsResetButton.TabIndex = 5
        Me.FunctionsResetButton.Text = "Reset All"
        Me.MainToolTip.SetToolTip(Me.FunctionsResetButton, "Reset All")
        Me.FunctionsResetButton.UseVisualStyleBackColor = True
        '
        'FunctionsGroup
        '
        Me.FunctionsGroup.Controls.Add(Me.FunctionsHintLabel)
        Me.FunctionsGroup.Controls.Add(Me.SecondaryFunctionsLabel)
        Me.FunctionsGroup.Controls.Add(Me.PrimaryFunctionsLabel)
        Me.FunctionsGroup.Controls.Add(Me.PrimaryFunctionsList)
        Me.FunctionsGroup.Controls.Add(Me.SecondaryFunctionsList)
        Me.FunctionsGroup.Location = New System.Drawing.Point(6, 6)
        Me.FunctionsGroup.Name = "FunctionsGroup"
        Me.FunctionsGroup.Size = New System.Drawing.Size(413, 165)
        Me.FunctionsGroup.TabIndex = 4
        Me.FunctionsGroup.TabStop = False
        Me.FunctionsGroup.Text = StringTable.B(20683)
        '
        'FunctionsHintLabel
        '
        Me.FunctionsHintLabel.AutoSize = True
        Me.FunctionsHintLabel.Location = New System.Drawing.Point(16, 144)
        Me.FunctionsHintLabel.Name = "FunctionsHintLabel"
        Me.FunctionsHintLabel.Size = New System.Drawing.Size(383, 13)
        Me.FunctionsHintLabel.TabIndex = 4
        Me.FunctionsHintLabel.Text = StringTable.B(20765)
        '
        'SecondaryFunctionsLabel
        '
        Me.SecondaryFunctionsLabel.AutoSize = True
        Me.SecondaryFunctionsLabel.Location = New System.Drawing.Point(158, 19)
        Me.SecondaryFunctionsLabel.Name = "SecondaryFunctionsLabel"
        Me.SecondaryFunctionsLabel.Size = New System.Drawing.Size(136, 13)
        Me.SecondaryFunctionsLabel.TabIndex = 3
        Me.SecondaryFunctionsLabel.Text = StringTable.B(20938)
        '
        'PrimaryFunctionsLabel
        '
        Me.PrimaryFunctionsLabel.AutoSize = True
        Me.PrimaryFunctionsLabel.Location = New System.Drawing.Point(32, 19)
        Me.PrimaryFunctionsLabel.Name = "PrimaryFunctionsLabel"
        Me.PrimaryFunctionsLabel.Size = New System.Drawing.Size(120, 13)
        Me.PrimaryFunctionsLabel.TabIndex = 2
        Me.PrimaryFunctionsLabel.Text = "Trigonometry Functions"
        '
        'PrimaryFunctionsList
        '
        Me.PrimaryFunctionsList.FormattingEnabled = True
        Me.PrimaryFunctionsList.Location = New System.Drawing.Point(35, 38)
        Me.PrimaryFunctionsList.Name = "PrimaryFunctionsList"
        Me.PrimaryFunctionsList.Size = New System.Drawing.Size(99, 95)
        Me.PrimaryFunctionsList.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.PrimaryFunctionsList, "Double click to insert into the input string")
        '
        'SecondaryFunctionsList
        '
        Me.SecondaryFunctionsList.FormattingEnabled = True
        Me.SecondaryFunctionsList.Location = New System.Drawing.Point(161, 38)
        Me.SecondaryFunctionsList.Name = "SecondaryFunctionsList"
        Me.SecondaryFunctionsList.Size = New System.Drawing.Size(99, 95)
        Me.SecondaryFunctionsList.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.SecondaryFunctionsList, "Double click to insert into the input string")
        '
        'ReportTab
        '
        Me.ReportTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ReportTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ReportTab.Controls.Add(Me.UpperIncrementsLabel)
        Me.ReportTab.Controls.Add(Me.UpperIncrementsUpDown)
        Me.ReportTab.Controls.Add(Me.RightIncrementsLabel)
        Me.ReportTab.Controls.Add(Me.LowerIncrementsLabel)
        Me.ReportTab.Controls.Add(Me.LowerIncrementsUpDown)
        Me.ReportTab.Controls.Add(Me.GraphWarningLabel)
        Me.ReportTab.Controls.Add(Me.InputFunctionsGroup)
        Me.ReportTab.Controls.Add(Me.CancelButton)
        Me.ReportTab.Controls.Add(Me.FooterLabel)
        Me.ReportTab.Controls.Add(Me.ApplyButton)
        Me.ReportTab.Controls.Add(Me.InfoLabel2)
        Me.ReportTab.Controls.Add(Me.OkButton)
        Me.ReportTab.Controls.Add(Me.ViewCombo)
        Me.ReportTab.Controls.Add(Me.CategoryCombo)
        Me.ReportTab.Controls.Add(Me.ListCaption)
        Me.ReportTab.Controls.Add(Me.ListLabel)
        Me.ReportTab.Location = New System.Drawing.Point(4, 22)
        Me.ReportTab.Name = "ReportTab"
        Me.ReportTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ReportTab.Size = New System.Drawing.Size(425, 214)
        Me.ReportTab.TabIndex = 2
        Me.ReportTab.Text = "Graph Calc"
        '
        'UpperIncrementsLabel
        '
        Me.UpperIncrementsLabel.AutoSize = True
        Me.UpperIncrementsLabel.Location = New System.Drawing.Point(252, 136)
        Me.UpperIncrementsLabel.Name = "UpperIncrementsLabel"
        Me.UpperIncrementsLabel.Size = New System.Drawing.Size(101, 13)
        Me.UpperIncrementsLabel.TabIndex = 106
        Me.UpperIncrementsLabel.Text = "Increments (Upper)"
        '
        'UpperIncrementsUpDown
        '
        Me.UpperIncrementsUpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UpperIncrementsUpDown.Location = New System.Drawing.Point(358, 133)
        Me.UpperIncrementsUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UpperIncrementsUpDown.Name = "UpperIncrementsUpDown"
        Me.UpperIncrementsUpDown.Size = New System.Drawing.Size(56, 20)
        Me.UpperIncrementsUpDown.TabIndex = 105
        Me.MainToolTip.SetToolTip(Me.UpperIncrementsUpDown, "Incresments signifes the no o f times that a letter repeats")
        Me.UpperIncrementsUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'RightIncrementsLabel
        '
        Me.RightIncrementsLabel.AutoSize = True
        Me.RightIncrementsLabel.Location = New System.Drawing.Point(322, 117)
        Me.RightIncrementsLabel.Name = "RightIncrementsLabel"
        Me.RightIncrementsLabel.Size = New System.Drawing.Size(92, 13)
        Me.RightIncrementsLabel.TabIndex = 104
        Me.RightIncrementsLabel.Text = "Increments (Right)"
        Me.RightIncrementsLabel.Visible = False
        '
        'LowerIncrementsLabel
        '
        Me.LowerIncrementsLabel.AutoSize = True
        Me.LowerIncrementsLabel.Location = New System.Drawing.Point(253, 96)
        Me.LowerIncrementsLabel.Name = "LowerIncrementsLabel"
        Me.LowerIncrementsLabel.Size = New System.Drawing.Size(99, 13)
        Me.LowerIncrementsLabel.TabIndex = 103
        Me.LowerIncrementsLabel.Text = "Increments (Lower)"
        '
        'LowerIncrementsUpDown
        '
        Me.LowerIncrementsUpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.LowerIncrementsUpDown.Location = New System.Drawing.Point(358, 94)
        Me.LowerIncrementsUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.LowerIncrementsUpDown.Name = "LowerIncrementsUpDown"
        Me.LowerIncrementsUpDown.Size = New System.Drawing.Size(56, 20)
        Me.LowerIncrementsUpDown.TabIndex = 102
        Me.MainToolTip.SetToolTip(Me.LowerIncrementsUpDown, "Incresments signifes the no o f times that a letter repeats")
        Me.LowerIncrementsUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GraphWarningLabel
        '
        Me.GraphWarningLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GraphWarningLabel.AutoSize = True
        Me.GraphWarningLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GraphWarningLabel.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GraphWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.GraphWarningLabel.Location = New System.Drawing.Point(210, 191)
        Me.GraphWarningLabel.Name = "GraphWarningLabel"
        Me.GraphWarningLabel.Size = New System.Drawing.Size(99, 16)
        Me.GraphWarningLabel.TabIndex = 101
        Me.GraphWarningLabel.Text = "Please Confirm!!!"
        Me.GraphWarningLabel.Visible = False
        '
        'InputFunctionsGroup
        '
        Me.InputFunctionsGroup.Controls.Add(Me.ReminderCombo)
        Me.InputFunctionsGroup.Controls.Add(Me.PriorityCombo)
        Me.InputFunctionsGroup.Controls.Add(Me.StatusCombo)
        Me.InputFunctionsGroup.Controls.Add(Me.TimeLabel)
        Me.InputFunctionsGroup.Controls.Add(Me.DurationLabel)
        Me.InputFunctionsGroup.Controls.Add(Me.TitleHintLabel)
        Me.InputFunctionsGroup.Location = New System.Drawing.Point(10, 6)
        Me.InputFunctionsGroup.Name = "InputFunctionsGroup"
        Me.InputFunctionsGroup.Size = New System.Drawing.Size(413, 81)
        Me.InputFunctionsGroup.TabIndex = 32
        Me.InputFunctionsGroup.TabStop = False
        Me.InputFunctionsGroup.Text = "Input Functions"
        '
        'ReminderCombo
        '
        Me.ReminderCombo.FormattingEnabled = True
        Me.ReminderCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.ReminderCombo.Location = New System.Drawing.Point(108, 16)
        Me.ReminderCombo.Name = "ReminderCombo"
        Me.ReminderCombo.Size = New System.Drawing.Size(99, 21)
        Me.ReminderCombo.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.ReminderCombo, "Please select an operator between the relationship of X-Values")
        '
        'PriorityCombo
        '
        Me.PriorityCombo.FormattingEnabled = True
        Me.PriorityCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.PriorityCombo.Location = New System.Drawing.Point(306, 39)
        Me.PriorityCombo.Name = "PriorityCombo"
        Me.PriorityCombo.Size = New System.Drawing.Size(99, 21)
        Me.PriorityCombo.TabIndex = 2
        Me.MainToolTip.SetToolTip(Me.PriorityCombo, "Please select an operator between the relationship of Y-Values")
        '
        'StatusCombo
        '
        Me.StatusCombo.FormattingEnabled = True
        Me.StatusCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.StatusCombo.Location = New System.Drawing.Point(305, 16)
        Me.StatusCombo.Name = "StatusCombo"
        Me.StatusCombo.Size = New System.Drawing.Size(99, 21)
        Me.StatusCombo.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.StatusCombo, "Please select an operator between the relationship of Y-Values")
        '
        'TimeLabel
        '
        Me.TimeLabel.AutoSize = True
        Me.TimeLabel.Location = New System.Drawing.Point(210, 42)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(87, 13)
        Me.TimeLabel.TabIndex = 5
        Me.TimeLabel.Text = "Y-Axis Function 2:"
        '
        'DurationLabel
        '
        Me.DurationLabel.AutoSize = True
        Me.DurationLabel.Location = New System.Drawing.Point(213, 19)
        Me.DurationLabel.Name = "DurationLabel"
        Me.DurationLabel.Size = New System.Drawing.Size(84, 13)
        Me.DurationLabel.TabIndex = 3
        Me.DurationLabel.Text = "Y-Axis Function 1:"
        '
        'TitleHintLabel
        '
        Me.TitleHintLabel.AutoSize = True
        Me.TitleHintLabel.Location = New System.Drawing.Point(6, 19)
        Me.TitleHintLabel.Name = "TitleHintLabel"
        Me.TitleHintLabel.Size = New System.Drawing.Size(92, 13)
        Me.TitleHintLabel.TabIndex = 7
        Me.TitleHintLabel.Text = "X-Axis Function 1:"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(155, 186)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(49, 23)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Y(X)"
        Me.MainToolTip.SetToolTip(Me.CancelButton, "Please click to plot the graph")
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.DarkRed
        Me.FooterLabel.Location = New System.Drawing.Point(218, 167)
        Me.FooterLabel.Name = "FooterLabel"
        Me.FooterLabel.Size = New System.Drawing.Size(202, 16)
        Me.FooterLabel.TabIndex = 28
        Me.FooterLabel.Text = "Please wait, the graph is being plotted...."
        Me.FooterLabel.Visible = False
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(105, 186)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(44, 23)
        Me.ApplyButton.TabIndex = 2
        Me.ApplyButton.Text = "X(Y)"
        Me.MainToolTip.SetToolTip(Me.ApplyButton, "Please click to plot the graph")
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'InfoLabel2
        '
        Me.InfoLabel2.AutoSize = True
        Me.InfoLabel2.Location = New System.Drawing.Point(28, 191)
        Me.InfoLabel2.Name = "InfoLabel2"
        Me.InfoLabel2.Size = New System.Drawing.Size(71, 13)
        Me.InfoLabel2.TabIndex = 29
        Me.InfoLabel2.Text = "Select Graph"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(311, 186)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(109, 23)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "Reset All"
        Me.MainToolTip.SetToolTip(Me.OkButton, "Reset All")
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ViewCombo
        '
        Me.ViewCombo.FormattingEnabled = True
        Me.ViewCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.ViewCombo.Location = New System.Drawing.Point(118, 93)
        Me.ViewCombo.Name = "ViewCombo"
        Me.ViewCombo.Size = New System.Drawing.Size(99, 21)
        Me.ViewCombo.TabIndex = 0
        '
        'CategoryCombo
        '
        Me.CategoryCombo.FormattingEnabled = True
        Me.CategoryCombo.Location = New System.Drawing.Point(118, 118)
        Me.CategoryCombo.Name = "CategoryCombo"
        Me.CategoryCombo.Size = New System.Drawing.Size(99, 21)
        Me.CategoryCombo.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.CategoryCombo, "Please select an operator between the relationship of X-Values")
        '
        'ListCaption
        '
        Me.ListCaption.AutoSize = True
        Me.ListCaption.Location = New System.Drawing.Point(32, 96)
        Me.ListCaption.Name = "ListCaption"
        Me.ListCaption.Size = New System.Drawing.Size(79, 13)
        Me.ListCaption.TabIndex = 9
        Me.ListCaption.Text = "Y-Axis Function:"
        '
        'ListLabel
        '
        Me.ListLabel.AutoSize = True
        Me.ListLabel.Location = New System.Drawing.Point(27, 122)
        Me.ListLabel.Name = "ListLabel"
        Me.ListLabel.Size = New System.Drawing.Size(81, 13)
        Me.ListLabel.TabIndex = 1
        Me.ListLabel.Text = "X-Axis Function:"
        '
        'SetupTab
        '
        Me.SetupTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.SetupTab.Controls.Add(Me.SetupWarningLabel)
        Me.SetupTab.Controls.Add(Me.SetupResetButton)
        Me.SetupTab.Controls.Add(Me.PasswordGroup)
        Me.SetupTab.Controls.Add(Me.ValidateGroup)
        Me.SetupTab.Controls.Add(Me.UserFunctionGroup)
        Me.SetupTab.Controls.Add(Me.ThemeGroup)
        Me.SetupTab.Location = New System.Drawing.Point(4, 22)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SetupTab.Size = New System.Drawing.Size(425, 214)
        Me.SetupTab.TabIndex = 3
        Me.SetupTab.Text = "Setup"
        '
        'SetupWarningLabel
        '
        Me.SetupWarningLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SetupWarningLabel.AutoSize = True
        Me.SetupWarningLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.SetupWarningLabel.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.SetupWarningLabel.Location = New System.Drawing.Point(201, 189)
        Me.SetupWarningLabel.Name = "SetupWarningLabel"
        Me.SetupWarningLabel.Size = New System.Drawing.Size(99, 16)
        Me.SetupWarningLabel.TabIndex = 102
        Me.SetupWarningLabel.Text = "Please Confirm!!!"
        Me.SetupWarningLabel.Visible = False
        '
        'SetupResetButton
        '
        Me.SetupResetButton.Location = New System.Drawing.Point(313, 188)
        Me.SetupResetButton.Name = "SetupResetButton"
        Me.SetupResetButton.Size = New System.Drawing.Size(109, 23)
        Me.SetupResetButton.TabIndex = 0
        Me.SetupResetButton.Text = "Reset All"
        Me.MainToolTip.SetToolTip(Me.SetupResetButton, "Reset All")
        Me.SetupResetButton.UseVisualStyleBackColor = True
        '
        'PasswordGroup
        '
        Me.PasswordGroup.Controls.Add(Me.PasswordResetButton)
        Me.PasswordGroup.Controls.Add(Me.SecurityAnswerHintLabel)
        Me.PasswordGroup.Controls.Add(Me.SecurityQuestionLabel)
        Me.PasswordGroup.Controls.Add(Me.SmtpSslCheckBox)
        Me.PasswordGroup.Controls.Add(Me.PasswordSetButton)
        Me.PasswordGroup.Controls.Add(Me.StatusLabel)
        Me.PasswordGroup.Controls.Add(Me.InfoLabel)
        Me.PasswordGroup.Controls.Add(Me.SmtpPasswordBox)
        Me.PasswordGroup.Controls.Add(Me.DetailsBox)
        Me.PasswordGroup.Controls.Add(Me.CaptionLabel)
        Me.PasswordGroup.Controls.Add(Me.HintLabel2)
        Me.PasswordGroup.Controls.Add(Me.SmtpServerBox)
        Me.PasswordGroup.Controls.Add(Me.SmtpPortBox)
        Me.PasswordGroup.Location = New System.Drawing.Point(3, 0)
        Me.PasswordGroup.Name = "PasswordGroup"
        Me.PasswordGroup.Size = New System.Drawing.Size(416, 198)
        Me.PasswordGroup.TabIndex = 4
        Me.PasswordGroup.TabStop = False
        Me.PasswordGroup.Text = "Password Setup"
        Me.PasswordGroup.Visible = False
        '
        'PasswordResetButton
        '
        Me.PasswordResetButton.Location = New System.Drawing.Point(9, 164)
        Me.PasswordResetButton.Name = "PasswordResetButton"
        Me.PasswordResetButton.Size = New System.Drawing.Size(58, 23)
        Me.PasswordResetButton.TabIndex = 67
        Me.PasswordResetButton.Text = "Reset"
        Me.PasswordResetButton.UseVisualStyleBackColor = True
        '
        'SecurityAnswerHintLabel
        '
        Me.SecurityAnswerHintLabel.AutoSize = True
        Me.SecurityAnswerHintLabel.Location = New System.Drawing.Point(82, 130)
        Me.SecurityAnswerHintLabel.Name = "SecurityAnswerHintLabel"
        Me.SecurityAnswerHintLabel.Size = New System.Drawing.Size(235, 26)
        Me.SecurityAnswerHintLabel.TabIndex = 66
        Me.SecurityAnswerHintLabel.Text = "Answer: (If unsure then check window caption or taskbar button)"
        '
        'SecurityQuestionLabel
        '
        Me.SecurityQuestionLabel.AutoSize = True
        Me.SecurityQuestionLabel.Location = New System.Drawing.Point(87, 19)
        Me.SecurityQuestionLabel.Name = "SecurityQuestionLabel"
        Me.SecurityQuestionLabel.Size = New System.Drawing.Size(263, 26)
        Me.SecurityQuestionLabel.TabIndex = 65
        Me.SecurityQuestionLabel.Text = "What is the caption displayed on the window tile or taskbar button?"
        Me.SecurityQuestionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SmtpSslCheckBox
        '
        Me.SmtpSslCheckBox.AutoSize = True
        Me.SmtpSslCheckBox.Location = New System.Drawing.Point(332, 136)
        Me.SmtpSslCheckBox.Name = "SmtpSslCheckBox"
        Me.SmtpSslCheckBox.Size = New System.Drawing.Size(68, 17)
        Me.SmtpSslCheckBox.TabIndex = 64
        Me.SmtpSslCheckBox.Text = "Add/Edit"
        Me.SmtpSslCheckBox.UseVisualStyleBackColor = True
        '
        'PasswordSetButton
        '
        Me.PasswordSetButton.Location = New System.Drawing.Point(347, 164)
        Me.PasswordSetButton.Name = "PasswordSetButton"
        Me.PasswordSetButton.Size = New System.Drawing.Size(58, 23)
        Me.PasswordSetButton.TabIndex = 4
        Me.PasswordSetButton.Text = "Set"
        Me.PasswordSetButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(28, 84)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(89, 13)
        Me.StatusLabel.TabIndex = 61
        Me.StatusLabel.Text = "Security Answer:"
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(46, 58)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(71, 13)
        Me.InfoLabel.TabIndex = 60
        Me.InfoLabel.Text = "Security Key:"
        '
        'SmtpPasswordBox
        '
        Me.SmtpPasswordBox.Location = New System.Drawing.Point(128, 81)
        Me.SmtpPasswordBox.Name = "SmtpPasswordBox"
        Me.SmtpPasswordBox.Size = New System.Drawing.Size(196, 20)
        Me.SmtpPasswordBox.TabIndex = 1
        Me.SmtpPasswordBox.UseSystemPasswordChar = True
        '
        'DetailsBox
        '
        Me.DetailsBox.Location = New System.Drawing.Point(128, 55)
        Me.DetailsBox.Name = "DetailsBox"
        Me.DetailsBox.Size = New System.Drawing.Size(196, 20)
        Me.DetailsBox.TabIndex = 0
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Location = New System.Drawing.Point(46, 110)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(74, 13)
        Me.CaptionLabel.TabIndex = 57
        Me.CaptionLabel.Text = "New Password:"
        '
        'HintLabel2
        '
        Me.HintLabel2.AutoSize = True
        Me.HintLabel2.Location = New System.Drawing.Point(329, 110)
        Me.HintLabel2.Name = "HintLabel2"
        Me.HintLabel2.Size = New System.Drawing.Size(29, 13)
        Me.HintLabel2.TabIndex = 56
        Me.HintLabel2.Text = "Year:"
        '
        'SmtpServerBox
        '
        Me.SmtpServerBox.Location = New System.Drawing.Point(128, 107)
        Me.SmtpServerBox.Name = "SmtpServerBox"
        Me.SmtpServerBox.Size = New System.Drawing.Size(196, 20)
        Me.SmtpServerBox.TabIndex = 2
        '
        'SmtpPortBox
        '
        Me.SmtpPortBox.Location = New System.Drawing.Point(366, 107)
        Me.SmtpPortBox.Name = "SmtpPortBox"
        Me.SmtpPortBox.Size = New System.Drawing.Size(38, 20)
        Me.SmtpPortBox.TabIndex = 3
        '
        'ValidateGroup
        '
        Me.ValidateGroup.Controls.Add(Me.AnswerTwoButton)
        Me.ValidateGroup.Controls.Add(Me.AnswerTwoBox)
        Me.ValidateGroup.Controls.Add(Me.AnswerTwoLabel)
        Me.ValidateGroup.Controls.Add(Me.AnswerOneBox)
        Me.ValidateGroup.Controls.Add(Me.AnswerOneLabel)
        Me.ValidateGroup.Controls.Add(Me.AnswerOneButton)
        Me.ValidateGroup.Location = New System.Drawing.Point(12, 103)
        Me.ValidateGroup.Name = "ValidateGroup"
        Me.ValidateGroup.Size = New System.Drawing.Size(407, 77)
        Me.ValidateGroup.TabIndex = 2
        Me.ValidateGroup.TabStop = False
        Me.ValidateGroup.Text = "Validate"
        '
        'AnswerTwoButton
        '
        Me.AnswerTwoButton.Location = New System.Drawing.Point(366, 43)
        Me.AnswerTwoButton.Name = "AnswerTwoButton"
        Me.AnswerTwoButton.Size = New System.Drawing.Size(36, 23)
        Me.AnswerTwoButton.TabIndex = 1
        Me.AnswerTwoButton.Text = "..."
        Me.MainToolTip.SetToolTip(Me.AnswerTwoButton, "Insert the Constant PI = ")
        Me.AnswerTwoButton.UseVisualStyleBackColor = True
        '
        'AnswerTwoBox
        '
        Me.AnswerTwoBox.Location = New System.Drawing.Point(109, 43)
        Me.AnswerTwoBox.Name = "AnswerTwoBox"
        Me.AnswerTwoBox.Size = New System.Drawing.Size(256, 20)
        Me.AnswerTwoBox.TabIndex = 2
        Me.MainToolTip.SetToolTip(Me.AnswerTwoBox, "Enter the answer here")
        '
        'AnswerTwoLabel
        '
        Me.AnswerTwoLabel.AutoSize = True
        Me.AnswerTwoLabel.Location = New System.Drawing.Point(6, 46)
        Me.AnswerTwoLabel.Name = "AnswerTwoLabel"
        Me.AnswerTwoLabel.Size = New System.Drawing.Size(98, 13)
        Me.AnswerTwoLabel.TabIndex = 52
        Me.AnswerTwoLabel.Text = "Security Answer 2:"
        '
        'AnswerOneBox
        '
        Me.AnswerOneBox.Location = New System.Drawing.Point(153, 19)
        Me.AnswerOneBox.Name = "AnswerOneBox"
        Me.AnswerOneBox.Size = New System.Drawing.Size(212, 20)
        Me.AnswerOneBox.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.AnswerOneBox, "Enter the answer here")
        '
        'AnswerOneLabel
        '
        Me.AnswerOneLabel.AutoSize = True
        Me.AnswerOneLabel.Location = New System.Drawing.Point(5, 22)
        Me.AnswerOneLabel.Name = "AnswerOneLabel"
        Me.AnswerOneLabel.Size = New System.Drawing.Size(142, 13)
        Me.AnswerOneLabel.TabIndex = 48
        Me.AnswerOneLabel.Text = "Enter your Security answer 1:"
        '
        'AnswerOneButton
        '
        Me.AnswerOneButton.Location = New System.Drawing.Point(366, 17)
        Me.AnswerOneButton.Name = "AnswerOneButton"
        Me.AnswerOneButton.Size = New System.Drawing.Size(36, 23)
        Me.AnswerOneButton.TabIndex = 0
        Me.AnswerOneButton.Text = "..."
        Me.MainToolTip.SetToolTip(Me.AnswerOneButton, "Insert the constant e =")
        Me.AnswerOneButton.UseVisualStyleBackColor = True
        '
        'UserFunctionGroup
        '
        Me.UserFunctionGroup.Controls.Add(Me.InsertFunctionButton)
        Me.UserFunctionGroup.Controls.Add(Me.FunctionDefinitionLabel)
        Me.UserFunctionGroup.Controls.Add(Me.FunctionNameLabel)
        Me.UserFunctionGroup.Controls.Add(Me.FunctionDefinitionBox)
        Me.UserFunctionGroup.Controls.Add(Me.FunctionNameBox)
        Me.UserFunctionGroup.Location = New System.Drawing.Point(216, 6)
        Me.UserFunctionGroup.Name = "UserFunctionGroup"
        Me.UserFunctionGroup.Size = New System.Drawing.Size(206, 91)
        Me.UserFunctionGroup.TabIndex = 1
        Me.UserFunctionGroup.TabStop = False
        Me.UserFunctionGroup.Text = "Create your own functions"
        '
        'InsertFunctionButton
        '
        Me.InsertFunctionButton.Location = New System.Drawing.Point(69, 68)
        Me.InsertFunctionButton.Name = "InsertFunctionButton"
        Me.InsertFunctionButton.Size = New System.Drawing.Size(129, 23)
        Me.InsertFunctionButton.TabIndex = 2
        Me.InsertFunctionButton.Text = "Insert my function"
        Me.InsertFunctionButton.UseVisualStyleBackColor = True
        '
        'FunctionDefinitionLabel
        '
        Me.FunctionDefinitionLabel.AutoSize = True
        Me.FunctionDefinitionLabel.Location = New System.Drawing.Point(18, 45)
        Me.FunctionDefinitionLabel.Name = "FunctionDefinitionLabel"
        Me.FunctionDefinitionLabel.Size = New System.Drawing.Size(45, 13)
        Me.FunctionDefinitionLabel.TabIndex = 47
        Me.FunctionDefinitionLabel.Text = "Example"
        '
        'FunctionNameLabel
        '
        Me.FunctionNameLabel.AutoSize = True
        Me.FunctionNameLabel.Location = New System.Drawing.Point(31, 18)
        Me.FunctionNameLabel.Name = "FunctionNameLabel"
        Me.FunctionNameLabel.Size = New System.Drawing.Size(35, 13)
        Me.FunctionNameLabel.TabIndex = 46
        Me.FunctionNameLabel.Text = "Name"
        '
        'FunctionDefinitionBox
        '
        Me.FunctionDefinitionBox.Location = New System.Drawing.Point(69, 42)
        Me.FunctionDefinitionBox.Name = "FunctionDefinitionBox"
        Me.FunctionDefinitionBox.Size = New System.Drawing.Size(131, 20)
        Me.FunctionDefinitionBox.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.FunctionDefinitionBox, "Enter your user defined function here")
        '
        'FunctionNameBox
        '
        Me.FunctionNameBox.Location = New System.Drawing.Point(69, 18)
        Me.FunctionNameBox.Name = "FunctionNameBox"
        Me.FunctionNameBox.Size = New System.Drawing.Size(131, 20)
        Me.FunctionNameBox.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.FunctionNameBox, "Provide the name of the user defined function")
        '
        'ThemeGroup
        '
        Me.ThemeGroup.Controls.Add(Me.DialogCombo)
        Me.ThemeGroup.Controls.Add(Me.DialogLabel)
        Me.ThemeGroup.Controls.Add(Me.OutputFontCombo)
        Me.ThemeGroup.Controls.Add(Me.OutputTextLabel)
        Me.ThemeGroup.Controls.Add(Me.ThemeLabel)
        Me.ThemeGroup.Controls.Add(Me.ThemeCombo)
        Me.ThemeGroup.Location = New System.Drawing.Point(12, 6)
        Me.ThemeGroup.Name = "ThemeGroup"
        Me.ThemeGroup.Size = New System.Drawing.Size(203, 91)
        Me.ThemeGroup.TabIndex = 0
        Me.ThemeGroup.TabStop = False
        Me.ThemeGroup.Text = "Theme Select"
        '
        'DialogCombo
        '
        Me.DialogCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DialogCombo.FormattingEnabled = True
        Me.DialogCombo.Location = New System.Drawing.Point(60, 67)
        Me.DialogCombo.Name = "DialogCombo"
        Me.DialogCombo.Size = New System.Drawing.Size(136, 21)
        Me.DialogCombo.TabIndex = 2
        Me.MainToolTip.SetToolTip(Me.DialogCombo, "Please change the Common dialog sheet to customize your experence")
        '
        'DialogLabel
        '
        Me.DialogLabel.AutoSize = True
        Me.DialogLabel.Location = New System.Drawing.Point(22, 70)
        Me.DialogLabel.Name = "DialogLabel"
        Me.DialogLabel.Size = New System.Drawing.Size(31, 13)
        Me.DialogLabel.TabIndex = 46
        Me.DialogLabel.Text = "Dialog"
        '
        'OutputFontCombo
        '
        Me.OutputFontCombo.FormattingEnabled = True
        Me.OutputFontCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.OutputFontCombo.Location = New System.Drawing.Point(74, 43)
        Me.OutputFontCombo.Name = "OutputFontCombo"
        Me.OutputFontCombo.Size = New System.Drawing.Size(122, 21)
        Me.OutputFontCombo.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.OutputFontCombo, "Please select a font to display the " & _
                "Results in the output window")
        '
        'OutputTextLabel
        '
        Me.OutputTextLabel.AutoSize = True
        Me.OutputTextLabel.Location = New System.Drawing.Point(5, 46)
        Me.OutputTextLabel.Name = "OutputTextLabel"
        Me.OutputTextLabel.Size = New System.Drawing.Size(66, 13)
        Me.OutputTextLabel.TabIndex = 42
        Me.OutputTextLabel.Text = "Output Text:"
        '
        'ThemeLabel
        '
        Me.ThemeLabel.AutoSize = True
        Me.ThemeLabel.Location = New System.Drawing.Point(36, 22)
        Me.ThemeLabel.Name = "ThemeLabel"
        Me.ThemeLabel.Size = New System.Drawing.Size(32, 13)
        Me.ThemeLabel.TabIndex = 39
        Me.ThemeLabel.Text = "Theme"
        '
        'ThemeCombo
        '
        Me.ThemeCombo.FormattingEnabled = True
        Me.ThemeCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.ThemeCombo.Location = New System.Drawing.Point(74, 19)
        Me.ThemeCombo.Name = "ThemeCombo"
        Me.ThemeCombo.Size = New System.Drawing.Size(123, 21)
        Me.ThemeCombo.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.ThemeCombo, "Please select a theme style to change the appearance of the window")
        '
        'GridSearchBox
        '
        Me.GridSearchBox.BackColor = System.Drawing.Color.White
        Me.GridSearchBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridSearchBox.ForeColor = System.Drawing.Color.Black
        Me.GridSearchBox.Location = New System.Drawing.Point(3, 149)
        Me.GridSearchBox.Multiline = True
        Me.GridSearchBox.Name = "GridSearchBox"
        Me.GridSearchBox.ReadOnly = True
        Me.GridSearchBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridSearchBox.Size = New System.Drawing.Size(229, 68)
        Me.GridSearchBox.TabIndex = 28
        Me.GridSearchBox.TabStop = False
        '
        'GridCaption
        '
        Me.GridCaption.AutoSize = True
        Me.GridCaption.Location = New System.Drawing.Point(155, 226)
        Me.GridCaption.Name = "GridCaption"
        Me.GridCaption.Size = New System.Drawing.Size(16, 13)
        Me.GridCaption.TabIndex = 31
        Me.GridCaption.Text = "to"
        '
        'GridFooter
        '
        Me.GridFooter.AutoSize = True
        Me.GridFooter.Location = New System.Drawing.Point(65, 226)
        Me.GridFooter.Name = "GridFooter"
        Me.GridFooter.Size = New System.Drawing.Size(30, 13)
        Me.GridFooter.TabIndex = 30
        Me.GridFooter.Text = "From"
        '
        'GraphMenu
        '
        Me.GraphMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenderMenuItem, Me.ParametricMenuItem, Me.AreaUnderCurveMenuItem, Me.ParameterAreaMenuItem, Me.AddToCalendarMenuItem})
        Me.GraphMenu.Name = "GraphMenu"
        Me.GraphMenu.Size = New System.Drawing.Size(187, 114)
        '
        'RenderMenuItem
        '
        Me.RenderMenuItem.Name = "RenderMenuItem"
        Me.RenderMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.RenderMenuItem.Text = "Render current graph"
        '
        'ParametricMenuItem
        '
        Me.ParametricMenuItem.Name = "ParametricMenuItem"
        Me.ParametricMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ParametricMenuItem.Text = "Convert to parametric equation"
        '
        'AreaUnderCurveMenuItem
        '
        Me.AreaUnderCurveMenuItem.Name = "AreaUnderCurveMenuItem"
        Me.AreaUnderCurveMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AreaUnderCurveMenuItem.Text = "Calculate area under the curve"
        '
        'ParameterAreaMenuItem
        '
        Me.ParameterAreaMenuItem.Name = "ParameterAreaMenuItem"
        Me.ParameterAreaMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ParameterAreaMenuItem.Text = "Calculate area of parameter"
        '
        'AddToCalendarMenuItem
        '
        Me.AddToCalendarMenuItem.Name = "AddToCalendarMenuItem"
        Me.AddToCalendarMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AddToCalendarMenuItem.Text = "Add this function to Calendar book"
        '
        'ParametersButton
        '
        Me.ParametersButton.BackColor = System.Drawing.SystemColors.Control
        Me.ParametersButton.Location = New System.Drawing.Point(-1, 241)
        Me.ParametersButton.Name = "ParametersButton"
        Me.ParametersButton.Size = New System.Drawing.Size(60, 21)
        Me.ParametersButton.TabIndex = 41
        Me.ParametersButton.Text = "Parameters "
        Me.ParametersButton.UseVisualStyleBackColor = False
        '
        'FromBox
        '
        Me.FromBox.Location = New System.Drawing.Point(101, 223)
        Me.FromBox.Name = "FromBox"
        Me.FromBox.Size = New System.Drawing.Size(52, 20)
        Me.FromBox.TabIndex = 42
        '
        'ToBox
        '
        Me.ToBox.Location = New System.Drawing.Point(173, 223)
        Me.ToBox.Name = "ToBox"
        Me.ToBox.Size = New System.Drawing.Size(52, 20)
        Me.ToBox.TabIndex = 43
        '
        'CalendarView
        '
        Me.CalendarView.ArrowsColor = System.Drawing.SystemColors.Window
        Me.CalendarView.ArrowsSelectedColor = System.Drawing.Color.Gold
        Me.CalendarView.AutoScroll = True
        Me.CalendarView.AutoScrollMargin = New System.Drawing.Size(2, 2)
        Me.CalendarView.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.CalendarView.DayBackgroundColor = System.Drawing.Color.Empty
        Me.CalendarView.DayGrayedText = System.Drawing.SystemColors.GrayText
        Me.CalendarView.DayNamesLength = 3
        Me.CalendarView.DaySelectedBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.CalendarView.DaySelectedColor = System.Drawing.SystemColors.WindowText
        Me.CalendarView.DaySelectedTextColor = System.Drawing.SystemColors.HighlightText
        Me.CalendarView.ItemPadding = New System.Windows.Forms.Padding(2)
        Me.CalendarView.Location = New System.Drawing.Point(3, 5)
        Me.CalendarView.MaxSelectionCount = 35
        Me.CalendarView.MonthTitleColor = System.Drawing.SystemColors.ActiveCaption
        Me.CalendarView.MonthTitleColorInactive = System.Drawing.SystemColors.InactiveCaption
        Me.CalendarView.MonthTitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CalendarView.MonthTitleTextColorInactive = System.Drawing.SystemColors.InactiveCaptionText
        Me.CalendarView.Name = "CalendarView"
        Me.CalendarView.Size = New System.Drawing.Size(229, 140)
        Me.CalendarView.TabIndex = 1
        Me.CalendarView.Text = "CalendarView"
        Me.CalendarView.TodayBorderColor = System.Drawing.Color.Black
        Me.CalendarView.WorkWeekEnd = System.DayOfWeek.Saturday
        Me.CalendarView.WorkWeekStart = System.DayOfWeek.Sunday
        '
        'MainCalendar
        '
        Me.MainCalendar.AllowDelete = False
        Me.MainCalendar.AllowItemEdit = False
        Me.MainCalendar.AllowItemResize = False
        Me.MainCalendar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainCalendar.ContextMenuStrip = Me.GraphMenu
        Me.MainCalendar.Controls.Add(Me.RoomLabel)
        Me.MainCalendar.Controls.Add(Me.ScrollBar)
        Me.MainCalendar.Font = New System.Drawing.Font("Palatino Linotype", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CalendarHighlightRange1.DayOfWeek = System.DayOfWeek.Monday
        CalendarHighlightRange1.EndTime = System.TimeSpan.Parse(StringTable.B(26270))
        CalendarHighlightRange1.StartTime = System.TimeSpan.Parse(StringTable.B(17283))
        CalendarHighlightRange2.DayOfWeek = System.DayOfWeek.Tuesday
        CalendarHighlightRange2.EndTime = System.TimeSpan.Parse(StringTable.B(17266))
        CalendarHighlightRange2.StartTime = System.TimeSpan.Parse(StringTable.B(17283))
        CalendarHighlightRange3.DayOfWeek = System.DayOfWeek.Wednesday
        CalendarHighlightRange3.EndTime = System.TimeSpan.Parse(StringTable.B(17266))
        CalendarHighlightRange3.StartTime = System.TimeSpan.Parse(StringTable.B(17283))
        CalendarHighlightRange4.DayOfWeek = System.DayOfWeek.Thursday
        CalendarHighlightRange4.EndTime = System.TimeSpan.Parse(StringTable.B(17266))
        CalendarHighlightRange4.StartTime = System.TimeSpan.Parse(StringTable.B(17283))
        CalendarHighlightRange5.DayOfWeek = System.DayOfWeek.Friday
        CalendarHighlightRange5.EndTime = System.TimeSpan.Parse(StringTable.B(17266))
        CalendarHighlightRange5.StartTime = System.TimeSpan.Parse(StringTable.B(17283))
        Me.MainCalendar.HighlightRanges = New System.Windows.Forms.Calendar.CalendarHighlightRange() {CalendarHighlightRange1, CalendarHighlightRange2, CalendarHighlightRange3, CalendarHighlightRange4, CalendarHighlightRange5}
        Me.MainCalendar.ItemsTimeFormat = StringTable.B(26287)
        Me.MainCalendar.Location = New System.Drawing.Point(0, 247)
        Me.MainCalendar.MinimumSize = New System.Drawing.Size(200, 200)
        Me.MainCalendar.Name = "MainCalendar"
        Me.MainCalendar.Size = New System.Drawing.Size(684, 286)
        Me.MainCalendar.TabIndex = 0
        Me.MainCalendar.Text = "MainCalendar"
        '
        'RoomLabel
        '
        Me.RoomLabel.AutoSize = True
        Me.RoomLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.RoomLabel.Font = New System.Drawing.Font("MV Boli", 14.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.RoomLabel.ForeColor = System.Drawing.Color.Blue
        Me.RoomLabel.Location = New System.Drawing.Point(61, 18)
        Me.RoomLabel.Name = "RoomLabel"
        Me.RoomLabel.Size = New System.Drawing.Size(131, 25)
        Me.RoomLabel.TabIndex = 26
        Me.RoomLabel.Text = "Graph Viewer"
        '
        'ScrollBar
        '
        Me.ScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScrollBar.LargeChange = 4
        Me.ScrollBar.Location = New System.Drawing.Point(669, -5)
        Me.ScrollBar.Maximum = 29
        Me.ScrollBar.Name = "ScrollBar"
        Me.ScrollBar.Size = New System.Drawing.Size(20, 296)
        Me.ScrollBar.TabIndex = 8
        '
        'StdPhysButton
        '
        Me.StdPhysButton.BackColor = System.Drawing.SystemColors.Control
        Me.StdPhysButton.Location = New System.Drawing.Point(-1, 219)
        Me.StdPhysButton.Name = "StdPhysButton"
        Me.StdPhysButton.Size = New System.Drawing.Size(60, 21)
        Me.StdPhysButton.TabIndex = 44
        Me.StdPhysButton.Text = "StdPhys..."
        Me.StdPhysButton.UseVisualStyleBackColor = False
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 5000
        '
        'AutoTimer
        '
        Me.AutoTimer.Enabled = True
        Me.AutoTimer.Interval = 1800000
        '
        'PlottingLabel
        '
        Me.PlottingLabel.AutoSize = True
        Me.PlottingLabel.BackColor = System.Drawing.Color.Transparent
        Me.PlottingLabel.Font = New System.Drawing.Font("Palatino Linotype", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlottingLabel.Location = New System.Drawing.Point(57, 127)
        Me.PlottingLabel.Name = "PlottingLabel"
        Me.PlottingLabel.Size = New System.Drawing.Size(125, 18)
        Me.PlottingLabel.TabIndex = 42
        Me.PlottingLabel.Text = "A graph is being plotted:"
        Me.PlottingLabel.Visible = False
        '
        'frmOblaTia
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(684, 528)
        Me.Controls.Add(Me.PlottingLabel)
        Me.Controls.Add(Me.ParametersButton)
        Me.Controls.Add(Me.StdPhysButton)
        Me.Controls.Add(Me.CalendarView)
        Me.Controls.Add(Me.ToBox)
        Me.Controls.Add(Me.MainCalendar)
        Me.Controls.Add(Me.GridCaption)
        Me.Controls.Add(Me.FromBox)
        Me.Controls.Add(Me.GridSearchBox)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.GridFooter)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOblaTia"
        Me.Text = "frmOblaTia: OblaTia by Telvenia"
        Me.MainTabs.ResumeLayout(False)
        Me.DayTab.ResumeLayout(False)
        Me.DayTab.PerformLayout()
        Me.EventTab.ResumeLayout(False)
        Me.EventTab.PerformLayout()
        CType(Me.EventGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FunctionsTab.ResumeLayout(False)
        Me.FunctionsTab.PerformLayout()
        Me.FunctionsGroup.ResumeLayout(False)
        Me.FunctionsGroup.PerformLayout()
        Me.ReportTab.ResumeLayout(False)
        Me.ReportTab.PerformLayout()
        CType(Me.UpperIncrementsUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowerIncrementsUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InputFunctionsGroup.ResumeLayout(False)
        Me.InputFunctionsGroup.PerformLayout()
        Me.SetupTab.ResumeLayout(False)
        Me.SetupTab.PerformLayout()
        Me.PasswordGroup.ResumeLayout(False)
        Me.PasswordGroup.PerformLayout()
        Me.ValidateGroup.ResumeLayout(False)
        Me.ValidateGroup.PerformLayout()
        Me.UserFunctionGroup.ResumeLayout(False)
        Me.UserFunctionGroup.PerformLayout()
        Me.ThemeGroup.ResumeLayout(False)
        Me.ThemeGroup.PerformLayout()
        Me.GraphMenu.ResumeLayout(False)
        Me.MainCalendar.ResumeLayout(False)
        Me.MainCalendar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
End Namespace

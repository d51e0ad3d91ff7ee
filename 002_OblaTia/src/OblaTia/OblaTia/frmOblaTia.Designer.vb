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
        Me.ExaminerBox = New System.Windows.Forms.TextBox()
        Me.WhoHasBox = New System.Windows.Forms.TextBox()
        Me.MarketSourceBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ProductCodeBox = New System.Windows.Forms.TextBox()
        Me.PurchaseRefiBox = New System.Windows.Forms.TextBox()
        Me.BuyerNameBox = New System.Windows.Forms.TextBox()
        Me.SellerBox = New System.Windows.Forms.TextBox()
        Me.PropertyAddressBox = New System.Windows.Forms.TextBox()
        Me.CountyBox = New System.Windows.Forms.TextBox()
        Me.Agent701NameBox = New System.Windows.Forms.TextBox()
        Me.Agent702NameBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.MonthLabel = New System.Windows.Forms.Label()
        Me.YearLabel = New System.Windows.Forms.Label()
        Me.WeekLabel = New System.Windows.Forms.Label()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.QuickInfoTab = New System.Windows.Forms.TabPage()
        Me.EscrowerBox = New System.Windows.Forms.TextBox()
        Me.GridLabel = New System.Windows.Forms.Label()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.OfficeBox = New System.Windows.Forms.TextBox()
        Me.SettlementStatusBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.FirmFileBox = New System.Windows.Forms.TextBox()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.CloserBox = New System.Windows.Forms.TextBox()
        Me.StatusCommentBox = New System.Windows.Forms.TextBox()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.LenderBox = New System.Windows.Forms.TextBox()
        Me.LoanOfficerBox = New System.Windows.Forms.TextBox()
        Me.LoanProcessorBox = New System.Windows.Forms.TextBox()
        Me.TrackingInfoTab = New System.Windows.Forms.TabPage()
        Me.EventGrid = New System.Windows.Forms.DataGridView()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.OwnerLabel = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.StartLabel = New System.Windows.Forms.Label()
        Me.EndLabel = New System.Windows.Forms.Label()
        Me.StatusDisplayTab = New System.Windows.Forms.TabPage()
        Me.RefreshNeededLabel = New System.Windows.Forms.Label()
        Me.StatusDisplaySaveButton = New System.Windows.Forms.Button()
        Me.SettlementStatusGroup = New System.Windows.Forms.GroupBox()
        Me.FunctionsHintLabel = New System.Windows.Forms.Label()
        Me.SecondaryFunctionsLabel = New System.Windows.Forms.Label()
        Me.PrimaryFunctionsLabel = New System.Windows.Forms.Label()
        Me.MatchListBox = New System.Windows.Forms.ListBox()
        Me.UnmatchedListBox = New System.Windows.Forms.ListBox()
        Me.DisplaySetupTab = New System.Windows.Forms.TabPage()
        Me.UpperIncrementsLabel = New System.Windows.Forms.Label()
        Me.RefreshRateUpDown = New System.Windows.Forms.NumericUpDown()
        Me.RefreshRateWarningLabel = New System.Windows.Forms.Label()
        Me.LowerIncrementsLabel = New System.Windows.Forms.Label()
        Me.SpeedWheelUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SavedNoticeLabel = New System.Windows.Forms.Label()
        Me.WorkWeekGroup = New System.Windows.Forms.GroupBox()
        Me.FirstDayOfWeekCombo = New System.Windows.Forms.ComboBox()
        Me.WorkWeekEndCombo = New System.Windows.Forms.ComboBox()
        Me.WorkWeekStartCombo = New System.Windows.Forms.ComboBox()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.DurationLabel = New System.Windows.Forms.Label()
        Me.TitleHintLabel = New System.Windows.Forms.Label()
        Me.DecreaseOffsetButton = New System.Windows.Forms.Button()
        Me.RestartLabel = New System.Windows.Forms.Label()
        Me.IncreaseOffsetButton = New System.Windows.Forms.Button()
        Me.InfoLabel2 = New System.Windows.Forms.Label()
        Me.SaveSettingsButton = New System.Windows.Forms.Button()
        Me.CalendarScaleCombo = New System.Windows.Forms.ComboBox()
        Me.SelectionModeCombo = New System.Windows.Forms.ComboBox()
        Me.ListCaption = New System.Windows.Forms.Label()
        Me.ListLabel = New System.Windows.Forms.Label()
        Me.OptionsTab = New System.Windows.Forms.TabPage()
        Me.RestartNoticeLabel = New System.Windows.Forms.Label()
        Me.OptionsOkButton = New System.Windows.Forms.Button()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.PasswordResetButton = New System.Windows.Forms.Button()
        Me.SecurityAnswerHintLabel = New System.Windows.Forms.Label()
        Me.SecurityQuestionLabel = New System.Windows.Forms.Label()
        Me.SmtpSslCheckBox = New System.Windows.Forms.CheckBox()
        Me.HideSettingsButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.SmtpPasswordBox = New System.Windows.Forms.TextBox()
        Me.SmtpUserBox = New System.Windows.Forms.TextBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.HintLabel2 = New System.Windows.Forms.Label()
        Me.SmtpServerBox = New System.Windows.Forms.TextBox()
        Me.SmtpPortBox = New System.Windows.Forms.TextBox()
        Me.ServerGroup = New System.Windows.Forms.GroupBox()
        Me.ProformPathButton = New System.Windows.Forms.Button()
        Me.ProformPathBox = New System.Windows.Forms.TextBox()
        Me.AnswerTwoLabel = New System.Windows.Forms.Label()
        Me.FileAttachPathBox = New System.Windows.Forms.TextBox()
        Me.AnswerOneLabel = New System.Windows.Forms.Label()
        Me.FileAttachPathButton = New System.Windows.Forms.Button()
        Me.AccountGroup = New System.Windows.Forms.GroupBox()
        Me.ShowSettingsButton = New System.Windows.Forms.Button()
        Me.FunctionDefinitionLabel = New System.Windows.Forms.Label()
        Me.FunctionNameLabel = New System.Windows.Forms.Label()
        Me.SmtpFromAddressBox = New System.Windows.Forms.TextBox()
        Me.SmtpFromNameBox = New System.Windows.Forms.TextBox()
        Me.DisplayGroup = New System.Windows.Forms.GroupBox()
        Me.NewItemColorCombo = New System.Windows.Forms.ComboBox()
        Me.DialogLabel = New System.Windows.Forms.Label()
        Me.AppointmentTemplateCombo = New System.Windows.Forms.ComboBox()
        Me.OutputTextLabel = New System.Windows.Forms.Label()
        Me.ThemeLabel = New System.Windows.Forms.Label()
        Me.EmailTemplateCombo = New System.Windows.Forms.ComboBox()
        Me.HighlightedItemBox = New System.Windows.Forms.TextBox()
        Me.GridCaption = New System.Windows.Forms.Label()
        Me.GridFooter = New System.Windows.Forms.Label()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.EditItemMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendEmailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendAppointmentMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintReportButton = New System.Windows.Forms.Button()
        Me.ItemStartBox = New System.Windows.Forms.TextBox()
        Me.ItemEndBox = New System.Windows.Forms.TextBox()
        Me.StartupTimer = New System.Windows.Forms.Timer(Me._components)
        Me.CalendarView = New System.Windows.Forms.Calendar.MonthView()
        Me.MainCalendar = New System.Windows.Forms.Calendar.Calendar()
        Me.LoadingLabel = New System.Windows.Forms.Label()
        Me.ScrollBar = New System.Windows.Forms.VScrollBar()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.NoticeTimer = New System.Windows.Forms.Timer(Me._components)
        Me.RefreshIntervalTimer = New System.Windows.Forms.Timer(Me._components)
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.EvalModeLabel = New System.Windows.Forms.Label()
        Me.MainTabs.SuspendLayout()
        Me.QuickInfoTab.SuspendLayout()
        Me.TrackingInfoTab.SuspendLayout()
        CType(Me.EventGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusDisplayTab.SuspendLayout()
        Me.SettlementStatusGroup.SuspendLayout()
        Me.DisplaySetupTab.SuspendLayout()
        CType(Me.RefreshRateUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeedWheelUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WorkWeekGroup.SuspendLayout()
        Me.OptionsTab.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        Me.ServerGroup.SuspendLayout()
        Me.AccountGroup.SuspendLayout()
        Me.DisplayGroup.SuspendLayout()
        Me.ItemContextMenu.SuspendLayout()
        Me.MainCalendar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExaminerBox
        '
        Me.ExaminerBox.Location = New System.Drawing.Point(85, 146)
        Me.ExaminerBox.Name = "ExaminerBox"
        Me.ExaminerBox.Size = New System.Drawing.Size(122, 20)
        Me.ExaminerBox.TabIndex = 2
        '
        'WhoHasBox
        '
        Me.WhoHasBox.Location = New System.Drawing.Point(85, 186)
        Me.WhoHasBox.Name = "WhoHasBox"
        Me.WhoHasBox.Size = New System.Drawing.Size(122, 20)
        Me.WhoHasBox.TabIndex = 3
        '
        'MarketSourceBox
        '
        Me.MarketSourceBox.Location = New System.Drawing.Point(85, 166)
        Me.MarketSourceBox.Name = "MarketSourceBox"
        Me.MarketSourceBox.Size = New System.Drawing.Size(122, 20)
        Me.MarketSourceBox.TabIndex = 4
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
        'ProductCodeBox
        '
        Me.ProductCodeBox.Location = New System.Drawing.Point(314, 146)
        Me.ProductCodeBox.Name = "ProductCodeBox"
        Me.ProductCodeBox.Size = New System.Drawing.Size(88, 20)
        Me.ProductCodeBox.TabIndex = 12
        '
        'PurchaseRefiBox
        '
        Me.PurchaseRefiBox.Location = New System.Drawing.Point(314, 166)
        Me.PurchaseRefiBox.Name = "PurchaseRefiBox"
        Me.PurchaseRefiBox.Size = New System.Drawing.Size(88, 20)
        Me.PurchaseRefiBox.TabIndex = 14
        '
        'BuyerNameBox
        '
        Me.BuyerNameBox.BackColor = System.Drawing.SystemColors.Window
        Me.BuyerNameBox.Location = New System.Drawing.Point(102, 2)
        Me.BuyerNameBox.Name = "BuyerNameBox"
        Me.BuyerNameBox.Size = New System.Drawing.Size(313, 20)
        Me.BuyerNameBox.TabIndex = 15
        '
        'SellerBox
        '
        Me.SellerBox.BackColor = System.Drawing.SystemColors.Window
        Me.SellerBox.Location = New System.Drawing.Point(102, 22)
        Me.SellerBox.Name = "SellerBox"
        Me.SellerBox.Size = New System.Drawing.Size(313, 20)
        Me.SellerBox.TabIndex = 16
        '
        'PropertyAddressBox
        '
        Me.PropertyAddressBox.BackColor = System.Drawing.SystemColors.Window
        Me.PropertyAddressBox.Location = New System.Drawing.Point(102, 42)
        Me.PropertyAddressBox.Name = "PropertyAddressBox"
        Me.PropertyAddressBox.Size = New System.Drawing.Size(313, 20)
        Me.PropertyAddressBox.TabIndex = 17
        '
        'CountyBox
        '
        Me.CountyBox.BackColor = System.Drawing.SystemColors.Window
        Me.CountyBox.Location = New System.Drawing.Point(102, 62)
        Me.CountyBox.Name = "CountyBox"
        Me.CountyBox.Size = New System.Drawing.Size(116, 20)
        Me.CountyBox.TabIndex = 18
        '
        'Agent701NameBox
        '
        Me.Agent701NameBox.BackColor = System.Drawing.SystemColors.Window
        Me.Agent701NameBox.Location = New System.Drawing.Point(102, 83)
        Me.Agent701NameBox.Name = "Agent701NameBox"
        Me.Agent701NameBox.Size = New System.Drawing.Size(116, 20)
        Me.Agent701NameBox.TabIndex = 19
        '
        'Agent702NameBox
        '
        Me.Agent702NameBox.Location = New System.Drawing.Point(303, 83)
        Me.Agent702NameBox.Name = "Agent702NameBox"
        Me.Agent702NameBox.Size = New System.Drawing.Size(116, 20)
        Me.Agent702NameBox.TabIndex = 20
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
        Me.MainTabs.Controls.Add(Me.QuickInfoTab)
        Me.MainTabs.Controls.Add(Me.TrackingInfoTab)
        Me.MainTabs.Controls.Add(Me.StatusDisplayTab)
        Me.MainTabs.Controls.Add(Me.DisplaySetupTab)
        Me.MainTabs.Controls.Add(Me.OptionsTab)
        Me.MainTabs.Location = New System.Drawing.Point(235, 1)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(433, 240)
        Me.MainTabs.TabIndex = 25
        '
        'QuickInfoTab
        '
        Me.QuickInfoTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.QuickInfoTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.QuickInfoTab.Controls.Add(Me.EscrowerBox)
        Me.QuickInfoTab.Controls.Add(Me.GridLabel)
        Me.QuickInfoTab.Controls.Add(Me.CodeLabel)
        Me.QuickInfoTab.Controls.Add(Me.OfficeBox)
        Me.QuickInfoTab.Controls.Add(Me.SettlementStatusBox)
        Me.QuickInfoTab.Controls.Add(Me.EmailLabel)
        Me.QuickInfoTab.Controls.Add(Me.FirmFileBox)
        Me.QuickInfoTab.Controls.Add(Me.ContactLabel)
        Me.QuickInfoTab.Controls.Add(Me.PhoneLabel)
        Me.QuickInfoTab.Controls.Add(Me.CloserBox)
        Me.QuickInfoTab.Controls.Add(Me.StatusCommentBox)
        Me.QuickInfoTab.Controls.Add(Me.SearchLabel)
        Me.QuickInfoTab.Controls.Add(Me.TotalLabel)
        Me.QuickInfoTab.Controls.Add(Me.CountLabel)
        Me.QuickInfoTab.Controls.Add(Me.AmountLabel)
        Me.QuickInfoTab.Controls.Add(Me.LenderBox)
        Me.QuickInfoTab.Controls.Add(Me.LoanOfficerBox)
        Me.QuickInfoTab.Controls.Add(Me.LoanProcessorBox)
        Me.QuickInfoTab.Controls.Add(Me.Agent702NameBox)
        Me.QuickInfoTab.Controls.Add(Me.YearLabel)
        Me.QuickInfoTab.Controls.Add(Me.StatusLabel2)
        Me.QuickInfoTab.Controls.Add(Me.WeekLabel)
        Me.QuickInfoTab.Controls.Add(Me.HintLabel)
        Me.QuickInfoTab.Controls.Add(Me.DateLabel)
        Me.QuickInfoTab.Controls.Add(Me.BuyerNameBox)
        Me.QuickInfoTab.Controls.Add(Me.MonthLabel)
        Me.QuickInfoTab.Controls.Add(Me.SellerBox)
        Me.QuickInfoTab.Controls.Add(Me.PropertyAddressBox)
        Me.QuickInfoTab.Controls.Add(Me.Agent701NameBox)
        Me.QuickInfoTab.Controls.Add(Me.CountyBox)
        Me.QuickInfoTab.Location = New System.Drawing.Point(4, 22)
        Me.QuickInfoTab.Name = "QuickInfoTab"
        Me.QuickInfoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.QuickInfoTab.Size = New System.Drawing.Size(425, 214)
        Me.QuickInfoTab.TabIndex = 0
        Me.QuickInfoTab.Text = StringTable.B(19705)
        '
        'EscrowerBox
        '
        Me.EscrowerBox.Location = New System.Drawing.Point(299, 145)
        Me.EscrowerBox.Name = "EscrowerBox"
        Me.EscrowerBox.Size = New System.Drawing.Size(115, 20)
        Me.EscrowerBox.TabIndex = 41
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
        'OfficeBox
        '
        Me.OfficeBox.Location = New System.Drawing.Point(299, 166)
        Me.OfficeBox.Name = "OfficeBox"
        Me.OfficeBox.Size = New System.Drawing.Size(115, 20)
        Me.OfficeBox.TabIndex = 39
        '
        'SettlementStatusBox
        '
        Me.SettlementStatusBox.Location = New System.Drawing.Point(303, 63)
        Me.SettlementStatusBox.Name = "SettlementStatusBox"
        Me.SettlementStatusBox.Size = New System.Drawing.Size(88, 20)
        Me.SettlementStatusBox.TabIndex = 13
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
        'FirmFileBox
        '
        Me.FirmFileBox.Location = New System.Drawing.Point(102, 166)
        Me.FirmFileBox.Name = "FirmFileBox"
        Me.FirmFileBox.Size = New System.Drawing.Size(115, 20)
        Me.FirmFileBox.TabIndex = 37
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
        'CloserBox
        '
        Me.CloserBox.Location = New System.Drawing.Point(102, 145)
        Me.CloserBox.Name = "CloserBox"
        Me.CloserBox.Size = New System.Drawing.Size(115, 20)
        Me.CloserBox.TabIndex = 33
        '
        'StatusCommentBox
        '
        Me.StatusCommentBox.Location = New System.Drawing.Point(102, 187)
        Me.StatusCommentBox.Name = "StatusCommentBox"
        Me.StatusCommentBox.Size = New System.Drawing.Size(312, 20)
        Me.StatusCommentBox.TabIndex = 28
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
        'LenderBox
        '
        Me.LenderBox.Location = New System.Drawing.Point(102, 103)
        Me.LenderBox.Name = "LenderBox"
        Me.LenderBox.Size = New System.Drawing.Size(194, 20)
        Me.LenderBox.TabIndex = 25
        '
        'LoanOfficerBox
        '
        Me.LoanOfficerBox.Location = New System.Drawing.Point(102, 124)
        Me.LoanOfficerBox.Name = "LoanOfficerBox"
        Me.LoanOfficerBox.Size = New System.Drawing.Size(115, 20)
        Me.LoanOfficerBox.TabIndex = 27
        '
        'LoanProcessorBox
        '
        Me.LoanProcessorBox.Location = New System.Drawing.Point(299, 124)
        Me.LoanProcessorBox.Name = "LoanProcessorBox"
        Me.LoanProcessorBox.Size = New System.Drawing.Size(115, 20)
        Me.LoanProcessorBox.TabIndex = 26
        '
        'TrackingInfoTab
        '
        Me.TrackingInfoTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TrackingInfoTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrackingInfoTab.Controls.Add(Me.EventGrid)
        Me.TrackingInfoTab.Controls.Add(Me.NotesLabel)
        Me.TrackingInfoTab.Controls.Add(Me.OwnerLabel)
        Me.TrackingInfoTab.Controls.Add(Me.ColorLabel)
        Me.TrackingInfoTab.Controls.Add(Me.StartLabel)
        Me.TrackingInfoTab.Controls.Add(Me.EndLabel)
        Me.TrackingInfoTab.Controls.Add(Me.ProductCodeBox)
        Me.TrackingInfoTab.Controls.Add(Me.ExaminerBox)
        Me.TrackingInfoTab.Controls.Add(Me.WhoHasBox)
        Me.TrackingInfoTab.Controls.Add(Me.PurchaseRefiBox)
        Me.TrackingInfoTab.Controls.Add(Me.MarketSourceBox)
        Me.TrackingInfoTab.Location = New System.Drawing.Point(4, 22)
        Me.TrackingInfoTab.Name = "TrackingInfoTab"
        Me.TrackingInfoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.TrackingInfoTab.Size = New System.Drawing.Size(425, 214)
        Me.TrackingInfoTab.TabIndex = 1
        Me.TrackingInfoTab.Text = StringTable.B(20140)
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
        'StatusDisplayTab
        '
        Me.StatusDisplayTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.StatusDisplayTab.Controls.Add(Me.RefreshNeededLabel)
        Me.StatusDisplayTab.Controls.Add(Me.StatusDisplaySaveButton)
        Me.StatusDisplayTab.Controls.Add(Me.SettlementStatusGroup)
        Me.StatusDisplayTab.Location = New System.Drawing.Point(4, 22)
        Me.StatusDisplayTab.Name = "StatusDisplayTab"
        Me.StatusDisplayTab.Padding = New System.Windows.Forms.Padding(3)
        Me.StatusDisplayTab.Size = New System.Drawing.Size(425, 214)
        Me.StatusDisplayTab.TabIndex = 4
        Me.StatusDisplayTab.Text = StringTable.B(20388)
        '
        'RefreshNeededLabel
        '
        Me.RefreshNeededLabel.AutoSize = True
        Me.RefreshNeededLabel.Font = New System.Drawing.Font("Palatino Linotype", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshNeededLabel.ForeColor = System.Drawing.Color.Red
        Me.RefreshNeededLabel.Location = New System.Drawing.Point(91, 187)
        Me.RefreshNeededLabel.Name = "RefreshNeededLabel"
        Me.RefreshNeededLabel.Size = New System.Drawing.Size(192, 17)
        Me.RefreshNeededLabel.TabIndex = 5
        Me.RefreshNeededLabel.Text = StringTable.B(20523)
        Me.RefreshNeededLabel.Visible = False
        '
        'StatusDisplaySaveButton
        '
        Me.StatusDisplaySaveButton.Location = New System.Drawing.Point(313, 188)
        Me.StatusDisplaySaveButton.Name = "StatusDisplaySaveButton"
        Me.StatusDisplaySaveButton.Size = New System.Drawing.Size(109, 23)
        Me.StatusDisplaySaveButton.TabIndex = 5
        Me.StatusDisplaySaveButton.Text = "Reset All"
        Me.MainToolTip.SetToolTip(Me.StatusDisplaySaveButton, "Reset All")
        Me.StatusDisplaySaveButton.UseVisualStyleBackColor = True
        '
        'SettlementStatusGroup
        '
        Me.SettlementStatusGroup.Controls.Add(Me.FunctionsHintLabel)
        Me.SettlementStatusGroup.Controls.Add(Me.SecondaryFunctionsLabel)
        Me.SettlementStatusGroup.Controls.Add(Me.PrimaryFunctionsLabel)
        Me.SettlementStatusGroup.Controls.Add(Me.MatchListBox)
        Me.SettlementStatusGroup.Controls.Add(Me.UnmatchedListBox)
        Me.SettlementStatusGroup.Location = New System.Drawing.Point(6, 6)
        Me.SettlementStatusGroup.Name = "SettlementStatusGroup"
        Me.SettlementStatusGroup.Size = New System.Drawing.Size(413, 165)
        Me.SettlementStatusGroup.TabIndex = 4
        Me.SettlementStatusGroup.TabStop = False
        Me.SettlementStatusGroup.Text = StringTable.B(20683)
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
        'MatchListBox
        '
        Me.MatchListBox.FormattingEnabled = True
        Me.MatchListBox.Location = New System.Drawing.Point(35, 38)
        Me.MatchListBox.Name = "MatchListBox"
        Me.MatchListBox.Size = New System.Drawing.Size(99, 95)
        Me.MatchListBox.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.MatchListBox, "Double click to insert into the input string")
        '
        'UnmatchedListBox
        '
        Me.UnmatchedListBox.FormattingEnabled = True
        Me.UnmatchedListBox.Location = New System.Drawing.Point(161, 38)
        Me.UnmatchedListBox.Name = "UnmatchedListBox"
        Me.UnmatchedListBox.Size = New System.Drawing.Size(99, 95)
        Me.UnmatchedListBox.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.UnmatchedListBox, "Double click to insert into the input string")
        '
        'DisplaySetupTab
        '
        Me.DisplaySetupTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DisplaySetupTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DisplaySetupTab.Controls.Add(Me.UpperIncrementsLabel)
        Me.DisplaySetupTab.Controls.Add(Me.RefreshRateUpDown)
        Me.DisplaySetupTab.Controls.Add(Me.RefreshRateWarningLabel)
        Me.DisplaySetupTab.Controls.Add(Me.LowerIncrementsLabel)
        Me.DisplaySetupTab.Controls.Add(Me.SpeedWheelUpDown)
        Me.DisplaySetupTab.Controls.Add(Me.SavedNoticeLabel)
        Me.DisplaySetupTab.Controls.Add(Me.WorkWeekGroup)
        Me.DisplaySetupTab.Controls.Add(Me.DecreaseOffsetButton)
        Me.DisplaySetupTab.Controls.Add(Me.RestartLabel)
        Me.DisplaySetupTab.Controls.Add(Me.IncreaseOffsetButton)
        Me.DisplaySetupTab.Controls.Add(Me.InfoLabel2)
        Me.DisplaySetupTab.Controls.Add(Me.SaveSettingsButton)
        Me.DisplaySetupTab.Controls.Add(Me.CalendarScaleCombo)
        Me.DisplaySetupTab.Controls.Add(Me.SelectionModeCombo)
        Me.DisplaySetupTab.Controls.Add(Me.ListCaption)
        Me.DisplaySetupTab.Controls.Add(Me.ListLabel)
        Me.DisplaySetupTab.Location = New System.Drawing.Point(4, 22)
        Me.DisplaySetupTab.Name = "DisplaySetupTab"
        Me.DisplaySetupTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DisplaySetupTab.Size = New System.Drawing.Size(425, 214)
        Me.DisplaySetupTab.TabIndex = 2
        Me.DisplaySetupTab.Text = "Graph Calc"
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
        'RefreshRateUpDown
        '
        Me.RefreshRateUpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.RefreshRateUpDown.Location = New System.Drawing.Point(358, 133)
        Me.RefreshRateUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.RefreshRateUpDown.Name = "RefreshRateUpDown"
        Me.RefreshRateUpDown.Size = New System.Drawing.Size(56, 20)
        Me.RefreshRateUpDown.TabIndex = 105
        Me.MainToolTip.SetToolTip(Me.RefreshRateUpDown, "Incresments signifes the no o f times that a letter repeats")
        Me.RefreshRateUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'RefreshRateWarningLabel
        '
        Me.RefreshRateWarningLabel.AutoSize = True
        Me.RefreshRateWarningLabel.Location = New System.Drawing.Point(322, 117)
        Me.RefreshRateWarningLabel.Name = "RefreshRateWarningLabel"
        Me.RefreshRateWarningLabel.Size = New System.Drawing.Size(92, 13)
        Me.RefreshRateWarningLabel.TabIndex = 104
        Me.RefreshRateWarningLabel.Text = "Increments (Right)"
        Me.RefreshRateWarningLabel.Visible = False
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
        'SpeedWheelUpDown
        '
        Me.SpeedWheelUpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.SpeedWheelUpDown.Location = New System.Drawing.Point(358, 94)
        Me.SpeedWheelUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.SpeedWheelUpDown.Name = "SpeedWheelUpDown"
        Me.SpeedWheelUpDown.Size = New System.Drawing.Size(56, 20)
        Me.SpeedWheelUpDown.TabIndex = 102
        Me.MainToolTip.SetToolTip(Me.SpeedWheelUpDown, "Incresments signifes the no o f times that a letter repeats")
        Me.SpeedWheelUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'SavedNoticeLabel
        '
        Me.SavedNoticeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SavedNoticeLabel.AutoSize = True
        Me.SavedNoticeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.SavedNoticeLabel.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SavedNoticeLabel.ForeColor = System.Drawing.Color.Red
        Me.SavedNoticeLabel.Location = New System.Drawing.Point(210, 191)
        Me.SavedNoticeLabel.Name = "SavedNoticeLabel"
        Me.SavedNoticeLabel.Size = New System.Drawing.Size(99, 16)
        Me.SavedNoticeLabel.TabIndex = 101
        Me.SavedNoticeLabel.Text = "Please Confirm!!!"
        Me.SavedNoticeLabel.Visible = False
        '
        'WorkWeekGroup
        '
        Me.WorkWeekGroup.Controls.Add(Me.FirstDayOfWeekCombo)
        Me.WorkWeekGroup.Controls.Add(Me.WorkWeekEndCombo)
        Me.WorkWeekGroup.Controls.Add(Me.WorkWeekStartCombo)
        Me.WorkWeekGroup.Controls.Add(Me.TimeLabel)
        Me.WorkWeekGroup.Controls.Add(Me.DurationLabel)
        Me.WorkWeekGroup.Controls.Add(Me.TitleHintLabel)
        Me.WorkWeekGroup.Location = New System.Drawing.Point(10, 6)
        Me.WorkWeekGroup.Name = "WorkWeekGroup"
        Me.WorkWeekGroup.Size = New System.Drawing.Size(413, 81)
        Me.WorkWeekGroup.TabIndex = 32
        Me.WorkWeekGroup.TabStop = False
        Me.WorkWeekGroup.Text = "Input Functions"
        '
        'FirstDayOfWeekCombo
        '
        Me.FirstDayOfWeekCombo.FormattingEnabled = True
        Me.FirstDayOfWeekCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.FirstDayOfWeekCombo.Location = New System.Drawing.Point(108, 16)
        Me.FirstDayOfWeekCombo.Name = "FirstDayOfWeekCombo"
        Me.FirstDayOfWeekCombo.Size = New System.Drawing.Size(99, 21)
        Me.FirstDayOfWeekCombo.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.FirstDayOfWeekCombo, "Please select an operator between the relationship of X-Values")
        '
        'WorkWeekEndCombo
        '
        Me.WorkWeekEndCombo.FormattingEnabled = True
        Me.WorkWeekEndCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.WorkWeekEndCombo.Location = New System.Drawing.Point(306, 39)
        Me.WorkWeekEndCombo.Name = "WorkWeekEndCombo"
        Me.WorkWeekEndCombo.Size = New System.Drawing.Size(99, 21)
        Me.WorkWeekEndCombo.TabIndex = 2
        Me.MainToolTip.SetToolTip(Me.WorkWeekEndCombo, "Please select an operator between the relationship of Y-Values")
        '
        'WorkWeekStartCombo
        '
        Me.WorkWeekStartCombo.FormattingEnabled = True
        Me.WorkWeekStartCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.WorkWeekStartCombo.Location = New System.Drawing.Point(305, 16)
        Me.WorkWeekStartCombo.Name = "WorkWeekStartCombo"
        Me.WorkWeekStartCombo.Size = New System.Drawing.Size(99, 21)
        Me.WorkWeekStartCombo.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.WorkWeekStartCombo, "Please select an operator between the relationship of Y-Values")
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
        'DecreaseOffsetButton
        '
        Me.DecreaseOffsetButton.Location = New System.Drawing.Point(155, 186)
        Me.DecreaseOffsetButton.Name = "DecreaseOffsetButton"
        Me.DecreaseOffsetButton.Size = New System.Drawing.Size(49, 23)
        Me.DecreaseOffsetButton.TabIndex = 3
        Me.DecreaseOffsetButton.Text = "Y(X)"
        Me.MainToolTip.SetToolTip(Me.DecreaseOffsetButton, "Please click to plot the graph")
        Me.DecreaseOffsetButton.UseVisualStyleBackColor = True
        '
        'RestartLabel
        '
        Me.RestartLabel.AutoSize = True
        Me.RestartLabel.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RestartLabel.ForeColor = System.Drawing.Color.DarkRed
        Me.RestartLabel.Location = New System.Drawing.Point(218, 167)
        Me.RestartLabel.Name = "RestartLabel"
        Me.RestartLabel.Size = New System.Drawing.Size(202, 16)
        Me.RestartLabel.TabIndex = 28
        Me.RestartLabel.Text = "Please wait, the graph is being plotted...."
        Me.RestartLabel.Visible = False
        '
        'IncreaseOffsetButton
        '
        Me.IncreaseOffsetButton.Location = New System.Drawing.Point(105, 186)
        Me.IncreaseOffsetButton.Name = "IncreaseOffsetButton"
        Me.IncreaseOffsetButton.Size = New System.Drawing.Size(44, 23)
        Me.IncreaseOffsetButton.TabIndex = 2
        Me.IncreaseOffsetButton.Text = "X(Y)"
        Me.MainToolTip.SetToolTip(Me.IncreaseOffsetButton, "Please click to plot the graph")
        Me.IncreaseOffsetButton.UseVisualStyleBackColor = True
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
        'SaveSettingsButton
        '
        Me.SaveSettingsButton.Location = New System.Drawing.Point(311, 186)
        Me.SaveSettingsButton.Name = "SaveSettingsButton"
        Me.SaveSettingsButton.Size = New System.Drawing.Size(109, 23)
        Me.SaveSettingsButton.TabIndex = 4
        Me.SaveSettingsButton.Text = "Reset All"
        Me.MainToolTip.SetToolTip(Me.SaveSettingsButton, "Reset All")
        Me.SaveSettingsButton.UseVisualStyleBackColor = True
        '
        'CalendarScaleCombo
        '
        Me.CalendarScaleCombo.FormattingEnabled = True
        Me.CalendarScaleCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.CalendarScaleCombo.Location = New System.Drawing.Point(118, 93)
        Me.CalendarScaleCombo.Name = "CalendarScaleCombo"
        Me.CalendarScaleCombo.Size = New System.Drawing.Size(99, 21)
        Me.CalendarScaleCombo.TabIndex = 0
        '
        'SelectionModeCombo
        '
        Me.SelectionModeCombo.FormattingEnabled = True
        Me.SelectionModeCombo.Location = New System.Drawing.Point(118, 118)
        Me.SelectionModeCombo.Name = "SelectionModeCombo"
        Me.SelectionModeCombo.Size = New System.Drawing.Size(99, 21)
        Me.SelectionModeCombo.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.SelectionModeCombo, "Please select an operator between the relationship of X-Values")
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
        'OptionsTab
        '
        Me.OptionsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.OptionsTab.Controls.Add(Me.RestartNoticeLabel)
        Me.OptionsTab.Controls.Add(Me.OptionsOkButton)
        Me.OptionsTab.Controls.Add(Me.SettingsGroup)
        Me.OptionsTab.Controls.Add(Me.ServerGroup)
        Me.OptionsTab.Controls.Add(Me.AccountGroup)
        Me.OptionsTab.Controls.Add(Me.DisplayGroup)
        Me.OptionsTab.Location = New System.Drawing.Point(4, 22)
        Me.OptionsTab.Name = "OptionsTab"
        Me.OptionsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.OptionsTab.Size = New System.Drawing.Size(425, 214)
        Me.OptionsTab.TabIndex = 3
        Me.OptionsTab.Text = "Setup"
        '
        'RestartNoticeLabel
        '
        Me.RestartNoticeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RestartNoticeLabel.AutoSize = True
        Me.RestartNoticeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.RestartNoticeLabel.Font = New System.Drawing.Font("Palatino Linotype", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RestartNoticeLabel.ForeColor = System.Drawing.Color.Red
        Me.RestartNoticeLabel.Location = New System.Drawing.Point(201, 189)
        Me.RestartNoticeLabel.Name = "RestartNoticeLabel"
        Me.RestartNoticeLabel.Size = New System.Drawing.Size(99, 16)
        Me.RestartNoticeLabel.TabIndex = 102
        Me.RestartNoticeLabel.Text = "Please Confirm!!!"
        Me.RestartNoticeLabel.Visible = False
        '
        'OptionsOkButton
        '
        Me.OptionsOkButton.Location = New System.Drawing.Point(313, 188)
        Me.OptionsOkButton.Name = "OptionsOkButton"
        Me.OptionsOkButton.Size = New System.Drawing.Size(109, 23)
        Me.OptionsOkButton.TabIndex = 0
        Me.OptionsOkButton.Text = "Reset All"
        Me.MainToolTip.SetToolTip(Me.OptionsOkButton, "Reset All")
        Me.OptionsOkButton.UseVisualStyleBackColor = True
        '
        'SettingsGroup
        '
        Me.SettingsGroup.Controls.Add(Me.PasswordResetButton)
        Me.SettingsGroup.Controls.Add(Me.SecurityAnswerHintLabel)
        Me.SettingsGroup.Controls.Add(Me.SecurityQuestionLabel)
        Me.SettingsGroup.Controls.Add(Me.SmtpSslCheckBox)
        Me.SettingsGroup.Controls.Add(Me.HideSettingsButton)
        Me.SettingsGroup.Controls.Add(Me.StatusLabel)
        Me.SettingsGroup.Controls.Add(Me.InfoLabel)
        Me.SettingsGroup.Controls.Add(Me.SmtpPasswordBox)
        Me.SettingsGroup.Controls.Add(Me.SmtpUserBox)
        Me.SettingsGroup.Controls.Add(Me.CaptionLabel)
        Me.SettingsGroup.Controls.Add(Me.HintLabel2)
        Me.SettingsGroup.Controls.Add(Me.SmtpServerBox)
        Me.SettingsGroup.Controls.Add(Me.SmtpPortBox)
        Me.SettingsGroup.Location = New System.Drawing.Point(3, 0)
        Me.SettingsGroup.Name = "SettingsGroup"
        Me.SettingsGroup.Size = New System.Drawing.Size(416, 198)
        Me.SettingsGroup.TabIndex = 4
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Text = "Password Setup"
        Me.SettingsGroup.Visible = False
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
        'HideSettingsButton
        '
        Me.HideSettingsButton.Location = New System.Drawing.Point(347, 164)
        Me.HideSettingsButton.Name = "HideSettingsButton"
        Me.HideSettingsButton.Size = New System.Drawing.Size(58, 23)
        Me.HideSettingsButton.TabIndex = 4
        Me.HideSettingsButton.Text = "Set"
        Me.HideSettingsButton.UseVisualStyleBackColor = True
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
        'SmtpUserBox
        '
        Me.SmtpUserBox.Location = New System.Drawing.Point(128, 55)
        Me.SmtpUserBox.Name = "SmtpUserBox"
        Me.SmtpUserBox.Size = New System.Drawing.Size(196, 20)
        Me.SmtpUserBox.TabIndex = 0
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
        'ServerGroup
        '
        Me.ServerGroup.Controls.Add(Me.ProformPathButton)
        Me.ServerGroup.Controls.Add(Me.ProformPathBox)
        Me.ServerGroup.Controls.Add(Me.AnswerTwoLabel)
        Me.ServerGroup.Controls.Add(Me.FileAttachPathBox)
        Me.ServerGroup.Controls.Add(Me.AnswerOneLabel)
        Me.ServerGroup.Controls.Add(Me.FileAttachPathButton)
        Me.ServerGroup.Location = New System.Drawing.Point(12, 103)
        Me.ServerGroup.Name = "ServerGroup"
        Me.ServerGroup.Size = New System.Drawing.Size(407, 77)
        Me.ServerGroup.TabIndex = 2
        Me.ServerGroup.TabStop = False
        Me.ServerGroup.Text = "Validate"
        '
        'ProformPathButton
        '
        Me.ProformPathButton.Location = New System.Drawing.Point(366, 43)
        Me.ProformPathButton.Name = "ProformPathButton"
        Me.ProformPathButton.Size = New System.Drawing.Size(36, 23)
        Me.ProformPathButton.TabIndex = 1
        Me.ProformPathButton.Text = "..."
        Me.MainToolTip.SetToolTip(Me.ProformPathButton, "Insert the Constant PI = ")
        Me.ProformPathButton.UseVisualStyleBackColor = True
        '
        'ProformPathBox
        '
        Me.ProformPathBox.Location = New System.Drawing.Point(109, 43)
        Me.ProformPathBox.Name = "ProformPathBox"
        Me.ProformPathBox.Size = New System.Drawing.Size(256, 20)
        Me.ProformPathBox.TabIndex = 2
        Me.MainToolTip.SetToolTip(Me.ProformPathBox, "Enter the answer here")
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
        'FileAttachPathBox
        '
        Me.FileAttachPathBox.Location = New System.Drawing.Point(153, 19)
        Me.FileAttachPathBox.Name = "FileAttachPathBox"
        Me.FileAttachPathBox.Size = New System.Drawing.Size(212, 20)
        Me.FileAttachPathBox.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.FileAttachPathBox, "Enter the answer here")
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
        'FileAttachPathButton
        '
        Me.FileAttachPathButton.Location = New System.Drawing.Point(366, 17)
        Me.FileAttachPathButton.Name = "FileAttachPathButton"
        Me.FileAttachPathButton.Size = New System.Drawing.Size(36, 23)
        Me.FileAttachPathButton.TabIndex = 0
        Me.FileAttachPathButton.Text = "..."
        Me.MainToolTip.SetToolTip(Me.FileAttachPathButton, "Insert the constant e =")
        Me.FileAttachPathButton.UseVisualStyleBackColor = True
        '
        'AccountGroup
        '
        Me.AccountGroup.Controls.Add(Me.ShowSettingsButton)
        Me.AccountGroup.Controls.Add(Me.FunctionDefinitionLabel)
        Me.AccountGroup.Controls.Add(Me.FunctionNameLabel)
        Me.AccountGroup.Controls.Add(Me.SmtpFromAddressBox)
        Me.AccountGroup.Controls.Add(Me.SmtpFromNameBox)
        Me.AccountGroup.Location = New System.Drawing.Point(216, 6)
        Me.AccountGroup.Name = "AccountGroup"
        Me.AccountGroup.Size = New System.Drawing.Size(206, 91)
        Me.AccountGroup.TabIndex = 1
        Me.AccountGroup.TabStop = False
        Me.AccountGroup.Text = "Create your own functions"
        '
        'ShowSettingsButton
        '
        Me.ShowSettingsButton.Location = New System.Drawing.Point(69, 68)
        Me.ShowSettingsButton.Name = "ShowSettingsButton"
        Me.ShowSettingsButton.Size = New System.Drawing.Size(129, 23)
        Me.ShowSettingsButton.TabIndex = 2
        Me.ShowSettingsButton.Text = "Insert my function"
        Me.ShowSettingsButton.UseVisualStyleBackColor = True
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
        'SmtpFromAddressBox
        '
        Me.SmtpFromAddressBox.Location = New System.Drawing.Point(69, 42)
        Me.SmtpFromAddressBox.Name = "SmtpFromAddressBox"
        Me.SmtpFromAddressBox.Size = New System.Drawing.Size(131, 20)
        Me.SmtpFromAddressBox.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.SmtpFromAddressBox, "Enter your user defined function here")
        '
        'SmtpFromNameBox
        '
        Me.SmtpFromNameBox.Location = New System.Drawing.Point(69, 18)
        Me.SmtpFromNameBox.Name = "SmtpFromNameBox"
        Me.SmtpFromNameBox.Size = New System.Drawing.Size(131, 20)
        Me.SmtpFromNameBox.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.SmtpFromNameBox, "Provide the name of the user defined function")
        '
        'DisplayGroup
        '
        Me.DisplayGroup.Controls.Add(Me.NewItemColorCombo)
        Me.DisplayGroup.Controls.Add(Me.DialogLabel)
        Me.DisplayGroup.Controls.Add(Me.AppointmentTemplateCombo)
        Me.DisplayGroup.Controls.Add(Me.OutputTextLabel)
        Me.DisplayGroup.Controls.Add(Me.ThemeLabel)
        Me.DisplayGroup.Controls.Add(Me.EmailTemplateCombo)
        Me.DisplayGroup.Location = New System.Drawing.Point(12, 6)
        Me.DisplayGroup.Name = "DisplayGroup"
        Me.DisplayGroup.Size = New System.Drawing.Size(203, 91)
        Me.DisplayGroup.TabIndex = 0
        Me.DisplayGroup.TabStop = False
        Me.DisplayGroup.Text = "Theme Select"
        '
        'NewItemColorCombo
        '
        Me.NewItemColorCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.NewItemColorCombo.FormattingEnabled = True
        Me.NewItemColorCombo.Location = New System.Drawing.Point(60, 67)
        Me.NewItemColorCombo.Name = "NewItemColorCombo"
        Me.NewItemColorCombo.Size = New System.Drawing.Size(136, 21)
        Me.NewItemColorCombo.TabIndex = 2
        Me.MainToolTip.SetToolTip(Me.NewItemColorCombo, "Please change the Common dialog sheet to customize your experence")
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
        'AppointmentTemplateCombo
        '
        Me.AppointmentTemplateCombo.FormattingEnabled = True
        Me.AppointmentTemplateCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.AppointmentTemplateCombo.Location = New System.Drawing.Point(74, 43)
        Me.AppointmentTemplateCombo.Name = "AppointmentTemplateCombo"
        Me.AppointmentTemplateCombo.Size = New System.Drawing.Size(122, 21)
        Me.AppointmentTemplateCombo.TabIndex = 1
        Me.MainToolTip.SetToolTip(Me.AppointmentTemplateCombo, "Please select a font to display the " & _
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
        'EmailTemplateCombo
        '
        Me.EmailTemplateCombo.FormattingEnabled = True
        Me.EmailTemplateCombo.Items.AddRange(New Object() {"<", "<=", ">", ">=", "" & Global.Microsoft.VisualBasic.ChrW(8800)})
        Me.EmailTemplateCombo.Location = New System.Drawing.Point(74, 19)
        Me.EmailTemplateCombo.Name = "EmailTemplateCombo"
        Me.EmailTemplateCombo.Size = New System.Drawing.Size(123, 21)
        Me.EmailTemplateCombo.TabIndex = 0
        Me.MainToolTip.SetToolTip(Me.EmailTemplateCombo, "Please select a theme style to change the appearance of the window")
        '
        'HighlightedItemBox
        '
        Me.HighlightedItemBox.BackColor = System.Drawing.Color.White
        Me.HighlightedItemBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.HighlightedItemBox.ForeColor = System.Drawing.Color.Black
        Me.HighlightedItemBox.Location = New System.Drawing.Point(3, 149)
        Me.HighlightedItemBox.Multiline = True
        Me.HighlightedItemBox.Name = "HighlightedItemBox"
        Me.HighlightedItemBox.ReadOnly = True
        Me.HighlightedItemBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HighlightedItemBox.Size = New System.Drawing.Size(229, 68)
        Me.HighlightedItemBox.TabIndex = 28
        Me.HighlightedItemBox.TabStop = False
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
        'ItemContextMenu
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditItemMenuItem, Me.SendEmailMenuItem, Me.SendAppointmentMenuItem, Me.OpenFileMenuItem, Me.AboutMenuItem})
        Me.ItemContextMenu.Name = "ItemContextMenu"
        Me.ItemContextMenu.Size = New System.Drawing.Size(187, 114)
        '
        'EditItemMenuItem
        '
        Me.EditItemMenuItem.Name = "EditItemMenuItem"
        Me.EditItemMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.EditItemMenuItem.Text = "Render current graph"
        '
        'SendEmailMenuItem
        '
        Me.SendEmailMenuItem.Name = "SendEmailMenuItem"
        Me.SendEmailMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SendEmailMenuItem.Text = "Convert to parametric equation"
        '
        'SendAppointmentMenuItem
        '
        Me.SendAppointmentMenuItem.Name = "SendAppointmentMenuItem"
        Me.SendAppointmentMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SendAppointmentMenuItem.Text = "Calculate area under the curve"
        '
        'OpenFileMenuItem
        '
        Me.OpenFileMenuItem.Name = "OpenFileMenuItem"
        Me.OpenFileMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.OpenFileMenuItem.Text = "Calculate area of parameter"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AboutMenuItem.Text = "Add this function to Calendar book"
        '
        'PrintReportButton
        '
        Me.PrintReportButton.BackColor = System.Drawing.SystemColors.Control
        Me.PrintReportButton.Location = New System.Drawing.Point(-1, 241)
        Me.PrintReportButton.Name = "PrintReportButton"
        Me.PrintReportButton.Size = New System.Drawing.Size(60, 21)
        Me.PrintReportButton.TabIndex = 41
        Me.PrintReportButton.Text = "Parameters "
        Me.PrintReportButton.UseVisualStyleBackColor = False
        '
        'ItemStartBox
        '
        Me.ItemStartBox.Location = New System.Drawing.Point(101, 223)
        Me.ItemStartBox.Name = "ItemStartBox"
        Me.ItemStartBox.Size = New System.Drawing.Size(52, 20)
        Me.ItemStartBox.TabIndex = 42
        '
        'ItemEndBox
        '
        Me.ItemEndBox.Location = New System.Drawing.Point(173, 223)
        Me.ItemEndBox.Name = "ItemEndBox"
        Me.ItemEndBox.Size = New System.Drawing.Size(52, 20)
        Me.ItemEndBox.TabIndex = 43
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
        Me.MainCalendar.ContextMenuStrip = Me.ItemContextMenu
        Me.MainCalendar.Controls.Add(Me.LoadingLabel)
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
        'LoadingLabel
        '
        Me.LoadingLabel.AutoSize = True
        Me.LoadingLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.LoadingLabel.Font = New System.Drawing.Font("MV Boli", 14.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LoadingLabel.ForeColor = System.Drawing.Color.Blue
        Me.LoadingLabel.Location = New System.Drawing.Point(61, 18)
        Me.LoadingLabel.Name = "LoadingLabel"
        Me.LoadingLabel.Size = New System.Drawing.Size(131, 25)
        Me.LoadingLabel.TabIndex = 26
        Me.LoadingLabel.Text = "Graph Viewer"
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
        'RefreshButton
        '
        Me.RefreshButton.BackColor = System.Drawing.SystemColors.Control
        Me.RefreshButton.Location = New System.Drawing.Point(-1, 219)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(60, 21)
        Me.RefreshButton.TabIndex = 44
        Me.RefreshButton.Text = "StdPhys..."
        Me.RefreshButton.UseVisualStyleBackColor = False
        '
        'NoticeTimer
        '
        Me.NoticeTimer.Interval = 5000
        '
        'RefreshIntervalTimer
        '
        Me.RefreshIntervalTimer.Enabled = True
        Me.RefreshIntervalTimer.Interval = 1800000
        '
        'EvalModeLabel
        '
        Me.EvalModeLabel.AutoSize = True
        Me.EvalModeLabel.BackColor = System.Drawing.Color.Transparent
        Me.EvalModeLabel.Font = New System.Drawing.Font("Palatino Linotype", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EvalModeLabel.Location = New System.Drawing.Point(57, 127)
        Me.EvalModeLabel.Name = "EvalModeLabel"
        Me.EvalModeLabel.Size = New System.Drawing.Size(125, 18)
        Me.EvalModeLabel.TabIndex = 42
        Me.EvalModeLabel.Text = "A graph is being plotted:"
        Me.EvalModeLabel.Visible = False
        '
        'frmOblaTia
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(684, 528)
        Me.Controls.Add(Me.EvalModeLabel)
        Me.Controls.Add(Me.PrintReportButton)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.CalendarView)
        Me.Controls.Add(Me.ItemEndBox)
        Me.Controls.Add(Me.MainCalendar)
        Me.Controls.Add(Me.GridCaption)
        Me.Controls.Add(Me.ItemStartBox)
        Me.Controls.Add(Me.HighlightedItemBox)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.GridFooter)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOblaTia"
        Me.Text = "frmOblaTia: OblaTia by Telvenia"
        Me.MainTabs.ResumeLayout(False)
        Me.QuickInfoTab.ResumeLayout(False)
        Me.QuickInfoTab.PerformLayout()
        Me.TrackingInfoTab.ResumeLayout(False)
        Me.TrackingInfoTab.PerformLayout()
        CType(Me.EventGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusDisplayTab.ResumeLayout(False)
        Me.StatusDisplayTab.PerformLayout()
        Me.SettlementStatusGroup.ResumeLayout(False)
        Me.SettlementStatusGroup.PerformLayout()
        Me.DisplaySetupTab.ResumeLayout(False)
        Me.DisplaySetupTab.PerformLayout()
        CType(Me.RefreshRateUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeedWheelUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WorkWeekGroup.ResumeLayout(False)
        Me.WorkWeekGroup.PerformLayout()
        Me.OptionsTab.ResumeLayout(False)
        Me.OptionsTab.PerformLayout()
        Me.SettingsGroup.ResumeLayout(False)
        Me.SettingsGroup.PerformLayout()
        Me.ServerGroup.ResumeLayout(False)
        Me.ServerGroup.PerformLayout()
        Me.AccountGroup.ResumeLayout(False)
        Me.AccountGroup.PerformLayout()
        Me.DisplayGroup.ResumeLayout(False)
        Me.DisplayGroup.PerformLayout()
        Me.ItemContextMenu.ResumeLayout(False)
        Me.MainCalendar.ResumeLayout(False)
        Me.MainCalendar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
End Namespace

' Holds the form-wide state of a partial Windows Forms class and applies its calendar styling.
' Private fields hold collections, settings and license objects, and each is exposed through a
' plain get/set property with no checks. The constructor runs the designer setup first and then
' colors the month view from string-table hex values. The many WithEvents fields are the form's
' controls, so event handlers declared with Handles clauses on them stay attached as the fields
' are assigned. The getters return the stored instances themselves, so code that changes a
' returned list or collection changes what the form holds.
Imports System.Windows.Forms.Calendar

Namespace OblaTia.OblaTia

Partial Public Class frmOblaTia
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Keeps the "LookupValue" key text in one place so every use in the class spells it the same
    ''' way.
    ''' </summary>
    Private Const LookupValueKey As String = "LookupValue"

#Region "Private Fields"

    ''' <summary>
    ''' keeps track of the calendar item we are selecting or manipulating
    ''' </summary>
    Private _selectedCalItem As System.Windows.Forms.Calendar.CalendarItem = Nothing
    ''' <summary>
    ''' soft pro data collection class - includes tracking info
    ''' </summary>
    Private _spData As MySoftProDataCollection = New MySoftProDataCollection
    ''' <summary>
    ''' Created empty with the form, like _spData, so its property getter returns a usable
    ''' collection before anything is assigned.
    ''' </summary>
    Private _closingTimeChange As MyClosingTimeChangeCollection = New MyClosingTimeChangeCollection
    ''' <summary>
    ''' Holds an integer date in year-month-day digit form and stays 0 until the property setter
    ''' assigns it; because the year fills the highest digits, then the month, then the day, a later
    ''' day always gives a larger number, so plain integer comparison gives date order.
    ''' </summary>
    Private _spDataStartDate As Integer
    ''' <summary>
    ''' Uses the same year-month-day integer form as _spDataStartDate and is also 0 until set.
    ''' </summary>
    Private _spDataEndDate As Integer

    ''' <summary>
    ''' Has no initializer, so it is Nothing until MyCompanySettings is assigned; code that reads
    ''' company settings must run after that assignment.
    ''' </summary>
    Private _companySettings As CompanySetup

    ''' <summary>
    ''' Starts as an empty collection, so readers never see Nothing unless a caller assigns Nothing
    ''' through MyCustomDisplay.
    ''' </summary>
    Private _customDisplay As CustomDisplayCollection = New CustomDisplayCollection()

    ''' <summary>
    ''' Starts empty; the MyTrackingItems property hands out this same list, so items added through
    ''' the property land here.
    ''' </summary>
    Private _trackingItems As List(Of LocalTrackingItem) = New List(Of LocalTrackingItem)()

    ''' <summary>
    ''' Starts empty and is shared through listCalItem by reference, so changes made by a caller are
    ''' visible to the form.
    ''' </summary>
    Private _calendarItems As List(Of CalendarItem) = New List(Of CalendarItem)

    Private _userSettings As UserSetup = New UserSetup

    ''' <summary>
    ''' Defaults to False and changes only through the IsStartingProForm setter.
    ''' </summary>
    Private _isStartingProForm As Boolean = False

    ''' <summary>
    ''' Has no initializer, unlike _noMatchListBoxItems, so it is Nothing until NoMatchItems is
    ''' assigned and must be checked or set before use.
    ''' </summary>
    Private _noMatchItems As List(Of String)

    ''' <summary>
    ''' Starts as an empty list, so NoMatchListBox can be read and filled without first assigning a
    ''' list.
    ''' </summary>
    Private _noMatchListBoxItems As List(Of String) = New List(Of String)

    Private _licenseData As LicenseOblaTia = New LicenseOblaTia

    ''' <summary>
    ''' Has no initializer and stays Nothing until MyLicense is assigned.
    ''' </summary>
    Private _cryptoLicense As CustomCryptoLicense
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Returns the stored collection itself; the setter replaces it whole and accepts Nothing
    ''' without a check.
    ''' </summary>
    Public Property MySpData() As MySoftProDataCollection
        Get
            Return Me._spData
        End Get
        Set(ByVal Value As MySoftProDataCollection)
            Me._spData = Value
        End Set
    End Property

    Public Property MyClosingTimeChange() As MyClosingTimeChangeCollection
        Get
            Return Me._closingTimeChange
        End Get
        Set(ByVal Value As MyClosingTimeChangeCollection)
            Me._closingTimeChange = Value
        End Set
    End Property

    ''' <summary>
    ''' keeps track of the oldest tracking info date to capture in oblatia.
    ''' </summary>
    Public Property MySpDataStartDate() As Integer
        Get
            Return Me._spDataStartDate
        End Get
        Set(ByVal Value As Integer)
            Me._spDataStartDate = Value
        End Set
    End Property


    ''' <summary>
    ''' most recently updated tracking date for soft pro... stored as an int date. ie 20080815
    ''' </summary>
    Public Property MySpDataEndDate() As Integer
        Get
            Return Me._spDataEndDate
        End Get
        Set(ByVal Value As Integer)
            Me._spDataEndDate = Value
        End Set
    End Property


#Region "My Company Settings"
    ''' <summary>
    ''' The getter returns Nothing until a value has been set, because the field behind it starts
    ''' unassigned.
    ''' </summary>
    Public Property MyCompanySettings() As CompanySetup
        Get
            Return Me._companySettings
        End Get
        Set(ByVal Value As CompanySetup)
            Me._companySettings = Value
        End Set
    End Property
#End Region

    Public Property MyCustomDisplay() As CustomDisplayCollection
        Get
            Return Me._customDisplay
        End Get
        Set(ByVal Value As CustomDisplayCollection)
            Me._customDisplay = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter swaps in a new list and leaves any list handed out earlier detached from the
    ''' form.
    ''' </summary>
    Public Property MyTrackingItems() As List(Of LocalTrackingItem)
        Get
            Return Me._trackingItems
        End Get
        Set(ByVal Value As List(Of LocalTrackingItem))
            Me._trackingItems = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes _calendarItems directly, so adding or removing items through this property changes
    ''' the form's own list.
    ''' </summary>
    Public Property listCalItem() As List(Of CalendarItem)
        Get
            Return Me._calendarItems
        End Get
        Set(ByVal Value As List(Of CalendarItem))
            Me._calendarItems = Value
        End Set
    End Property


    Public Property MyUserSettings() As UserSetup
        Get
            Return Me._userSettings
        End Get
        Set(ByVal Value As UserSetup)
            Me._userSettings = Value
        End Set
    End Property

    Public Property IsStartingProForm() As Boolean
        Get
            Return Me._isStartingProForm
        End Get
        Set(ByVal Value As Boolean)
            Me._isStartingProForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Private, so only code in this class can swap the list; the getter can return Nothing before
    ''' the first assignment.
    ''' </summary>
    Private Property NoMatchItems() As List(Of String)
        Get
            Return Me._noMatchItems
        End Get
        Set(ByVal Value As List(Of String))
            Me._noMatchItems = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by a list created with the form, so reads before any assignment get an empty list
    ''' rather than Nothing.
    ''' </summary>
    Public Property NoMatchListBox() As List(Of String)
        Get
            Return Me._noMatchListBoxItems
        End Get
        Set(ByVal Value As List(Of String))
            Me._noMatchListBoxItems = Value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the value swaps the whole license object; the previous instance is no longer
    ''' referenced by the form.
    ''' </summary>
    Public Property LicenseOblaTia() As LicenseOblaTia
        Get
            Return Me._licenseData
        End Get
        Set(ByVal Value As LicenseOblaTia)
            Me._licenseData = Value

        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until a value is set, because _cryptoLicense has no initializer.
    ''' </summary>
    Public Property MyLicense() As CustomCryptoLicense
        Get
            Return Me._cryptoLicense
        End Get
        Set(ByVal Value As CustomCryptoLicense)
            Me._cryptoLicense = Value

        End Set
    End Property


#End Region

    ''' <summary>
    ''' Runs the base Form constructor, builds the controls, and only then sets colors on
    ''' CalendarView.
    ''' </summary>
    Public Sub New()
        ' Runs the base Form setup before the designer builds any controls on this form.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Make the month title have a cool blue like Outlook 2007
        Me.CalendarView.MonthTitleColor = Assign(Me.CalendarView.MonthTitleColorInactive, System.Windows.Forms.Calendar.CalendarColorTable.FromHex(Global.App.StringTable.B(26544)))
        'makes the scroll arrows a more cool blue
        Me.CalendarView.ArrowsColor = System.Windows.Forms.Calendar.CalendarColorTable.FromHex(Global.App.StringTable.B(26559))

        ' Colors the background of a selected day from a string-table hex value, like the title
        ' and arrow colors above.
        Me.CalendarView.DaySelectedBackgroundColor = System.Windows.Forms.Calendar.CalendarColorTable.FromHex(Global.App.StringTable.B(26574))
        ' Reads ForeColor through the Control type, so the base Control member is used even if
        ' MonthView hides it with its own member of that name, and selected-day text matches the
        ' control's normal text color.
        Me.CalendarView.DaySelectedTextColor = CType(Me.CalendarView, System.Windows.Forms.Control).ForeColor

    End Sub

    ''' <summary>
    ''' Label and text box fields for the mail server details; like every control field below, each
    ''' is declared WithEvents so Handles clauses on it attach to whatever instance the field holds.
    ''' </summary>
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtSmtpUser As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpServer As System.Windows.Forms.TextBox
    Friend WithEvents txtSmtpPort As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A check box holding a yes/no choice that sits beside the mail server fields.
    ''' </summary>
    Friend WithEvents ckIsSSL As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A second MonthView field besides CalendarView; the constructor styles only CalendarView.
    ''' </summary>
    Friend WithEvents MonthView1 As System.Windows.Forms.Calendar.MonthView

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Text box fields for file details, declared here so the form's code can fill and read them by
    ''' name.
    ''' </summary>
    Friend WithEvents txtExaminer As System.Windows.Forms.TextBox
    Friend WithEvents txtWhoHas As System.Windows.Forms.TextBox
    Friend WithEvents txtMktSrc As System.Windows.Forms.TextBox
    Friend WithEvents OtherColorTagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageAlignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditItemsTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProdCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPurcRefi As System.Windows.Forms.TextBox
    Friend WithEvents txtAg702Nam As System.Windows.Forms.TextBox
    Friend WithEvents txtBuyerName As System.Windows.Forms.TextBox
    Friend WithEvents txtSeller As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtAg701Nam As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab control and the pages it holds; each page below groups one set of controls.
    ''' </summary>
    Friend WithEvents tabControlOblaTia As System.Windows.Forms.TabControl
    Friend WithEvents tabQuickInfo As System.Windows.Forms.TabPage
    Friend WithEvents tabTrackingInfo As System.Windows.Forms.TabPage
    Friend WithEvents txtStatusCmt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLender As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanOfcr As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanProc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblLoadingData As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Closer As System.Windows.Forms.Label
    Friend WithEvents txtCloser As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtFirmFile As System.Windows.Forms.TextBox
    Friend WithEvents tabDisplaySetup As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Combo boxes holding the calendar display choices, saved together by btnSaveSettings.
    ''' </summary>
    Friend WithEvents cbSelectionMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cbFirstDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents cbWorkWeekEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbWorkWeekStart As System.Windows.Forms.ComboBox
    Friend WithEvents cbCalendarScale As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents lblRestart As System.Windows.Forms.Label
    Friend WithEvents btnCalendarDown As System.Windows.Forms.Button
    Friend WithEvents btnCalendarUp As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Calendar control, a separate type from the MonthView fields.
    ''' </summary>
    Friend WithEvents Calendar1 As System.Windows.Forms.Calendar.Calendar
    Friend WithEvents NorthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SouthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtOffice As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Grid control for tracking rows.
    ''' </summary>
    Friend WithEvents dgTrackingInfo As System.Windows.Forms.DataGridView
    Friend WithEvents txtHighlightedItem As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSendAppointment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSendEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabUserSetup As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Button and path text box fields in the user setup area.
    ''' </summary>
    Friend WithEvents btnSetProFormExePath As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtProFormPath As System.Windows.Forms.TextBox
    Friend WithEvents gbDefaultTemplates As System.Windows.Forms.GroupBox
    Friend WithEvents cbAppointmentTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cbEmailTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents txtFileAttachmentPath As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnSetFileAttachmentPath As System.Windows.Forms.Button
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtUserEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveSettingsUserSetup As System.Windows.Forms.Button
    Friend WithEvents gbFileInformation As System.Windows.Forms.GroupBox
    Friend WithEvents gbEmailInformation As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Context menu whose items are the ToolStrip menu item fields declared around it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Timer components raise Tick on the UI thread, so their handlers can touch controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripEditAppointment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSendMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendAppointmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblSaved As System.Windows.Forms.Label
    Friend WithEvents Timer5Seconds As System.Windows.Forms.Timer
    Friend WithEvents lblSettingsSavedUserSetup As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cbNewItemColor As System.Windows.Forms.ComboBox
    Friend WithEvents gbAdvanceSettings As System.Windows.Forms.GroupBox
    Friend WithEvents btnHideEmailSettings As System.Windows.Forms.Button
    Friend WithEvents btnAdvancedSettings As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer paired with the numeric box nudTimerRefresh declared below it.
    ''' </summary>
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents nudTimerRefresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudSpeedWheel As System.Windows.Forms.NumericUpDown
    Friend WithEvents AboutOblaTiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtEscrower As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents tabStatusDisplay As System.Windows.Forms.TabPage
    ''' <summary>
    ''' List boxes on the status display page; NoMatchListBox holds a separate string list that is
    ''' not tied to any control in the code shown.
    ''' </summary>
    Friend WithEvents lbNoMatchList As System.Windows.Forms.ListBox
    Friend WithEvents lbSettlementStatus As System.Windows.Forms.ListBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblSettlementStatusRefreshNeeded As System.Windows.Forms.Label
    Friend WithEvents btnSaveSettingsStatusDisplay As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Label and button fields added after the main designer set, still WithEvents like the rest.
    ''' </summary>
    Friend WithEvents lblEvalMode As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite its name, this field is a MonthView, and it is the control that the constructor
    ''' colors.
    ''' </summary>
    Friend WithEvents CalendarView As System.Windows.Forms.Calendar.MonthView
End Class
End Namespace

' Holds settings in three plain records: per-user options, company-wide options with database
' connection names, and an SMTP record each of the other two can own. Most values are public
' fields with no checks. The properties either create their object on first read or, for
' IsDemoMode, transform the stored value, so reading back does not always give what was set.
Imports CalLib = System.Windows.Forms.Calendar
Imports App

Namespace OblaTia
    Public Class UserSetup
        Public SelectionMode As String
        Public WorkWeekStart As String
        Public WorkWeekEnd, FirstDayOfWeek As String
        Public CalendarScale As String
        Public TimeOffset As String
        Public FileAttachPath As String
        Public EmailTemplate, AppointmentTemplate As String
        Public SharedDirectory, ProformPath As String
        Public NewItemColor As String
        ''' <summary>
        ''' RefreshRate starts at 0 and SpeedWheel at 5 until a caller assigns them.
        ''' </summary>
        Private _RefreshRate As Integer = 0
        Private _EmailSetupCompany As EmailSetup
        Public SpeedWheel As Integer = 5
        Private _NoMatchList As List(Of String)
        ''' <summary>
        ''' Unlike CompanySetup.NoMatchList, this property creates nothing, so it reads Nothing
        ''' until assigned.
        ''' </summary>
        Public Property NoMatchList() As List(Of String)
            Get
                Return _NoMatchList
            End Get
            Set(ByVal value As List(Of String))
                _NoMatchList = value
            End Set
        End Property


        Public Property RefreshRate() As Integer
            Get
                Return _RefreshRate
            End Get
            Set(ByVal value As Integer)
                _RefreshRate = value
            End Set
        End Property
        ''' <summary>
        ''' Stored in this class's own _EmailSetupCompany field, separate from CompanySetup's, and
        ''' created empty on first read or after Nothing is set.
        ''' </summary>
        Public Property EmailSetupUser() As EmailSetup
            Get
                If _EmailSetupCompany Is Nothing Then

                    _EmailSetupCompany = New EmailSetup
                End If
                Return _EmailSetupCompany
            End Get
            Set(ByVal value As EmailSetup)
                _EmailSetupCompany = value
            End Set
        End Property
    End Class
    Public Class CompanySetup
        Public TimePurchaseDelta As Integer
        Public TimeRefiDelta As Integer
        Private _IsDemoMode As Boolean
        Public SelectionMode As String
        Public FirmFilePrefix As String
        Public FirmFileSuffix As String
        ''' <summary>
        ''' CloserSetup and CustomDisplay start as Nothing; nothing in the class creates them.
        ''' </summary>
        Public CloserSetup As CustomDisplayCollection
        Public SharedDirectory As String
        Public CustomDisplay As CustomDisplayCollection
        Public ItemText As String
        Public ReportText As String
        Public FileAttachPath As String
        Public ProformPath As String
        Public NewItemColor As String
        Public SharedImagePath As String
        ''' <summary>
        ''' Set from StringTable.LanguageID(182) as each CompanySetup is constructed, so StringTable
        ''' must be usable at that point.
        ''' </summary>
        Public ProFormVersion As String = StringTable.LanguageID(182)
        Private _SerialNumber As String
        Public ProFormDbServer, ProFormDatabaseName As String
        Public OblaTiaDbServer, OblatiaDatabaseName, OblaTiaDatabaseType As String
        Private _NoMatchList As List(Of String)
        Private _EmailSetupCompany As EmailSetup

        ''' <summary>
        ''' Never returns Nothing: an unset or Nothing value reads as "" and is stored back as "" on
        ''' that read.
        ''' </summary>
        Public Property SerialNumber() As String
            Get
                If _SerialNumber Is Nothing Then
                    _SerialNumber = ""
                End If
                Return _SerialNumber
            End Get
            Set(ByVal value As String)
                _SerialNumber = value
            End Set
        End Property
        ''' <summary>
        ''' The getter returns the opposite of the stored value. After IsDemoMode = True a read
        ''' gives False, and a new instance, whose field defaults to False, reads True.
        ''' </summary>
        Public Property IsDemoMode() As Boolean
            Get
                Return Not _IsDemoMode
            End Get
            Set(ByVal value As Boolean)
                _IsDemoMode = value
            End Set
        End Property
        Public Property NoMatchList() As List(Of String)
            Get
                If _NoMatchList Is Nothing Then
                    _NoMatchList = New List(Of String)
                End If
                Return _NoMatchList
            End Get
            Set(ByVal value As List(Of String))
                _NoMatchList = value
            End Set
        End Property
        Public Property EmailSetupCompany() As EmailSetup
            Get
                If _EmailSetupCompany Is Nothing Then

                    _EmailSetupCompany = New EmailSetup
                End If
                Return _EmailSetupCompany
            End Get
            Set(ByVal value As EmailSetup)
                _EmailSetupCompany = value
            End Set
        End Property


    End Class
    Public Class EmailSetup
        Public SmtpFromName As String
        Public SmtpFromAddress As String
        Public SmtpUser As String
        Public SmtpPassword As String
        Public SmtpServer As String
        ''' <summary>
        ''' The port is kept as text and must be parsed to a number before use; SmtpIsSSL is the
        ''' only Boolean in this record.
        ''' </summary>
        Public SmtpPort As String
        Public SmtpIsSSL As Boolean
        Public SendLogto As String
    End Class
End Namespace

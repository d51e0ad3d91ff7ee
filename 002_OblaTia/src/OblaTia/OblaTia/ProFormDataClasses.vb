' Defines the in-memory records the app passes between its data layer, reports and calendar, each
' with a typed list built on CollectionBase: a wide settlement-file record, report rows, calendar
' entries, email message templates and closing-time changes. In the five lists, Remove with an
' index outside 0 to Count - 1 shows the localized message 43635 and returns. Removal by value
' goes through CollectionBase, which compares by Equals. SettlementStatusClass builds, once, a
' list of localized status strings minus those a caller already has. Option Compare Text makes
' every string = here ignore case.
Option Compare Text
Imports System.Data.SqlClient
Imports CalLib = System.Windows.Forms.Calendar
Imports App

Namespace OblaTia.OblaTia
    ''' <summary>
    ''' One settlement file's data. The private-backed properties and the public fields act the same
    ''' way, as plain storage with no checks. Dates such as SettDate, OrdDate, ClosDate, DisDate,
    ''' InvDate and DueDate are Integer, while StartDate and EndDate are Date, and nothing in the
    ''' class converts between them.
    ''' </summary>
    Public Class MySoftProData
        ''' <summary>
        ''' Stays Nothing until CalendarItem is first read or assigned.
        ''' </summary>
        Private _CalendarItem As CalLib.CalendarItem
        Private _SlrName As String
        Private _LenName As String
        Private _ByrName As String
        Private _BLegal As String
        Private _LoanNumb As String
        Private _PropStre As String
        Private _PropCity As String
        Private _StateLet As String
        Private _PropZIP As String
        Private _County As String
        Private _LoanPrcr As String
        Private _ByrAtNam As String
        Private _SlrAtNam As String
        Private _Ag701Nam As String
        Private _Ag701Frm As String
        Private _Ag702Nam As String
        Private _Ag702Frm As String
        Private _Examiner As String
        Private _Closer As String
        Private _Escrower As String
        Private _FirmFile As String
        Private _SettDate As Integer
        Private _SettStat As String
        Private _LenCmt As String
        Public OrdDate As Integer
        Public ClosDate As Integer
        Public LocWho As String
        ''' <summary>
        ''' ExportedToPT, ExportedToP1 and ExportedToPI start False and change only when a caller
        ''' sets them.
        ''' </summary>
        Public ExportedToPT As Boolean
        Public ExportedToP1 As Boolean
        Public ExportedToPI As Boolean
        Public RealECTransID As String
        Public IsEQC As Boolean
        Public DisDate As Integer
        Public LPNum As String
        Public OPNum As String
        Public OTNum As String
        Public GFE As Boolean
        Public RecvBy As String
        Public Office As String
        Public Office2 As String
        Public LocWhy As String
        Public SetPlac1 As String
        Public SetPlac2 As String
        Public Constn As Boolean
        Public CashSale As Boolean
        Public PurcRefi As String
        Public MktSourc As String
        Public MktCont As String
        Public MktRep As String
        Public ProdCode As String
        Public LoanOfcr As String
        Public SvrName As String
        Public MtbName As String
        Public MtbCmt As String
        Public BillTo As String
        Public BillAd1 As String
        Public BillAd2 As String
        Public CusRefNo As String
        Public ByrBrief As String
        Public SlrBrief As String
        Public SettTime As String
        Public PrevTime As String
        Public LocTime As String
        Public LocDate As String
        Public PrevDate As String
        Public LApprove As String
        Public LComitEx As String
        Public LastModDate As Integer
        Public LastModTime As String
        Public LastModBy As String
        Public StatCmt As String
        Public MtbCont As String
        Public LenCont As String
        Public UndCont As String
        Public SvrCont As String
        Public MtbEmail As String
        Public LenEmail As String
        Public UndEmail As String
        Public SvrEmail As String
        Public Byr1Email As String
        Public Slr1Email As String
        Public LproEmail As String
        Public Lofcemail As String
        Public Ag702Email As String
        Public Ag701Email As String
        Public SettEmail As String
        ''' <summary>
        ''' Entities and TrackingItems are never created here. They stay Nothing until a caller
        ''' assigns a collection, so code reading them must expect Nothing.
        ''' </summary>
        Public Entities As aEntityCollection
        Public TrackingItems As LocalTrackingItemCollection
        Public UndName As String
        Public FirmCont As String
        Public InvDate As Integer
        Public DueDate As Integer
        Public SvrCmt As String
        Public Template As String
        ''' <summary>
        ''' InvTot, PaidAmt and BalDue are separate fields; nothing here keeps BalDue equal to
        ''' InvTot minus PaidAmt, so each must be set.
        ''' </summary>
        Public InvTot As Integer
        Public PaidAmt As Integer
        Public BalDue As Integer
        Public PrevFace As Integer
        ''' <summary>
        ''' Likewise, TotPrem is not recomputed from PremAgnt and PremUndr, nor are the coverage and
        ''' premium fields derived from each other.
        ''' </summary>
        Public TotPrem As Integer
        Public PremAgnt As Integer
        Public PremUndr As Integer
        Public LpCovr As Integer
        Public OpCovr As Integer
        Public OtCovr As Integer
        Public SalePric As Integer
        Public LoanAmt As Integer
        Public MktAmt As Integer
        Public LpPrem As Integer
        Public LpXAgt As Integer
        Public OpPrem As Integer
        Public OpXAgt As Integer
        Public OtPrem As Integer
        Public OtXAgt As Integer
        Public PolcType As String
        Public UAgentNo As String
        ''' <summary>
        ''' DateDifferent and TimeDifferent are plain flags; nothing here compares dates or times to
        ''' set them.
        ''' </summary>
        Public DateDifferent As Boolean
        Public TimeDifferent As Boolean
        Private _FilePath As String
        Private _StartDate As Date
        ''' <summary>
        ''' EndDate is a public field with no tie to StartDate, so nothing keeps it on or after the
        ''' start.
        ''' </summary>
        Public EndDate As Date
        Public ItemText As String
        Public ItemId As String
        Public ItemImage As String
        ''' <summary>
        ''' All-day status is stored as text, not Boolean, so callers decide which strings mean yes.
        ''' </summary>
        Private _IsAllDayAppointment As String


        ''' <summary>
        ''' _lencmt below is the same field as _LenCmt, since VB identifiers ignore case. An unset
        ''' LenCmt reads back as Nothing.
        ''' </summary>
        Public Property LenCmt() As String
            Get
                If IsDBNull(_lencmt) Then
                    Return ""
                Else
                    Return _lencmt
                End If
            End Get
            Set(ByVal value As String)
                _lencmt = value
            End Set
        End Property
        Public Property FirmFile() As String
            Get
                Return _FirmFile
            End Get
            Set(ByVal value As String)
                _FirmFile = value
            End Set
        End Property
        Public Property FilePath() As String
            Get
                Return _FilePath
            End Get
            Set(ByVal value As String)
                _FilePath = value
            End Set
        End Property




        Public Property IsAllDayAppointment() As String
            Get
                Return _IsAllDayAppointment
            End Get
            Set(ByVal value As String)
                _IsAllDayAppointment = value
            End Set
        End Property

        ''' <summary>
        ''' Created on first read and bound to the main form's MainCalendar, so
        ''' DataAccess.DataHost.MainForm must already exist. Later reads return the same item until
        ''' it is replaced.
        ''' </summary>
        Public Property CalendarItem() As CalLib.CalendarItem
            Get
                ' Assigning Nothing makes the next read build a fresh item on MainCalendar, so the
                ' old item is no longer returned.
                If _CalendarItem Is Nothing Then
                    _CalendarItem = New CalLib.CalendarItem(DataAccess.DataHost.MainForm.MainCalendar)

                End If
                Return _CalendarItem
            End Get
            Set(ByVal value As CalLib.CalendarItem)
                _CalendarItem = value
            End Set
        End Property
        Public Property ByrName() As String
            Get
                Return _ByrName
            End Get
            Set(ByVal value As String)
                _ByrName = value
            End Set
        End Property
        Public Property County() As String
            Get
                Return _County
            End Get
            Set(ByVal value As String)
                _County = value
            End Set
        End Property
        Public Property BLegal() As String
            Get
                Return _BLegal
            End Get
            Set(ByVal value As String)
                _BLegal = value
            End Set
        End Property
        Public Property LoanPrcr() As String
            Get
                Return _LoanPrcr
            End Get
            Set(ByVal value As String)
                _LoanPrcr = value
            End Set
        End Property
        Public Property ByrAtNam() As String
            Get
                Return _ByrAtNam
            End Get
            Set(ByVal value As String)
                _ByrAtNam = value
            End Set
        End Property

        Public Property Ag701Nam() As String
            Get
                Return _Ag701Nam
            End Get
            Set(ByVal value As String)
                _Ag701Nam = value
            End Set
        End Property
        Public Property Ag701Frm() As String
            Get
                Return _Ag701Frm
            End Get
            Set(ByVal value As String)
                _Ag701Frm = value
            End Set
        End Property
        Public Property Ag702Nam() As String
            Get
                Return _Ag702Nam
            End Get
            Set(ByVal value As String)
                _Ag702Nam = value
            End Set
        End Property
        Public Property Ag702Frm() As String
            Get
                Return _Ag702Frm
            End Get
            Set(ByVal value As String)
                _Ag702Frm = value
            End Set
        End Property
        Public Property Examiner() As String
            Get
                Return _Examiner
            End Get
            Set(ByVal value As String)
                _Examiner = value
            End Set
        End Property
        Public Property Closer() As String
            Get
                Return _Closer
            End Get
            Set(ByVal value As String)
                _Closer = value
            End Set
        End Property
        Public Property Escrower() As String
            Get
                Return _Escrower
            End Get
            Set(ByVal value As String)
                _Escrower = value
            End Set
        End Property
        ''' <summary>
        ''' SettDate holds an Integer, so comparing it with the Date StartDate needs an explicit
        ''' conversion.
        ''' </summary>
        Public Property SettDate() As Integer
            Get
                Return _SettDate
            End Get
            Set(ByVal value As Integer)
                _SettDate = value
            End Set
        End Property
        Public Property SettStat() As String
            Get
                Return _SettStat
            End Get
            Set(ByVal value As String)
                _SettStat = value
            End Set
        End Property
        Public Property SlrAtNam() As String
            Get
                Return _SlrAtNam
            End Get
            Set(ByVal value As String)
                _SlrAtNam = value
            End Set
        End Property
        Public Property PropZIP() As String
            Get
                Return _PropZIP
            End Get
            Set(ByVal value As String)
                _PropZIP = value
            End Set
        End Property
        Public Property StateLet() As String
            Get
                Return _StateLet
            End Get
            Set(ByVal value As String)
                _StateLet = value
            End Set
        End Property
        Public Property PropCity() As String
            Get
                Return _PropCity
            End Get
            Set(ByVal value As String)
                _PropCity = value
            End Set
        End Property
        Public Property PropStre() As String
            Get
                Return _PropStre
            End Get
            Set(ByVal value As String)
                _PropStre = value
            End Set
        End Property

        Public Property SlrName() As String
            Get
                Return _SlrName
            End Get
            Set(ByVal value As String)
                _SlrName = value
            End Set
        End Property
        Public Property LoanNumb() As String
            Get
                Return _LoanNumb
            End Get
            Set(ByVal value As String)
                _LoanNumb = value
            End Set
        End Property

        ''' <summary>
        ''' Picks the display text in three cases. A Nothing ItemText gives the fixed new-item
        ''' caption. An ItemText of length 0 or 1 counts as blank, and the text is built from
        ''' ByrBrief, SlrBrief and FirmFile, e.g. "A and B at F-10". Any longer ItemText is returned
        ''' unchanged.
        ''' </summary>
        Public ReadOnly Property Text() As String
            Get
                If Not ItemText Is Nothing Then
                    If ItemText.Length <= 1 Then

                        ' & turns a Nothing part into an empty string, so with only FirmFile set
                        ' the result is " and  at F-10" rather than an error.
                        Return ByrBrief & " and " & SlrBrief & " at " & FirmFile

                    Else
                        Return ItemText
                    End If
                Else

                    Return "A New OblaTia Item"
                End If
            End Get

        End Property

        ''' <summary>
        ''' Unset, StartDate is Date.MinValue, the default for a Date field.
        ''' </summary>
        Public Property StartDate() As Date
            Get
                Return _StartDate
            End Get
            Set(ByVal value As Date)
                _StartDate = value
            End Set
        End Property

        Public Property LenName() As String
            Get
                Return _LenName
            End Get
            Set(ByVal value As String)
                _LenName = value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' Typed list of settlement records that refuses to hold the same object twice.
    ''' </summary>
    Public Class MySoftProDataCollection : Inherits CollectionBase
        Public Sub Add(ByVal value As MySoftProData)
            ' Contains relies on Equals, which MySoftProData does not override, so only the very
            ' same object counts as a duplicate; a second object with the same FirmFile is added.
            If List.Contains(value) = True Then
                Dim dr As MsgBoxResult

                ' A duplicate is reported with message 43692 followed by its FirmFile and
                ' ByrBrief, and the list is left unchanged.
                dr = MsgBox(StringTable.LanguageID(43692) & value.FirmFile & " at " & value.ByrBrief)
            Else
                List.Add(value)

            End If

        End Sub
        Public Sub Remove(ByVal index As Integer)

            ' For an empty list every index fails this test, e.g. Remove(0) with Count 0 shows the
            ' message and returns.
            If index > Count - 1 Or index < 0 Then
                Dim result As DialogResult
                result = MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If

            List.RemoveAt(index)

        End Sub
        Public Sub RemoveItem(ByVal value As MySoftProData)
            ' The Contains test makes removing an absent record a no-op; CollectionBase.Remove on
            ' its own raises ArgumentException for a value not in the list.
            If List.Contains(value) = True Then
                List.Remove(value)
            End If
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As MySoftProData
            Get
                ' An empty list returns Nothing for any index instead of throwing. A non-empty
                ' list with a bad index, e.g. 5 when Count is 2, still throws
                ' ArgumentOutOfRangeException.
                If List.Count > 0 Then
                    Return DirectCast(List.Item(index), MySoftProData)
                Else
                    Return Nothing
                End If
            End Get
        End Property

    End Class
    ''' <summary>
    ''' One report line. SortDate, StartDate and the text StartTime are set independently and never
    ''' derived from each other here, so a row can sort by a date other than the one it shows.
    ''' </summary>
    Public Class MyReportData
        Private _StartDate As Date
        Private _StartTime As String
        Private _text As String
        Private _SortDate As Date

        Public Property SortDate() As Date
            Get
                Return _SortDate
            End Get
            Set(ByVal value As Date)
                _SortDate = value
            End Set
        End Property
        Public Property StartTime() As String
            Get
                Return _StartTime
            End Get
            Set(ByVal value As String)
                _StartTime = value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return _StartDate
            End Get
            Set(ByVal value As Date)
                _StartDate = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
            End Set
        End Property
    End Class
    Public Class MyReportDataCollection : Inherits CollectionBase
        ''' <summary>
        ''' Typed list of report rows with no duplicate check, unlike MySoftProDataCollection.Add.
        ''' CollectionBase validation raises ArgumentNullException for Nothing.
        ''' </summary>
        Public Sub Add(ByVal value As MyReportData)
            Dim res As Integer = List.Add(value)
        End Sub
        Public Sub Remove(ByVal index As Integer)
            If index > Count - 1 Or index < 0 Then
                MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If

            List.RemoveAt(index)
        End Sub
        Public Sub RemoveItem(ByVal value As MyReportData)
            ' Guards against the ArgumentException that CollectionBase.Remove raises for a missing
            ' row.
            If List.Contains(value) = True Then
                List.Remove(value)
            Else

            End If
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As MyReportData
            Get
                ' Unlike MySoftProDataCollection.Item, an empty list throws here for any index.
                Return DirectCast(List.Item(index), MyReportData)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' A calendar entry in flat form. Colours, pattern and image alignment are strings, and
    ''' IsLocked with LastLockedBy records who holds a lock, but nothing in the class enforces it.
    ''' </summary>
    Public Class MyCalendarData
        Public ID As String
        Public StartDate As Date
        Public EndDate As Date
        Public ItemText As String
        Public FirmFile As String
        Public Image As String
        Public ImageAllign As String
        Public Pattern As String
        Public PatternColor As String
        Public Color As String
        Public IsLocked As Boolean
        Public LastLockedBy As String
    End Class

    ''' <summary>
    ''' Typed list of calendar entries with the same Remove and RemoveItem rules as the report list.
    ''' </summary>
    Public Class MyCalendarDataCollection : Inherits CollectionBase
        Public Sub Add(ByVal value As MyCalendarData)
            ' Accepts duplicates; Nothing is rejected by CollectionBase with
            ' ArgumentNullException.
            Dim res As Integer = List.Add(value)
        End Sub

        Public Sub Remove(ByVal index As Integer)
            ' Shows message 43635 for an index outside 0 to Count - 1, so Remove never throws for
            ' a bad index.
            If index > Count - 1 Or index < 0 Then
                Dim result As DialogResult
                result = MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If
            List.RemoveAt(index)
        End Sub

        Public Sub RemoveItem(ByVal value As MyCalendarData)
            ' Absent entries are skipped, so CollectionBase does not raise ArgumentException.
            If List.Contains(value) = True Then
                List.Remove(value)
            End If
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As MyCalendarData
            Get
                Return DirectCast(List.Item(index), MyCalendarData)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An email message template keyed by ID and LookupValue. Its lock flag Islocked is a String,
    ''' whereas MyCalendarData and MyClosingTimeChange keep IsLocked as Boolean.
    ''' </summary>
    Public Class MyMessages
        Private _id As String
        Private _LookupValue As String
        Private _EmailMessage As String
        Private _EmailSubject As String
        Private _Islocked As String
        Private _LastLockedBy As String



        Public Property EmailMessage() As String
            Get
                Return _EmailMessage
            End Get
            Set(ByVal value As String)
                _EmailMessage = value
            End Set
        End Property

        Public Property EmailSubject() As String
            Get
                Return _EmailSubject
            End Get
            Set(ByVal value As String)
                _EmailSubject = value
            End Set
        End Property

        Public Property ID() As String
            Get
                ' _ID is the same field as the _id declared above, since VB identifiers ignore
                ' case.
                Return _ID
            End Get
            Set(ByVal value As String)
                _ID = value
            End Set
        End Property

        Public Property Islocked() As String
            Get
                Return _Islocked
            End Get
            Set(ByVal value As String)
                _Islocked = value
            End Set
        End Property

        Public Property LastLockedBy() As String
            Get
                Return _LastLockedBy
            End Get
            Set(ByVal value As String)
                _LastLockedBy = value
            End Set
        End Property


        Public Property LookupValue() As String
            Get
                Return _LookupValue
            End Get
            Set(ByVal value As String)
                _LookupValue = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Typed list of message templates; duplicates are kept, and the same index and absent-value
    ''' rules as the other lists apply.
    ''' </summary>
    Public Class MyMessagesCollection : Inherits CollectionBase
        Public Sub Add(ByVal value As MyMessages)
            ' Nothing raises ArgumentNullException from CollectionBase.
            Dim res As Integer = List.Add(value)
        End Sub
        Public Sub Remove(ByVal index As Integer)
            ' Same range test: with Count 4, index 4 or -1 only shows the message.
            If index > Count - 1 Or index < 0 Then
                MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If
            List.RemoveAt(index)
        End Sub
        Public Sub RemoveItem(ByVal value As MyMessages)
            If List.Contains(value) Then
                List.Remove(value)
            End If

        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As MyMessages
            Get
                Return DirectCast(List.Item(index), MyMessages)
            End Get
        End Property
    End Class


    ''' <summary>
    ''' A change to one file's closing time. FirmFile and Id identify it, ClosingTime is an Integer
    ''' kept apart from the StartDate Date, and the lock fields are plain storage.
    ''' </summary>
    Public Class MyClosingTimeChange
        Private _Id As String
        Private _FirmFile As String
        Private _StartDate As Date
        ''' <summary>
        ''' An Integer, not a time value; the class gives no unit or format for it.
        ''' </summary>
        Private _ClosingTime As Integer
        Private _IsLocked As Boolean
        Private _LastLockedBy As String
        Public Property Id() As String
            Get
                Return _Id
            End Get
            Set(ByVal value As String)
                _Id = value
            End Set
        End Property
        Public Property FirmFile() As String
            Get
                Return _FirmFile
            End Get
            Set(ByVal value As String)
                _FirmFile = value
            End Set
        End Property
        Public Property StartDate() As Date
            Get
                Return _StartDate
            End Get
            Set(ByVal value As Date)
                _StartDate = value
            End Set
        End Property
        Public Property ClosingTime() As Integer
            Get
                Return _ClosingTime
            End Get
            Set(ByVal value As Integer)
                _ClosingTime = value
            End Set
        End Property
        Public Property IsLocked() As Boolean
            Get
                Return _IsLocked
            End Get
            Set(ByVal value As Boolean)
                _IsLocked = value
            End Set
        End Property
        Public Property LastLockedBy() As String
            Get
                Return _LastLockedBy
            End Get
            Set(ByVal value As String)
                _LastLockedBy = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Typed list of closing-time changes; Add has no duplicate check, and Nothing raises
    ''' ArgumentNullException.
    ''' </summary>
    Public Class MyClosingTimeChangeCollection : Inherits CollectionBase
        Public Sub Add(ByVal Value As MyClosingTimeChange)
            Dim cc As Integer = List.Add(Value)
        End Sub
        Public Sub Remove(ByVal index As Integer)

            ' Out-of-range index: message only, list unchanged.
            If index > Count - 1 Or index < 0 Then
                Dim result As DialogResult
                result = MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If

            List.RemoveAt(index)

        End Sub
        Public Sub RemoveItem(ByVal ob As MyClosingTimeChange)
            ' The Nothing test avoids the ArgumentNullException CollectionBase raises for a null
            ' value. With no Contains test, a record not in the list still raises
            ' ArgumentException.
            If Not ob Is Nothing Then
                List.Remove(ob)
            Else

            End If
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As MyClosingTimeChange
            Get
                Return DirectCast(List.Item(index), MyClosingTimeChange)
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Supplies the settlement status choices as a cached list of localized strings.
    ''' </summary>
    Public Class SettlementStatusClass
        Private _GetStatus As List(Of String)

        ''' <summary>
        ''' Adds fillString to _GetStatus only when no entry of fillList equals it. Option Compare
        ''' Text makes that test ignore case, so "abc" in fillList also blocks "ABC". fillList must
        ''' not be Nothing, as For Each over it throws. _GetStatus itself is not checked, so two
        ''' status IDs with the same text both get added.
        ''' </summary>
        Private Sub FillIt(ByVal fillString As String, ByVal fillList As List(Of String))
            Dim flg As Boolean = False
            Dim op As String

            For Each op In fillList
                If op.ToString = fillString Then
                    flg = True
                End If
            Next
            If Not flg Then
                _GetStatus.Add(fillString)
            End If
        End Sub
        ''' <summary>
        ''' Default indexed property; nml is read only while the cache is empty. The first read
        ''' builds ten candidates in a fixed order and drops those already in nml, e.g. three found
        ''' in nml leaves seven. Later reads return that same list whatever nml is passed. Setting
        ''' replaces the cache, and setting Nothing makes the next read rebuild against that read's
        ''' nml.
        ''' </summary>
        Default Public Property GetStatus(ByVal nml As List(Of String)) As List(Of String)
            Get

                If _GetStatus Is Nothing Then

                    ' The list is created before the FillIt calls because FillIt adds to
                    ' _GetStatus directly.
                    _GetStatus = New List(Of String)
                    FillIt(StringTable.LanguageID(43743), nml)
                    FillIt(StringTable.LanguageID(43758), nml)
                    FillIt(StringTable.LanguageID(43777), nml)
                    FillIt(StringTable.LanguageID(43786), nml)
                    FillIt(StringTable.LanguageID(43805), nml)
                    FillIt(StringTable.LanguageID(43822), nml)
                    FillIt(StringTable.LanguageID(23987), nml)
                    FillIt(StringTable.LanguageID(43831), nml)
                    FillIt(StringTable.LanguageID(43844), nml)
                    FillIt(StringTable.LanguageID(43859), nml)
                End If
                ' Returns the cached list itself, so a caller's changes to it persist for later
                ' reads.
                Return _GetStatus
            End Get
            Set(ByVal value As List(Of String))
                _GetStatus = value
            End Set
        End Property
    End Class
End Namespace

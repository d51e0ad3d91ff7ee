' Tracks how often and over how many days the program is used, storing first-run date, last-use
' date and three counters as a fixed 28-byte block in the calendar state. Every property and check
' calls Fetch, which loads once through NC and writes a fresh block through OC when none exists.
' Setters, Reset, RecordUse and UndoIncrement each rewrite the whole block. When XD is set, a
' stored date later than the clock marks the data as tampered, pinning the counters at 32767.
Namespace App
Class UsageTracker

    ''' <summary>
    ''' This field is never assigned, so it keeps the default Date value. A tracker with no stored
    ''' data therefore counts its first RecordUse as a new day.
    ''' </summary>
    Private Shared DefaultDate As Date
    Friend Store As CalendarState
    Dim Start As Date = [Date].Now
    Dim LastUse As Date = DefaultDate
    Dim DayCounter As Integer = 0
    Dim LaunchCounter As Integer = 0
    Dim UseCounter As Integer = 0
    Dim _Fetched As Boolean = False
    Friend DayCounted As Boolean = False
    Friend LaunchCounted As Boolean = False
    ''' <summary>
    ''' Caches the IsTampered result: -1 means not yet checked, 1 means tampered and 0 means not
    ''' tampered. It is computed once per instance.
    ''' </summary>
    Friend ExpiredState As Integer = -1

    Const DayCount_Default As Integer = 0
    Const LaunchCount_Default As Integer = 0
    Const TotalUses_Default As Integer = 0

    Public Sub New(ByVal state As CalendarState)
        Store = state
    End Sub

    Private Sub Fetch()
        If _Fetched = False Then
            Load()
            _Fetched = True
        End If
    End Sub

    Friend ReadOnly Property FirstRunDate() As Date
        Get
            Fetch()
            Return Me.Start
        End Get
    End Property
    Friend ReadOnly Property LastUseDate() As Date
        Get
            Fetch()
            Return LastUse
        End Get
    End Property
    Friend Property DayCount() As Integer
        Get
            Fetch()
            Return DayCounter
        End Get
        Set(ByVal value As Integer)
            Fetch()
            DayCounter = value
            Dim r As Boolean = Save()
        End Set
    End Property
    Friend Property LaunchCount() As Integer
        Get
            Fetch()
            Return LaunchCounter
        End Get
        Set(ByVal value As Integer)
            Fetch()
            LaunchCounter = value
            Dim r As Boolean = Save()
        End Set
    End Property
    Friend Property DaysSinceFirstRun() As Integer
        Get
            Fetch()
            Dim Days As TimeSpan = [Date].Now.Date - Me.FirstRunDate.Date
            Dim rv As Integer = 0
            ' Counts calendar days inclusively: a first run three days ago gives 4 and a first run
            ' today gives 1. A first-run date in the future gives 32767.
            If Days.Days < 0 Then
                rv = 32767
            Else
                rv = Days.Days + 1
            End If
            Return rv
        End Get
        Set(ByVal value As Integer)
            Fetch()
            ' Moves the first-run date back value days from now, so setting 5 makes the getter
            ' return 6.
            Me.Start = [Date].Now.AddDays(-value)
            Dim r As Boolean = Save()
        End Set
    End Property
    Friend Property TotalUses() As Integer
        Get
            Fetch()
            Return Me.UseCounter
        End Get
        Set(ByVal value As Integer)
            Fetch()
            Me.UseCounter = value
            Dim r As Boolean = Save()
        End Set
    End Property

    Public Sub Reset()
        Me.Start = [Date].Now
        LastUse = DefaultDate
        DayCounter = DayCount_Default
        LaunchCounter = LaunchCount_Default
        Me.UseCounter = TotalUses_Default
        Dim r As Boolean = Save()
    End Sub
    Friend Overridable Function Save() As Boolean
        Dim Bytes() As Byte = Me.Serialize()
        If Bytes Is Nothing Then Return False
        Store.OC(Bytes)
        Return False
    End Function
    Friend Overridable Sub Load()
        ' The flag is set before reading because the IsTampered check below reaches Fetch through
        ' DetectClockRollback, which would otherwise call Load again.
        _Fetched = True
        Dim d() As Byte = Store.NC()
        If d Is Nothing Then
            ' When no block is stored yet, the construction defaults, with first run set to now,
            ' are written as the initial record.
            Dim r As Boolean = Save()
        Else
            Me.Deserialize(d)
        End If
        If Me.IsTampered Then
            LaunchCounter = 32767
            DayCounter = 32767
            Me.UseCounter = 32767
            Me.Start = DefaultDate
        End If
    End Sub
#Region " Execution Limit "
    Friend Sub UndoIncrement()
        If DayCounted Then
            DayCounted = False
            DayCounter -= 1
            ' Putting LastUse before the first-run date makes the next RecordUse see a different
            ' day and count it again.
            LastUse = Me.Start.AddDays(-1)
        End If
        If LaunchCounted Then
            LaunchCounted = False
            LaunchCounter -= 1
        End If
        Dim r As Boolean = Save()
    End Sub
    Friend Sub RecordUse()
        If Me.IsTampered Then Exit Sub
        Dim d As Date = [Date].Now
        ' An untampered call adds a launch up to 32767. A day counts only when today's date
        ' differs from LastUse's date, and LastUse moves to now even once the day counter is
        ' capped. The Counted flags let UndoIncrement take back exactly these increments.
        If LaunchCounter < 32767 Then
            LaunchCounter += 1
            LaunchCounted = True
        End If
        If Not (d.Date = LastUse.Date) Then
            If DayCounter < 32767 Then
                DayCounted = True
                DayCounter += 1
            End If
            LastUse = d
        End If
        Dim r3 As Boolean = Save()
    End Sub
#End Region

#Region "Expiration"
    Friend ReadOnly Property IsTampered() As Boolean
        Get
            If ExpiredState = -1 Then
                ExpiredState = If(Me.DetectClockRollback(), 1, 0)
            End If
            Return ExpiredState = 1
        End Get
    End Property
    Friend Function DetectClockRollback() As Boolean
        Fetch()
        ' Without the store's XD flag the check is skipped and the data is not treated as
        ' tampered.
        If Not Store.XD Then Return False
        Dim d As Date = [Date].Now
        If (Me.Start > d OrElse LastUse > d) Then
            Return True
        End If
        Return False
    End Function
#End Region

    Private Function Serialize() As Byte()
        ' The block is 28 bytes: Start and LastUse as 8-byte file times at offsets 0 and 8, then
        ' DayCounter, LaunchCounter and UseCounter as 4-byte integers at 16, 20 and 24, in
        ' BitConverter's machine byte order.
        Dim r(27) As Byte
        Dim index As Integer = 0
        Dim Temp() As Byte

        Temp = BitConverter.GetBytes(Me.Start.ToFileTime())
        Temp.CopyTo(r, index) : index += 8

        Temp = BitConverter.GetBytes(LastUse.ToFileTime())
        Temp.CopyTo(r, index) : index += 8

        Temp = BitConverter.GetBytes(DayCounter)
        Temp.CopyTo(r, index) : index += 4

        Temp = BitConverter.GetBytes(LaunchCounter)
        Temp.CopyTo(r, index) : index += 4

        Temp = BitConverter.GetBytes(Me.UseCounter)
        Temp.CopyTo(r, index) : index += 4
        Return r
    End Function

    Private Sub Deserialize(ByVal Bytes() As Byte)
        ' Reads the same layout as Serialize, so a change to one must be mirrored in the other.
        ' The input must hold at least 28 bytes, and dates come back as local time.
        Dim index As Integer = 0
        Dim Larg As Long
        Larg = BitConverter.ToInt64(Bytes, index)
        Me.Start = DateTime.FromFileTime(Larg)
        index += 8

        Larg = BitConverter.ToInt64(Bytes, index)
        LastUse = DateTime.FromFileTime(Larg)
        index += 8

        DayCounter = BitConverter.ToInt32(Bytes, index)
        index += 4

        LaunchCounter = BitConverter.ToInt32(Bytes, index)
        index += 4

        Me.UseCounter = BitConverter.ToInt32(Bytes, index)
        index += 4

    End Sub

End Class
End Namespace

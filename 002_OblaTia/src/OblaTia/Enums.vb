' Declares the value sets for custom form fill fields, for picking a background, hatch style or
' image, and for a calendar's first day, time scale and selection mode.
Namespace OblaTia

#Region " Custom Form Fill Fields Enumeration "
    Public Enum CustomFillFields
        Ag701Frm
        Ag701Nam
        Ag702Frm
        Ag702Nam
        ByrName
        Closer
        County
        Escrower
        Examiner
        LenName
        LoanOfcr
        LoanPrcr
        MktSource
        MtbName
        Office
        PolcType
        ProdCode
        PropZip
        PurcRefi
        SettStat
        SlrName
        StateLet
        SvrName
        UAgentNo
        UndName
    End Enum
#End Region

#Region " Custom type to get images and the hatch style "
    Public Enum CustomType
        Background
        HatchStyle
        Image
    End Enum
#End Region

#Region " Calendar Enums "
    ''' <summary>
    ''' Members run from Sunday = 0 to Saturday = 6, the same order and values as System.DayOfWeek,
    ''' so casting between the two keeps the day.
    ''' </summary>
    Public Enum DaysOfWeek
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
    End Enum

    Public Enum CalendarScale
        Hour
        Half_Hour
        Fifteen_Minutes
        Ten_Minutes
        Five_Minutes
    End Enum

    Public Enum SelectionMode
        Day
        Week
        WorkWeek
        Manual
    End Enum
#End Region

End Namespace

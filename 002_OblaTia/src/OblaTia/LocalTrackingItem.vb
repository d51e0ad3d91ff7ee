Namespace OblaTia

''' <summary>
''' Plain data holder whose setters normalize input. String properties store "" in place of Nothing,
''' and date properties ignore the default Date.
''' </summary>
Public Class LocalTrackingItem
    ''' <summary>
    ''' Until their setters run, the string fields are Nothing, so a fresh item still returns
    ''' Nothing from Stat, What and CreatedBy.
    ''' </summary>
    Private mStat As String
    Private mWhat As String
    Private rQdT As Date
    Private dUeDT As Date
    Private cRByE As String

    '------------------------------------------------------------------------------------------------------------------------


    ''' <summary>
    '''  Stat as String
    ''' </summary>
    Public Property Stat() As String
        Get
            Return Me.mStat
        End Get
        Set(ByVal Value As String)
            ' Assigning Nothing stores an empty string, so after any assignment the getter never
            ' returns Nothing.
            If Not Value Is Nothing Then
                Me.mStat = Value
            Else
                Me.mStat = ""
            End If
        End Set
    End Property
    ''' <summary>
    '''  What as String
    ''' </summary>
    Public Property What() As String
        Get
            Return Me.mWhat
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then
                Me.mWhat = Value
            Else
                Me.mWhat = ""
            End If
        End Set
    End Property
    ''' <summary>
    '''  RequestDate as Date
    ''' </summary>
    Public Property RequestDate() As Date
        Get
            Return Me.rQdT
        End Get
        Set(ByVal Value As Date)
            ' For a Date, Nothing means the default value, DateTime.MinValue. Assigning it
            ' therefore leaves the previous date in place rather than clearing it.
            If Not (Value = Nothing) Then
                Me.rQdT = Value
            End If
        End Set
    End Property
    ''' <summary>
    '''  DueDate as Date
    ''' </summary>
    Public Property DueDate() As Date
        Get
            Return Me.dUeDT
        End Get
        Set(ByVal Value As Date)
            ' Same rule as RequestDate: the default Date is ignored, so a due date, once set,
            ' cannot be reset through this setter.
            If Not (Value = Nothing) Then
                Me.dUeDT = Value
            End If
        End Set
    End Property
    ''' <summary>
    '''  CreatedBy as String
    ''' </summary>
    Public Property CreatedBy() As String
        Get
            Return Me.cRByE
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then
                Me.cRByE = Value
            Else
                Me.cRByE = ""
            End If
        End Set
    End Property
End Class
End Namespace

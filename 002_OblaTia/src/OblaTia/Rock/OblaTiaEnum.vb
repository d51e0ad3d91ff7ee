' Carries the outcomes of asynchronous web-service operations and declares the value sets used
' alongside them. For most operations a completion class keeps the raw result array passed to its
' Friend constructor. Its Result property first rethrows any stored error or cancellation, then
' returns element zero as a String. A delegate type per operation gives handlers the sender and
' that completion object. The App namespace then holds bit-flag and state enumerations, and the
' last namespace holds license status, storage and encryption modes. Any member without an
' explicit value counts on from the one before it, so member order fixes the stored numbers.
Namespace OblaTia.Rock

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them, and
    ''' DesignerCategory("code") opens the class as code instead of on a design surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrentActivationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the caller's array reference as given, not a copy. Only element zero is ever read,
        ''' and neither its length nor Nothing is checked here.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build one. exception, cancelled and userState
        ''' go to the base class, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when an error was stored, or
                ' else an InvalidOperationException when Cancelled is True. A failed or cancelled
                ' call therefore throws here instead of returning a value.
                Me.RaiseExceptionIfNecessary
                ' CType goes through Visual Basic's runtime conversion, so a boxed number comes
                ' back as its text and Nothing as Nothing. An empty results array throws
                ' IndexOutOfRangeException, and a Nothing array throws NullReferenceException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMaxActivationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Typed String like every Result in this file. A caller wanting a number must convert it:
        ''' CInt applied to a returned "5" gives 5, while non-numeric text makes CInt throw
        ''' InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsLicenseDisabledCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Also a String rather than a Boolean. Nothing here maps the returned text to True or
        ''' False.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateSerialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' A handler that checks e.Error and e.Cancelled first can avoid the exception
                ' raised on this line.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeactivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as the other completion classes: the result is read lazily from element zero
    ''' each time Result is called, not when the object is built.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateRegisterFloatingLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLicenseFromProfileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NotifyValidatedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PingLicenseServiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EnableLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DisableLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetServerTimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The time arrives as text and is not parsed here, so any conversion to a date is left to
        ''' the reader of Result.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrentActivationCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Another count-like value delivered as a String, read from element zero after the same
        ''' error and cancellation check.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Each delegate pairs one operation with its completion class, so a handler for this event
    ''' receives the typed Result without casting the argument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCurrentActivationCountCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentActivationCountCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMaxActivationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetMaxActivationsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCurrentActivationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentActivationsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub IsLicenseDisabledCompletedEventHandler(ByVal sender As Object, ByVal e As IsLicenseDisabledCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub ValidateSerialCompletedEventHandler(ByVal sender As Object, ByVal e As ValidateSerialCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub ActivateCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeactivateCompletedEventHandler(ByVal sender As Object, ByVal e As DeactivateCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub ActivateRegisterFloatingLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateRegisterFloatingLicenseCompletedEventArgs)

    ''' <summary>
    ''' Takes the base AsyncCompletedEventArgs because no completion class here matches this
    ''' operation. Handlers see Error, Cancelled and UserState but have no Result to read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub ActivateDeregisterFloatingLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLicenseFromProfileCompletedEventHandler(ByVal sender As Object, ByVal e As GetLicenseFromProfileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub NotifyValidatedCompletedEventHandler(ByVal sender As Object, ByVal e As NotifyValidatedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub PingLicenseServiceCompletedEventHandler(ByVal sender As Object, ByVal e As PingLicenseServiceCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub EnableLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As EnableLicenseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DisableLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As DisableLicenseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetServerTimeCompletedEventHandler(ByVal sender As Object, ByVal e As GetServerTimeCompletedEventArgs)

End Namespace

Namespace App
''' <summary>
''' Each BitN equals 2 to the power N, so members combine with Or without overlap: Bit0 Or Bit3 = 9.
''' The Flags attribute is absent, so ToString on that combination prints "9" rather than member
''' names. The series stops at Bit30 = 1073741824, since 2 to the 31st would overflow the underlying
''' Integer.
''' </summary>
Public Enum CapabilityFlags
    ''' <summary>
    ''' Zero is also the value of an unset field of this type.
    ''' </summary>
    None = 0
    Bit0 = 1
    Bit1 = 2
    Bit2 = 4
    Bit3 = 8
    Bit4 = 16
    Bit5 = 32
    Bit6 = 64
    Bit7 = 128
    Bit8 = 256
    Bit9 = 512
    Bit10 = 1024
    Bit11 = 2048
    Bit12 = 4096
    Bit13 = 8192
    Bit14 = 16384
    Bit15 = 32768
    Bit16 = 65536
    Bit17 = 131072
    Bit18 = 262144
    Bit19 = 524288
    Bit20 = 1048576
    Bit21 = 2097152
    Bit22 = 4194304
    Bit23 = 8388608
    Bit24 = 16777216
    Bit25 = 33554432
    Bit26 = 67108864
    Bit27 = 134217728
    Bit28 = 268435456
    Bit29 = 536870912
    Bit30 = 1073741824
End Enum

''' <summary>
''' Primary is 0, so a new or unset field starts as Primary.
''' </summary>
Public Enum ToggleState
    Primary
    Secondary
End Enum

''' <summary>
''' IntPtr keeps the first parameter pointer-sized in both 32-bit and 64-bit processes, while the
''' second is a plain Integer.
''' </summary>
Friend Delegate Sub TimerWaitCallback(ByVal lpParameter As IntPtr, ByVal TimerOrWaitFired As Integer)

''' <summary>
''' Unchanged, Rejected and Updated reuse the values 0, 1 and 2 of Disabled, Enabled and Pending, so
''' each pair compares equal: ConnectionState.Rejected = ConnectionState.Enabled is True. Select
''' Case cannot tell the pairs apart, and ToString on 1 may print either name.
''' </summary>
Public Enum ConnectionState
    Disabled
    Enabled
    Pending
    Unchanged = Disabled
    Rejected = Enabled
    Updated = Pending
End Enum

''' <summary>
''' There is no zero member, so the default value 0 matches no name and ToString prints "0". Without
''' the Flags attribute, Flag1 Or Flag4 prints "5".
''' </summary>
Friend Enum OptionFlags
    Flag1 = 1
    Flag2 = 2
    Flag4 = 4
    Flag8 = 8
End Enum

''' <summary>
''' None, Bit0 and Bit1 take implicit values 0, 1 and 2 by counting on. Adding a member among those
''' three would shift Bit0 and Bit1, while Bit2 onward are pinned.
''' </summary>
<Flags()> Friend Enum FeatureFlags
    None
    Bit0
    Bit1
    Bit2 = 4
    ''' <summary>
    ''' Equals Bit1 Or Bit2 (2 + 4). With the Flags attribute, ToString on 6 prints Bits1And2, and
    ''' HasFlag(Bits1And2) is True only when both bits are set.
    ''' </summary>
    Bits1And2 = 6
    Bit3 = 8
    Bit4 = 16
    Bit5 = 32
    Bit6 = 64
    Bit7 = 128
    Bit8 = 256
    Bit9 = 512
    Bit10 = 1024
    Bit11 = 2048
    Bit12 = 4096
    Bit13 = 8192
    Bit14 = 16384
    Bit15 = 32768
    Bit16 = 65536
    Bit17 = 131072
    Bit18 = 262144
    Bit19 = 524288
    Bit20 = 1048576
    Bit21 = 2097152
    Bit22 = 4194304
    Bit23 = 8388608
    Bit24 = 16777216
    Bit25 = 33554432
    Bit26 = 67108864
    Bit27 = 134217728
    Bit28 = 268435456
    ''' <summary>
    ''' 36352 = 32768 + 2048 + 1024 + 512, that is, Bit15 Or Bit11 Or Bit10 Or Bit9. The test (value
    ''' And Composite1) = Composite1 checks all four bits.
    ''' </summary>
    Composite1 = 36352
    ''' <summary>
    ''' 302182720 sets Bit28, Bit25, Bit17, Bit15, Bit14, Bit13, Bit12, Bit8 and Bit6. It shares
    ''' Bit15 with Composite1 and Bit25 with Composite3.
    ''' </summary>
    Composite2 = 302182720
    ''' <summary>
    ''' 104857600 = 67108864 + 33554432 + 4194304, that is, Bit26 Or Bit25 Or Bit22.
    ''' </summary>
    Composite3 = 104857600
    ''' <summary>
    ''' 33685760 = 33554432 + 131072 + 256, that is, Bit25 Or Bit17 Or Bit8. All three bits also lie
    ''' in Composite2, so HasFlag(Composite4) is True for any value that holds Composite2.
    ''' </summary>
    Composite4 = 33685760
End Enum

''' <summary>
''' As in FeatureFlags, None, Bit0 and Bit1 count on to 0, 1 and 2.
''' </summary>
<Flags()> Friend Enum PermissionFlags
    None
    Bit0
    Bit1
    Bit2 = 4
    Bit3 = 8
    Bit4 = 16
    Bit5 = 32
    Bit6 = 64
    ''' <summary>
    ''' 127 = 1 + 2 + 4 + 8 + 16 + 32 + 64, every defined bit. HasFlag(AllBits) needs all seven set,
    ''' and ToString on 127 prints AllBits.
    ''' </summary>
    AllBits = 127
End Enum

''' <summary>
''' Success, Warning and Failure count on to 0, 1 and 2, so an unset field reads as Success.
''' </summary>
Friend Enum ResultCode
    Success
    Warning
    Failure
End Enum

End Namespace

Namespace LogicNP.CryptoLicensing
''' <summary>Valid is 0, as ResultCode.Success is: the licensing core compares the two.</summary>
Public Enum LicenseStatus
    ''' <summary>
    ''' NotValidated, ActivationFailed and Deactivated count on to 1, 2 and 3. Only Valid is pinned,
    ''' so NotValidated matches Warning and ActivationFailed matches Failure by position alone, and
    ''' Deactivated has no ResultCode counterpart. An unset field of this type reads as Valid.
    ''' </summary>
    Valid = 0
    NotValidated
    ActivationFailed
    Deactivated
End Enum

''' <summary>
''' Every value is set explicitly, so reordering members keeps the stored numbers. None is also what
''' an unset field holds.
''' </summary>
Public Enum LicenseStorageMode
    None = 0
    ToFile = 1
    ToRegistry = 2
    FromAssembly = 3
End Enum

''' <summary>
''' RSA takes 0 and None takes 2, so an unset field of this type means RSA, not None.
''' </summary>
Public Enum ServiceParamEncryptionMode
    RSA
    Compatible
    None
End Enum
End Namespace

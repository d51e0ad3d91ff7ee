' Stand-in for the licensing core that OblaTia's licence class stands on (its CalendarState base and
' the key, hash and big-number helpers of the App/ licensing files). Compiled into the program,
' since it shares the program's own types. Activation goes to the licence server's stand-in
' (OblaTia.Rock.LicenseServiceClass), which always refuses: no licence is ever valid here.
Imports System.Numerics
Imports System.Security.Cryptography
Imports LogicNP.CryptoLicensing

Namespace App
    Public Class CalendarState
        Private _lastException As Exception
        Private _lastExceptionStatus As LicenseStatus

        Public Property ValidationKey As String
        Public Property LicenseServiceURL As String
        Public Property LicenseServiceSettingsFilePath As String = ""
        Public Property LicenseStorageMode As LicenseStorageMode = LicenseStorageMode.ToRegistry
        Public Property LicenseStoragePath As String = ""
        Public Property RegistryStoragePath As String = "Software\OblaTia\License"
        Public Property HostAssemblyStoragePath As String = ""
        Public Property ServiceParameterEncryptionMode As ServiceParamEncryptionMode
        Public Property SerialNumber As String = ""
        Public Property LicenseStatus As LicenseStatus = LicenseStatus.NotValidated
        Public Property UserData As String = ""
        Public Property AllowedDomain As String = ""
        Public Property HostAssemblyLicenseCode As String
        Public Property ID As Long
        Public Property Floating As Boolean
        Public Property DetectDateRollback As Boolean
        Public Property EnableAntiDebuggerProtection As Boolean
        Public Property EnableTamperChecking As Boolean
        Public Property HasAllowedDomain As Boolean
        Public Property HasDateExpires As Boolean
        Public Property HasFeatures As Boolean
        Public Property HasFloatingLeasePeriod As Boolean
        Public Property HasHostAssemblyName As Boolean
        Public Property HasMachineCode As Boolean
        Public Property HasMaxActivations As Boolean
        Public Property HasMaxCumulativeRuntime As Boolean
        Public Property HasMaxExecutions As Boolean
        Public Property HasMaxInstances As Boolean
        Public Property HasMaxRuntime As Boolean
        Public Property HasMaxUniqueUsageDays As Boolean
        Public Property HasMaxUsageDays As Boolean
        Public Property HasNumberOfUsers As Boolean
        Public Property HasSeparateRuntimeLicense As Boolean
        Public Property HasUserData As Boolean
        Public Property NotifyServiceOnValidation As Boolean
        Public Property PerformLicensingModuleStrongNameVerification As Boolean
        Public Property PerformHostAssemblyStrongNameVerification As Boolean
        Public Property UseHashedMachineCode As Boolean
        Public Property VerifyLocalTimeWithService As Boolean
        Public Property ValidAtDesignTime As Boolean
        Public Property ValidAtRunTime As Boolean
        Public Property DateExpires As Date
        Public Property DateGenerated As Date
        Public Property DateLastUsed As Date
        Public Property FloatingLeasePeriod As TimeSpan
        Public Property HostAssemblyMaxRuntime As TimeSpan
        Public Property CurrentCumulativeRuntime As TimeSpan
        Public Property MaxCumulativeRuntime As TimeSpan
        Public Property RemainingCumulativeRuntime As TimeSpan
        Public Property CurrentExecutions As Integer
        Public Property MaxExecutions As Integer
        Public Property RemainingExecutions As Integer
        Public Property MaxInstances As Integer
        Public Property NumberOfUsers As Integer
        Public Property CurrentUsageDays As Integer
        Public Property MaxUsageDays As Integer
        Public Property RemainingUsageDays As Integer
        Public Property CurrentUniqueUsageDays As Integer
        Public Property MaxUniqueUsageDays As Integer
        Public Property RemainingUniqueUsageDays As Integer
        Public Property MaxActivations As Integer
        Public Property TrialDays As Integer
        Public Property DaysUsed As Integer
        Public Property DaysElapsed As Integer
        Public Property DaysUntilExpiration As Integer

        ' The licensing core's own members that carry no other name in the program.
        Public Property C As String
        Public Property DG As String
        Public Property GG As String
        Public Property HG As String
        Public Property RH As String
        Public Property SC As String
        Public Property WF As String
        Public Property LE As String = ""
        Public Property GB As LicenseStatus
        Public Property [OF] As Boolean
        Public Property XD As Boolean
        Private _usage As Byte() = New Byte() {}
        Private _table As Byte() = New Byte() {}

        Public Sub New()
        End Sub

        ''' <summary>Loads the stored licence and validates it; a licence is valid only after activation.</summary>
        Public Function Activate() As Boolean
            SerialNumber = Load()
            LicenseStatus = If(SerialNumber = "", LicenseStatus.NotValidated, LicenseStatus.ActivationFailed)
            Return IsValid()
        End Function

        ''' <summary>
        ''' Asks the licence server to activate the serial number; the refusal leaves the status
        ''' ActivationFailed with the server's answer as its exception.
        ''' </summary>
        Public Function ActivateLicense(ByVal serial As String, ByVal reservedData As String) As ConnectionState
            Using service As New Global.OblaTia.Rock.LicenseServiceClass
                Try
                    service.Activate(serial, GetMachineCode(), LicenseServiceSettingsFilePath)
                    LicenseStatus = LicenseStatus.Valid
                    Return ConnectionState.Updated
                Catch ex As Exception
                    LicenseStatus = LicenseStatus.ActivationFailed
                    _lastException = ex
                    _lastExceptionStatus = LicenseStatus.ActivationFailed
                    Return ConnectionState.Unchanged
                End Try
            End Using
        End Function

        Public Function GetStatusException(ByVal status As LicenseStatus) As Exception
            Return If(status = _lastExceptionStatus, _lastException, Nothing)
        End Function

        Public Function IsValid() As Boolean
            Return LicenseStatus = LicenseStatus.Valid
        End Function

        Public Function IsLicensed() As Boolean
            Return IsValid()
        End Function

        Public Function IsTrial() As Boolean
            Return False
        End Function

        Public Function IsInEvalMode() As Boolean
            Return Not IsValid()
        End Function

        Public Function DeactivateTrial() As Boolean
            Return False
        End Function

        Public Function NumberOfActivationsAvailable() As Integer
            Return 0
        End Function

        Public Function VerifySerialNumber(ByVal serial As String, ByVal details As String) As Boolean
            Return ActivateLicense(serial, details) = ConnectionState.Updated
        End Function

        ''' <summary>The machine's code: the MD5 hash of its name, in Base64.</summary>
        Public Function GetMachineCode() As String
            Return Convert.ToBase64String(TB.A(Environment.MachineName, &H8003UI))
        End Function

        Public Function GetLicenseCodeHash(ByVal code As String) As String
            Return Convert.ToBase64String(TB.A(If(code, ""), &H8003UI))
        End Function

        ''' <summary>A service request: the action, then each result line with its value.</summary>
        Public Function BuildMessage(ByVal action As String, ByVal results As String(), ByVal values As String()) As String
            Return action & vbCrLf & String.Join(vbCrLf, results) & vbCrLf & String.Join(vbCrLf, values)
        End Function

        Public Function Perform(ByVal message As String) As String
            Using service As New Global.OblaTia.Rock.LicenseServiceClass
                Try
                    Return service.Activate(message, GetMachineCode(), LicenseServiceSettingsFilePath)
                Catch ex As Exception
                    Return ex.Message
                End Try
            End Using
        End Function

        ''' <summary>Deactivates the licence and gives the deactivation code; none without a valid licence.</summary>
        Public Function FH() As String
            Return GH
        End Function

        Public ReadOnly Property GH As String
            Get
                Return If(IsValid(), GetLicenseCodeHash(SerialNumber), "")
            End Get
        End Property

        ''' <summary>Whether the storage of the current storage mode holds a licence.</summary>
        Public Function JC() As Boolean
            Return Load() IsNot Nothing
        End Function

        ''' <summary>Stores the licence (its serial number) in the current storage.</summary>
        Public Function IC() As Boolean
            If LicenseStorageMode = LicenseStorageMode.ToFile Then
                IO.File.WriteAllText(LicenseStoragePath, SerialNumber)
            Else
                Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryStoragePath)
                    key.SetValue("SerialNumber", SerialNumber)
                End Using
            End If
            Return True
        End Function

        ''' <summary>Disables the licence at the service, which refuses.</summary>
        Public Function DH() As Boolean
            Return Perform(BuildMessage("Disable", New String() {}, New String() {SerialNumber})) Is Nothing
        End Function

        ''' <summary>Removes the stored licence.</summary>
        Public Function PH() As Boolean
            If LicenseStorageMode = LicenseStorageMode.ToFile Then
                If IO.File.Exists(LicenseStoragePath) Then IO.File.Delete(LicenseStoragePath)
            Else
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RegistryStoragePath, False)
            End If
            Return Load() Is Nothing
        End Function

        ''' <summary>Enables the stored licence again, which needs a valid licence.</summary>
        Public Function OH() As Boolean
            Return IsValid() AndAlso IC()
        End Function

        ''' <summary>The stored serial number, or Nothing when the storage holds none.</summary>
        Private Function Load() As String
            If LicenseStorageMode = LicenseStorageMode.ToFile Then
                Return If(IO.File.Exists(LicenseStoragePath), IO.File.ReadAllText(LicenseStoragePath), Nothing)
            End If
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryStoragePath)
                Return If(key Is Nothing, Nothing, CStr(key.GetValue("SerialNumber")))
            End Using
        End Function

        Public Function KG() As Boolean
            Return HasDateExpires AndAlso Date.Now > DateExpires
        End Function

        Public Function JG() As Boolean
            Return HasMaxExecutions OrElse HasMaxUsageDays OrElse HasMaxUniqueUsageDays
        End Function

        Public Sub YB()
            _lastException = Nothing
        End Sub

        Public Sub HC()
            SerialNumber = If(Load(), "")
        End Sub

        Public Function RF() As String
            Return If(Load(), "")
        End Function

        Public Sub OC(ByVal data As Byte())
            _usage = data
        End Sub

        Public Function NC() As Byte()
            Return _usage
        End Function

        Public Sub MC(ByVal data As Byte())
            _table = data
        End Sub

        Public Function LC() As Byte()
            Return _table
        End Function
    End Class

    ''' <summary>A non-negative big integer, handed on to System.Numerics.BigInteger.</summary>
    Friend Class BigNumber
        Private ReadOnly _value As BigInteger

        ''' <summary>sign and big-endian magnitude bytes.</summary>
        Friend Sub New(ByVal sign As Integer, ByVal bytes As Byte())
            Dim little As Byte() = CType(bytes.Clone(), Byte())
            Array.Reverse(little)
            ReDim Preserve little(little.Length)
            _value = New BigInteger(little) * Math.Sign(sign)
        End Sub

        Private Sub New(ByVal value As BigInteger)
            _value = value
        End Sub

        ''' <summary>Bit length.</summary>
        Friend ReadOnly Property JB As Integer
            Get
                Dim bits As Integer = 0
                Dim v As BigInteger = BigInteger.Abs(_value)
                While v > 0
                    v >>= 1
                    bits += 1
                End While
                Return bits
            End Get
        End Property

        ''' <summary>Big-endian magnitude bytes.</summary>
        Friend Function ZC() As Byte()
            Dim bytes As Byte() = BigInteger.Abs(_value).ToByteArray()
            Dim length As Integer = bytes.Length
            If length > 1 AndAlso bytes(length - 1) = 0 Then length -= 1
            ReDim Preserve bytes(length - 1)
            Array.Reverse(bytes)
            Return bytes
        End Function

        Friend Function DC(ByVal exponent As BigNumber, ByVal modulus As BigNumber) As BigNumber
            Return New BigNumber(BigInteger.ModPow(_value, exponent._value, modulus._value))
        End Function

        Friend Function QC(ByVal modulus As BigNumber) As BigNumber
            Return New BigNumber(((_value Mod modulus._value) + modulus._value) Mod modulus._value)
        End Function

        Friend Function ZB(ByVal modulus As BigNumber) As BigNumber
            Return QC(modulus)
        End Function

        Friend Function WC(ByVal other As BigNumber) As BigNumber
            Return New BigNumber(_value - other._value)
        End Function

        Friend Function FC(ByVal other As BigNumber) As BigNumber
            Return New BigNumber(_value * other._value)
        End Function

        Friend Function DB(ByVal other As BigNumber) As BigNumber
            Return New BigNumber(_value + other._value)
        End Function
    End Class

    Friend Interface IKeyBlob
    End Interface

    ''' <summary>A key blob; Enabled marks the private half.</summary>
    Friend Class FlagHolder
        Implements IKeyBlob
        Friend Sub New(ByVal enabled As Boolean)
            Me.Enabled = enabled
        End Sub
        Friend ReadOnly Property Enabled As Boolean
    End Class

    ''' <summary>Generates an RSA key pair of the source's strength in bits.</summary>
    Friend Class CurveBuilder
        Private _strength As Integer

        Friend Sub Load(ByVal source As RandomSource)
            _strength = source.ByteCount
        End Sub

        Friend Function GenerateParameters() As EndpointPair
            Using rsa As New RSACryptoServiceProvider(_strength)
                Dim p As RSAParameters = rsa.ExportParameters(True)
                Dim n As New BigNumber(1, p.Modulus), e As New BigNumber(1, p.Exponent)
                Return New EndpointPair(New PublicKeyBlob(False, n, e), New PrivateKeyBlob(n, e, New BigNumber(1, p.D),
                    New BigNumber(1, p.P), New BigNumber(1, p.Q), New BigNumber(1, p.DP), New BigNumber(1, p.DQ), New BigNumber(1, p.InverseQ)))
            End Using
        End Function
    End Class

    Friend NotInheritable Class TB
        ''' <summary>The hash of the text's UTF-8 bytes; &amp;H8003 names MD5 (16 bytes).</summary>
        Friend Shared Function A(ByVal text As String, ByVal algorithm As UInteger) As Byte()
            Using md5 As MD5 = MD5.Create()
                Return md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))
            End Using
        End Function
    End Class
End Namespace

Namespace OblaTia.Rock
    ''' <summary>The licence web service's proxy; the service always refuses.</summary>
    Public Class LicenseServiceClass
        Implements IDisposable

        Public Function Activate(ByVal serial As String, ByVal code As String, ByVal settingsPath As String) As String
            Throw New InvalidOperationException("The licence server refused the request for serial number " & serial & ".")
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

' Drives licensing for OblaTia on top of LogicNP CryptoLicensing. Main configures a
' CustomCryptoLicense from this object's settings and activates it. It may then activate a stored
' serial number or the built-in trial serial while a banner form is shown, and it opens the
' license utilities dialog if the license is still not valid. Every serial goes through
' ActivateSerialNumber, which reapplies SetupMyLicense, sends machine and user details, and
' records a summary in Results on success. MyLicense and SerialNumber are shared state that the
' dialogs can replace. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Namespace OblaTia
Public Class LicenseOblaTia
    Inherits System.Object

    ''' <summary>
    ''' Serial number that ActivateTrial sends through the same activation path as a customer
    ''' serial.
    ''' </summary>
    Private Const TrialSerialNumber As String = "<trial-serial-number>"
    Private myValidationKey As String
    Private myMyLicense As CustomCryptoLicense
    Private myWebSettingFilePath As String
    Private myLicenseServiceURL As String
    Private myOblaTiaPath As String
    Private myText As String
    Private myResults As String
    Private myIsGetOne As Boolean
    Private mySerialNumber As String
    Private myUserSetup As UserSetup
    ''' <summary>
    ''' Created once in the constructor and reused for every banner update while activation runs.
    ''' </summary>
    Private frmLicungbnr As frmlicBanner
    Private myOblaTiaLicenseName As String
    ''' <summary>
    ''' Backing field for IsEvalMode, refreshed from MyLicense.IsInEvalMode by SetEvalMode after
    ''' each licensing path.
    ''' </summary>
    Private myIsEvalMode As Boolean

    ''' <summary>
    ''' Fills the license settings with fixed values and clears the results. A caller may overwrite
    ''' any of these properties before calling Main, because SetupMyLicense reads them at that
    ''' point.
    ''' </summary>
    Public Sub New()
        Me.ValidationKey = "<validation-key>"
        Me.WebSettingFilePath = "<web-setting-file-path>"
        Me.LicenseServiceURL = "<license-service-url>"
        Me.OblaTiaPath = "<oblatia-path>"
        Me.Text = "<title>"
        Me.Results = ""
        Me.IsGetOne = False
        frmLicungbnr = New frmlicBanner()
    End Sub

    'Properties
    Public Property ValidationKey() As String
        Get
            Return myValidationKey
        End Get
        Set(ByVal Value As String)
            myValidationKey = Value
        End Set
    End Property
    ''' <summary>
    ''' License object shared with the licensing dialogs. SetupMyLicense creates it while it is
    ''' still Nothing, and ShowLicensing can replace it with the dialog's instance.
    ''' </summary>
    Public Property MyLicense() As CustomCryptoLicense
        Get
            Return myMyLicense
        End Get
        Set(ByVal Value As CustomCryptoLicense)
            myMyLicense = Value
        End Set
    End Property
    Public Property WebSettingFilePath() As String
        Get
            Return myWebSettingFilePath
        End Get
        Set(ByVal Value As String)
            myWebSettingFilePath = Value
        End Set
    End Property
    Public Property LicenseServiceURL() As String
        Get
            Return myLicenseServiceURL
        End Get
        Set(ByVal Value As String)
            myLicenseServiceURL = Value
        End Set
    End Property
    Public Property OblaTiaPath() As String
        Get
            Return myOblaTiaPath
        End Get
        Set(ByVal Value As String)
            myOblaTiaPath = Value
        End Set
    End Property
    Public Property Text() As String
        Get
            Return myText
        End Get
        Set(ByVal Value As String)
            myText = Value
        End Set
    End Property
    ''' <summary>
    ''' Summary text that is set only after a valid serial activation in ActivateSerialNumber,
    ''' alongside IsGetOne.
    ''' </summary>
    Public Property Results() As String
        Get
            Return myResults
        End Get
        Set(ByVal Value As String)
            myResults = Value
        End Set
    End Property
    Public Property IsGetOne() As Boolean
        Get
            Return myIsGetOne
        End Get
        Set(ByVal Value As Boolean)
            myIsGetOne = Value
        End Set
    End Property


    Property SerialNumber() As String
        Get
            Return mySerialNumber
        End Get
        Set(ByVal Value As String)
            mySerialNumber = Value
        End Set
    End Property

    Property UserSetup() As UserSetup
        Get
            Return myUserSetup
        End Get
        Set(ByVal Value As UserSetup)
            myUserSetup = Value
        End Set
    End Property

    Property IsEvalMode() As Boolean
        Get
            Return myIsEvalMode
        End Get
        Set(ByVal value As Boolean)
            myIsEvalMode = value
        End Set
    End Property

    Property OblaTiaLicenseName() As String
        Get
            ' The getter always returns the fixed name, which SetupMyLicense appends to the
            ' storage path as the license file name.
            OblaTiaLicenseName = "OblaTia"
        End Get
        Set(ByVal value As String)
            myOblaTiaLicenseName = value
        End Set
    End Property


    ''' <summary>
    ''' Hands the current license and serial number to the modal utilities dialog and reads both
    ''' back afterwards, whatever the dialog result, so anything entered there becomes this object's
    ''' state.
    ''' </summary>
    Private Sub ShowLicensing(ByVal frmLicUtil As frmLicenseUtilities)
        frmLicUtil.myLicense = MyLicense
        frmLicUtil.SerialNumber = SerialNumber
        frmLicUtil.StartPosition = FormStartPosition.CenterParent
        Dim dlrFrmLicUtilDialog As DialogResult = frmLicUtil.ShowDialog()
        Me.SerialNumber = frmLicUtil.SerialNumber
        Me.MyLicense = frmLicUtil.myLicense
    End Sub

    ''' <summary>
    ''' Opens the utilities dialog on demand, with the same hand-over and read-back as ShowLicensing
    ''' but without the status text.
    ''' </summary>
    Public Sub ShowLicenseUtilities()
        Dim frmlicutil As New frmLicenseUtilities
        frmlicutil.myLicense = MyLicense
        frmlicutil.SerialNumber = SerialNumber
        frmlicutil.StartPosition = FormStartPosition.CenterParent
        Dim dlrFrmLicUtilDialog As DialogResult = frmlicutil.ShowDialog()
        Me.SerialNumber = frmlicutil.SerialNumber
        Me.MyLicense = frmlicutil.myLicense
    End Sub

    ''' <summary>
    ''' Returns True only when the license ends up Valid, whether through activation, the banner's
    ''' serial or trial activation, or the utilities dialog. IsEvalMode is refreshed on both
    ''' outcomes.
    ''' </summary>
    Public Function Main() As Boolean
        ' Passing the property ByRef makes VB copy a newly created license back into MyLicense, so
        ' it is non-null before Activate is called on it.
        SetupMyLicense(MyLicense)
        Dim Activated As Boolean = MyLicense.Activate()

        ShowLicenseBanner(Activated)
        ' Status is checked only after the banner step, because ShowLicenseBanner may already have
        ' activated a serial or the trial.
        If MyLicense.LicenseStatus <> LogicNP.CryptoLicensing.LicenseStatus.Valid Then
            Dim frmLicUtil As New frmLicenseUtilities
            frmLicUtil.CompanyActKeyLabel.Text = "OblaTia is not currently licensed"
            ShowLicensing(frmLicUtil)
        End If

        If MyLicense.LicenseStatus = LogicNP.CryptoLicensing.LicenseStatus.Valid Then
            SetEvalMode()
            Return True 'no need to license
        Else
            SetEvalMode()
            Return False 'license some more
        End If

    End Function

    ''' <summary>
    ''' Applies the validation key, service URL and settings file, then picks file or registry
    ''' storage. ActivateSerialNumber calls this again so the settings hold before each activation.
    ''' For file storage the path is the application-data folder, then OblaTiaPath, then "OblaTia".
    ''' </summary>
    Sub SetupMyLicense(ByRef License As CustomCryptoLicense)
        ' Plain concatenation with no separator added, so OblaTiaPath supplies its own separators;
        ' this is the folder, and the storage path below adds OblaTiaLicenseName as the file name.
        Dim strlicensepath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & OblaTiaPath

        If License Is Nothing Then
            License = New CustomCryptoLicense
        End If

        License.ValidationKey = ValidationKey
        License.LicenseServiceURL = LicenseServiceURL
        License.LicenseServiceSettingsFilePath = WebSettingFilePath

        ' File storage is chosen only when the helper reports the same user profile; otherwise the
        ' registry is used and no folder is created.
        If Global.App.SetupHelper.IsSameUserProfile() Then
            License.LicenseStorageMode = LogicNP.CryptoLicensing.LicenseStorageMode.ToFile

            ' To store license data in a file, a location of the file must be specified.
            ' GetFolderPath uses the .Net framework to find the common app data directory.
            ' You can use any other location you want provided the app has write permission to it.
            License.LicenseStoragePath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            License.LicenseStoragePath &= OblaTiaPath & OblaTiaLicenseName
            'May need to create path
            If System.IO.Directory.Exists(strlicensepath) = False Then
                Dim di As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(strlicensepath)
                If System.IO.Directory.Exists(strlicensepath) = False Then
                    Throw New Exception("License storage path " & strlicensepath & " does not exist and an attempt to add it was unsuccessful.")
                End If
            End If

        Else
            License.LicenseStorageMode = LogicNP.CryptoLicensing.LicenseStorageMode.ToRegistry
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the license's eval state into myIsEvalMode, so MyLicense must already be set.
    ''' </summary>
    Private Sub SetEvalMode()
        If MyLicense.IsInEvalMode() Then
            myIsEvalMode = True
        Else
            myIsEvalMode = False
        End If

    End Sub

    ''' <summary>
    ''' For a valid, activated trial it shows the banner and then prefers the stored serial over
    ''' activating the trial serial. In eval mode it only tries a stored serial. The topmost banner
    ''' is hidden before Main may open its dialog.
    ''' </summary>
    Private Sub ShowLicenseBanner(ByVal Activated As Boolean)
        With frmLicungbnr
            .StartPosition = FormStartPosition.WindowsDefaultLocation
            .TopMost = True
        End With
        If MyLicense.IsTrial() = True And Activated = True And MyLicense.LicenseStatus = LogicNP.CryptoLicensing.LicenseStatus.Valid Then
            frmLicungbnr.BannerText = "Self Activating your trial"
            frmLicungbnr.Show()
            frmLicungbnr.Refresh()
            ' Under Option Compare Text this is True only for a non-empty serial, since Nothing
            ' compares equal to an empty string.
            If SerialNumber > "" Then
                'prefer licensing over trial - try activating with license
                If Not ActivateWithSerialNumber() Then
                    'if this fails, serial number may be invalid
                End If
            Else
                Dim x As Boolean = ActivateTrial()
            End If
        ElseIf MyLicense.IsInEvalMode() Then
            If SerialNumber > "" Then
                Dim y As Boolean = ActivateWithSerialNumber()
            End If
        End If
        If frmLicungbnr.Visible Then
            frmLicungbnr.Hide()
        End If
        If frmLicungbnr.Visible Then
            frmLicungbnr.Hide()
            frmLicungbnr.Close()
        End If
        SetEvalMode()

    End Sub

    ''' <summary>
    ''' Tries the stored serial first. On failure it shows the banner and falls back to the trial
    ''' serial, returning that outcome. On success it deactivates the trial so the full license
    ''' takes over.
    ''' </summary>
    Private Function ActivateWithSerialNumber() As Boolean
        If Not ActivateSerialNumber(SerialNumber) Then

            ' (Activate Tak 1) Handle unsuccessfull activation here
            frmLicungbnr.BannerText = "Attempting to self-licensing Trial..."
            frmLicungbnr.Hide()
            frmLicungbnr.Show()
            frmLicungbnr.Refresh()
            ' DoEvents lets the banner paint before the blocking activation call that follows.
            System.Windows.Forms.Application.DoEvents()

            If ActivateTrial() = True Then
                Return True
            Else
                Return False
            End If
        Else
            Dim x As Boolean = MyLicense.DeactivateTrial()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the license is Valid after activation. A Rejected response, an
    ''' invalid status or any exception gives False.
    ''' </summary>
    Private Function ActivateSerialNumber(ByVal SerialNumber As String) As Boolean

        Try

            ' Reapplies settings and storage mode, so a license swapped in by a dialog is
            ' configured before activating.
            SetupMyLicense(MyLicense)

            ' (Activate Tak 1) Construct the reserved data field 
            Dim ReservedData As String = String.Concat( _
            "Reserved data" & vbCrLf, _
            Now.ToString(), _
            vbCrLf & "User: ", _
            Environment.UserName, _
            vbCrLf & "Domain: ", _
            Environment.UserDomainName, _
            vbCrLf & "Machine: ", _
            Environment.MachineName, _
            vbCrLf & "OS: ", _
            Environment.OSVersion.VersionString, _
            vbCrLf)
            ' The reserved data sent with the serial holds the current time, user, domain, machine
            ' and OS version, each on its own line.
            Dim AM As Global.App.ConnectionState = MyLicense.ActivateLicense(SerialNumber, ReservedData)

            ' Rejected stops here, Updated stores the new serial on the license, and Unchanged
            ' keeps the existing one; any other state goes straight to the status check.
            If AM = Global.App.ConnectionState.Rejected Then
                MessageBox.Show("An error occured while activating your software! " & vbCrLf & vbCrLf & "Perhaps the 'Username' you supplied is too short ?", Text)
                Return False ' exit function
            ElseIf AM = Global.App.ConnectionState.Updated Then
                MyLicense.SerialNumber = SerialNumber
            ElseIf AM = Global.App.ConnectionState.Unchanged Then
                MyLicense.SerialNumber = MyLicense.SerialNumber
            End If

            ' Read before the status branch; both summaries show it minus DaysElapsed as the days
            ' left, so 30 and 12 give 18.
            Dim iErrorDays As Integer = MyLicense.DaysUntilExpiration
            If MyLicense.LicenseStatus <> LogicNP.CryptoLicensing.LicenseStatus.Valid Then

                ' (Activate Tak 1) Handle unsuccessfull activation here
                Dim dteDaysUptilE As Integer = MyLicense.DaysElapsed()
                ' Only the license's ActivationFailed exception is shown, and only if it has one.
                Dim ex As Exception = MyLicense.GetStatusException(LogicNP.CryptoLicensing.LicenseStatus.ActivationFailed)
                If Not ex Is Nothing Then
                    Dim Result = MessageBox.Show(ex.ToString, Text)
                End If
                frmLicungbnr.BannerText = "Attempting to self-licensing Trial..."
                frmLicungbnr.Refresh()
                System.Windows.Forms.Application.DoEvents()
                ' Invalid states other than Deactivated show the days figures; Deactivated instead
                ' points the user to the trial serial button.
                If MyLicense.LicenseStatus <> LogicNP.CryptoLicensing.LicenseStatus.Deactivated Then
                    If frmLicungbnr.Visible Then
                        frmLicungbnr.Hide()
                        System.Windows.Forms.Application.DoEvents()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    Dim Result = MessageBox.Show("License Serial number" & vbCrLf & vbCrLf & "Expiration Date: " & dteDaysUptilE.ToString & vbCrLf & "Days Left on License: " & (iErrorDays - dteDaysUptilE).ToString & vbCrLf & "License Status: " & MyLicense.LicenseStatus.ToString & vbCrLf & vbCrLf & "Click the Enter Serial Number button to enter your Serial Number", Text)
                Else
                    If frmLicungbnr.Visible Then
                        frmLicungbnr.Hide()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    Dim Result = MessageBox.Show("Perhaps clicking on the [Get Trial Serial Number] button of the following dialogs will eliminate this error." & vbCrLf & vbCrLf & "Also check that you are using the correct Serial Number.", Text)
                End If

                Return False 'Not activated

            Else

                ' (Activate Tak 1) Handle successfull activation here
                Dim FF As New Rock.LicenseServiceClass
                'get username from webservice
                Dim Username As String = FF.Activate(MyLicense.SerialNumber, MyLicense.GetMachineCode(), WebSettingFilePath)

                'get license information
                Dim iDaysUntilExpire As Integer = MyLicense.DaysElapsed()
                ' Marks a completed activation and stores the days summary for callers to read.
                IsGetOne = True
                Results = "License Serial number" & vbCrLf & vbCrLf & "Expiration Date: " & iDaysUntilExpire.ToString & vbCrLf & "Days Left on License: " & (iErrorDays - iDaysUntilExpire).ToString
                FF.Dispose()

                ' Runs after every valid activation, including one made with the trial serial.
                Dim BF As Boolean = MyLicense.DeactivateTrial()
                Return True

            End If

        Catch ex As Exception
            ' Any failure, including one thrown by SetupMyLicense or the web service class,
            ' becomes False without a message.
            Return False 'Something went wrong

        End Try
    End Function

    ''' <summary>
    ''' Activates the built-in trial serial through ActivateSerialNumber, with the same reserved
    ''' data, messages and web-service call, and returns whether that succeeded.
    ''' </summary>
    Private Function ActivateTrial() As Boolean
        Dim ReturnVal As Boolean = True 'Assume success
        frmLicungbnr.BannerText = "Attempting to start and Activate Trial..."
        If ActivateSerialNumber(TrialSerialNumber) = False Then
            ReturnVal = False
        Else
            Dim x As Boolean = MyLicense.DeactivateTrial()
            ReturnVal = True
        End If
        Return ReturnVal
    End Function

End Class
End Namespace

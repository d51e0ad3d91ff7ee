' Configures, activates and displays a CryptoLicensing license held in MyLicense, as a Windows
' Forms dialog. SetupMyLicense copies the form's key, service URL and settings path into the
' license and chooses file or registry storage. ValidateNow runs that setup before activating a
' serial number. ValidateInitialAndShowBanner drives ValidateWithSerialNumber, which falls back to
' InititialValidate (activation with an empty serial) when the given serial fails. DisplayDetails
' copies the license into the controls on load, on refresh and after the utilities dialog closes,
' so MyLicense must be set before the form loads. Option Compare Text makes string comparisons
' such as SerialNumber > "" case-insensitive.
Option Compare Text

Imports LogicNP.CryptoLicensing
Imports System.IO

Namespace OblaTia
Public Class frmShowLicenseSettings

#Region "In Base App CKEYS are defined."

    ''' <summary>
    ''' Default for ValidationKey; it stays in effect unless a caller assigns ValidationKey before
    ''' SetupMyLicense runs.
    ''' </summary>
    Private Const ScratchLicenseKey As String = "XXXXX-XXXXX-XXXXX-XXXXX-XXXXX-XXXXX-X"

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Copied into License.ValidationKey on every SetupMyLicense call, so a change here applies
    ''' from the next activation or deactivation.
    ''' </summary>
    Public Property ValidationKey() As String = ScratchLicenseKey

    ''' <summary>
    ''' The license instance every method here reads and updates; no method here creates it, and it
    ''' is also handed to frmLicenseUtilities.
    ''' </summary>
    Public Property MyLicense() As CustomCryptoLicense

    ''' <summary>
    ''' Used three ways: as LicenseServiceSettingsFilePath, as the settings argument to LS.Activate,
    ''' and as the second value of the DeActivate message.
    ''' </summary>
    Public Property WebSettingFilePath() As String = _
                "OblaTiaWebSettings.xml"

    ''' <summary>
    ''' Copied into License.LicenseServiceURL by SetupMyLicense before each activation or
    ''' deactivation.
    ''' </summary>
    Public Property LicenseServiceURL() As String = _
                "http://licensing.example/billing/LicenseService.asmx"    'Testing URL

    ''' <summary>
    ''' An empty value makes ValidateInitialAndShowBanner activate with an empty serial instead of
    ''' calling ValidateWithSerialNumber; Button2 clears it.
    ''' </summary>
    Public Property SerialNumber() As String

    ''' <summary>
    ''' The backslashes on both ends let it sit directly between the AppData folder and the license
    ''' file name when paths are joined.
    ''' </summary>
    Public Property OblaTiaPath() As String = "\OblaTia\"

    ''' <summary>
    ''' The getter returns the literal, so the file storage path always ends in License_V2.lic.
    ''' </summary>
    Public Property OblaTiaLicenseName() As String
        Get
            Return "License_V2.lic"
        End Get
        Set(ByVal value As String)
            m_OblaTiaLicenseName = value
        End Set
    End Property

#End Region

#Region " Private "

    ''' <summary>
    ''' Created with the dialog and reused for progress text by the validation methods;
    ''' ValidateInitialAndShowBanner hides and closes it at the end.
    ''' </summary>
    Private BannerForm As New frmlicBanner
    Private m_OblaTiaLicenseName As String

#End Region

#Region " New"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "DisplayDetails"
    ''' <summary>
    ''' One-way copy from the license into the controls; nothing is written back. Counts and dates
    ''' are shown through ToString in the current culture. The machine code is recomputed on each
    ''' call.
    ''' </summary>
    Private Sub DisplayDetails(ByVal License As CustomCryptoLicense)

        CkFloating.Checked = License.Floating
        TxtAllowedDomains.Text = License.AllowedDomain
        TxtAssemblyStoragePath.Text = License.HostAssemblyStoragePath
        TxtCurrentCumulativeRuntime.Text = License.CurrentCumulativeRuntime.ToString
        TxtCurrentExecutions.Text = License.CurrentExecutions.ToString
        TxtCurrentUniqueUsageDays.Text = License.CurrentUniqueUsageDays.ToString
        TxtCurrentUsageDays.Text = License.CurrentUsageDays.ToString
        TxtDateExpires.Text = License.DateExpires.ToString
        TxtDateGenerated.Text = License.DateGenerated.ToString
        TxtDateLastUsed.Text = License.DateLastUsed.ToString
        CkDetectDateRollback.Checked = License.DetectDateRollback
        CkEnableAntiDebuggerProtection.Checked = License.EnableAntiDebuggerProtection
        CkEnableTamperChecking.Checked = License.EnableTamperChecking
        ' When HostAssemblyLicenseCode is Nothing, the text box keeps whatever it showed before.
        If License.HostAssemblyLicenseCode IsNot Nothing Then
            TxtExplicitRunTimeLicenseCode.Text = License.HostAssemblyLicenseCode.ToString
        End If
        TxtFileStoragePath.Text = License.LicenseStoragePath
        TxtFloatingLeasePeriod.Text = License.FloatingLeasePeriod.ToString
        CkHasAllowedDomain.Checked = License.HasAllowedDomain
        CkHasDateExpires.Checked = License.HasDateExpires
        CkHasFeatures.Checked = License.HasFeatures
        CkHasFloatingLeasePeriod.Checked = License.HasFloatingLeasePeriod
        CkHasHostAssemblyName.Checked = License.HasHostAssemblyName
        CkHasMachineCode.Checked = License.HasMachineCode
        CkHasMaxActivations.Checked = License.HasMaxActivations
        CkHasMaxCumlativeRuntime.Checked = License.HasMaxCumulativeRuntime
        CkHasMaxExecutions.Checked = License.HasMaxExecutions
        CkHasMaxInstances.Checked = License.HasMaxInstances
        CkHasMaxRuntime.Checked = License.HasMaxRuntime
        CkHasMaxUniqueUsageDays.Checked = License.HasMaxUniqueUsageDays
        CkHasMaxUsageDays.Checked = License.HasMaxUsageDays
        CkHasNumberOfUsers2.Checked = License.HasNumberOfUsers
        CkHasSeperateRuntimeLicense.Checked = License.HasSeparateRuntimeLicense
        CkHasUserData.Checked = License.HasUserData
        TxtID.Text = License.ID.ToString
        TxtLicenseCode.Text = License.SerialNumber.ToString
        TxtLicenseServiceSettingsFilePath.Text = License.LicenseServiceSettingsFilePath.ToString
        TxtLicenseServiceURL.Text = License.LicenseServiceURL.ToString
        TxtMachineCode.Text = License.GetMachineCode()
        TxtMaxActivations.Text = License.MaxActivations.ToString
        TxtMaxCumulativeRuntime.Text = License.MaxCumulativeRuntime.ToString
        TxtMaxExecutions.Text = License.MaxExecutions.ToString
        TxtMaxInstances.Text = License.MaxInstances.ToString
        TxtMaxRunTime.Text = License.HostAssemblyMaxRuntime.ToString
        TxtMaxUniqueUsageDays.Text = License.MaxUniqueUsageDays.ToString
        TxtMaxUsageDays.Text = License.MaxUsageDays.ToString
        CkNotifyServiceOnValidation.Checked = License.NotifyServiceOnValidation
        TxtNumberOfUsers.Text = License.NumberOfUsers.ToString
        CkPerformLicensingModuleStrongNameVerification.Checked = License.PerformLicensingModuleStrongNameVerification
        CkPerformHostAssemblyStrongNameVerification.Checked = License.PerformHostAssemblyStrongNameVerification
        TxtRegistryStoragePath.Text = License.RegistryStoragePath
        TxtRemaingCumulativeRuntime.Text = License.RemainingCumulativeRuntime.ToString
        TxtRemainingExecutions.Text = License.RemainingExecutions.ToString
        TxtRemainingUniqueUsageDays.Text = License.RemainingUniqueUsageDays.ToString
        TxtRemainingUsageDays.Text = License.RemainingUsageDays.ToString
        TxtServiceParamEncryptionMode.Text = License.ServiceParameterEncryptionMode.ToString
        ' The status box gets a fixed prompt here; the real status appears only when
        ' btnGetStatus_Click runs.
        TxtStatus.Text = "Check Licens"
        TxtStorageMode.Text = License.LicenseStorageMode.ToString
        CkUseHashedMachineCode.Checked = License.UseHashedMachineCode
        TxtUserData.Text = License.UserData.ToString
        CkValidAtDesignTime2.Checked = License.ValidAtDesignTime
        CkValidAtRunTime.Checked = License.ValidAtRunTime
        CkVerifyLocalTimeWithService.Checked = License.VerifyLocalTimeWithService
    End Sub
#End Region

#Region "SetupMyLicense"
    ''' <summary>
    ''' Only sets properties on License. In the same-user-profile case the license goes to a file
    ''' and its folder is created if needed; otherwise it goes to the registry. Must run before
    ''' ActivateLicense or VerifySerialNumber so they use this key and service URL.
    ''' </summary>
    Public Sub SetupMyLicense(ByRef License As CustomCryptoLicense)

        ' Built the same way as the storage path minus the file name, so the existence check below
        ' covers the folder the license file will be written to.
        Dim sOblaTiaAppPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & OblaTiaPath

        License.ValidationKey = ValidationKey
        License.LicenseServiceURL = LicenseServiceURL
        License.LicenseServiceSettingsFilePath = WebSettingFilePath

        If App.SetupHelper.IsSameUserProfile() Then
            License.LicenseStorageMode = LicenseStorageMode.ToFile
            License.LicenseStoragePath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' Example: with AppData at ...\AppData\Roaming the path becomes
            ' ...\AppData\Roaming\OblaTia\License_V2.lic.
            License.LicenseStoragePath = _
                License.LicenseStoragePath & _
                OblaTiaPath & OblaTiaLicenseName

            If Directory.Exists(sOblaTiaAppPath) = False Then
                Directory.CreateDirectory(sOblaTiaAppPath)
                ' Checked again after CreateDirectory so a failed create becomes an exception,
                ' which ValidateNow and Deactivate catch and turn into False.
                If Directory.Exists(sOblaTiaAppPath) = False Then
                    Throw New Exception("Could not create directory:" & sOblaTiaAppPath & "")
                End If
            End If
        Else
            ' Registry mode leaves LicenseStoragePath as it was.
            License.LicenseStorageMode = LicenseStorageMode.ToRegistry
        End If

    End Sub
#End Region

#Region "ValidateNow "

    ''' <summary>
    ''' Returns False when the serial is rejected, when the status is not Valid after activation
    ''' (after showing a message), or on any exception (silently). Otherwise it activates through
    ''' Rock.LicenseServiceClass, shows the remaining activations and returns True. The cursor is
    ''' reset on every return path. InititialValidate calls it with an empty serial.
    ''' </summary>
    Private Function ValidateNow(ByVal SerialNumber As String) As Boolean

        Me.Cursor = Cursors.WaitCursor

        Try

            SetupMyLicense(MyLicense)

            ' Sent with the activation request: timestamp, user name, domain, machine name and OS
            ' version.
            Dim sUserDetails As String = "Now:" & Now.ToString & _
                " User: " & Environment.UserName & _
                " UserDomais: " & Environment.UserDomainName & _
                " Local Machine: " & Environment.MachineName & _
                " OS: " & Environment.OSVersion.VersionString & _
                ""

            Dim bSerialNumberResult As App.ConnectionState
            bSerialNumberResult = MyLicense.ActivateLicense(SerialNumber, sUserDetails)

            ' Updated stores the new serial on the license. Unchanged keeps the current one. Any
            ' other state falls through to the status check below.
            If bSerialNumberResult = App.ConnectionState.Rejected Then
                Dim d As DialogResult = MessageBox.Show("User Entered invalid Serial Number. ", Me.Text)
                Me.Cursor = Cursors.Default
                Return False
            ElseIf bSerialNumberResult = App.ConnectionState.Updated Then
                MyLicense.SerialNumber = SerialNumber
            ElseIf bSerialNumberResult = App.ConnectionState.Unchanged Then
                MyLicense.SerialNumber = MyLicense.SerialNumber
            End If

            ' Read as the total before the status check and used as the base of both differences
            ' below. Example: MaxActivations 5 with 2 available gives 3 in the deactivated message
            ' and "Activations Remaining:2\3" in the label.
            Dim iActivationsUsed As Integer = MyLicense.MaxActivations

            If MyLicense.LicenseStatus <> LicenseStatus.Valid Then

                ' Get existing License details to see if any additional activations are available

                Dim iActivationsAvailable As Integer
                iActivationsAvailable = MyLicense.NumberOfActivationsAvailable()

                Dim exActivation As Exception = MyLicense.GetStatusException(LicenseStatus.ActivationFailed)
                ' A message appears only when the license holds a recorded ActivationFailed
                ' exception.
                If exActivation IsNot Nothing Then
                    Dim m As DialogResult = MessageBox.Show(exActivation.ToString, Me.Text)
                End If

                BannerForm.BannerText = "Activating OblaTia.Validating that license was not removed from Registry."
                BannerForm.Refresh()
                ' DoEvents lets the banner repaint while the UI thread is busy.
                Application.DoEvents()

                ' A Deactivated status gets the activation-count message; any other non-Valid
                ' status gets the contact-service message. The banner is hidden before either box
                ' appears.
                If (MyLicense.LicenseStatus = LicenseStatus.Deactivated) Then
                    If BannerForm.Visible Then
                        BannerForm.Hide()
                        Application.DoEvents()
                        Application.DoEvents()
                    End If
                    Dim k As DialogResult = MessageBox.Show _
                    ("The serial number was previously activated on " & iActivationsAvailable.ToString & _
                          " computers." & (iActivationsUsed - iActivationsAvailable).ToString & " have been deactivated. License status =" & _
                          MyLicense.LicenseStatus.ToString & "", Me.Text)
                Else
                    If BannerForm.Visible Then
                        BannerForm.Hide()
                        Application.DoEvents()
                    End If
                    Dim k As DialogResult = MessageBox.Show("The Serial Number was already activated and it appears that it may have been uninstalled. " & _
                    "Unfortunately we can only support a certain number of activations per serial number.  It will be necessary to contact Service to" & _
                    " address this problem.", Me.Text)
                End If

                Return False

            End If

            ' Reached only when the status is Valid; LS is disposed after the result label is set.
            Dim LS As New Rock.LicenseServiceClass

            Dim s As String = LS.Activate(MyLicense.SerialNumber, MyLicense.GetMachineCode(), WebSettingFilePath)

            Dim iNumberOfActivationsAvailable As Integer = MyLicense.NumberOfActivationsAvailable()
            LblLicenseResults.Visible = True
            LblLicenseResults.Text = "Activations Remaining:" & iNumberOfActivationsAvailable.ToString & "\" & _
                       (iActivationsUsed - iNumberOfActivationsAvailable).ToString
            LS.Dispose()

            Dim bIsvalid As Boolean = MyLicense.IsValid()

            Me.Cursor = Cursors.Default
            Return True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Its result mirrors ValidateNow("") exactly: False stays False and True stays True.
    ''' </summary>
    Private Function InititialValidate() As Boolean

        Dim bReturnVal As Boolean = True

        BannerForm.BannerText = "Initializing OblaTia.Looking for license file."
        If Not ValidateNow("") Then
            bReturnVal = False
        Else
            'If we get this far then Validation must have occured in this session
            Dim bIsvalid As Boolean = MyLicense.IsValid()
            bReturnVal = True
        End If
        Return bReturnVal

    End Function

    ''' <summary>
    ''' Tries SerialNumber first. On failure it hides and then shows the banner, which brings it
    ''' back even if ValidateNow hid it, and returns whatever InititialValidate returns.
    ''' </summary>
    Private Function ValidateWithSerialNumber() As Boolean

        If Not ValidateNow(SerialNumber) Then
            BannerForm.BannerText = "Activating OblaTia.Validating that license was not removed from Registry."
            BannerForm.Hide()
            BannerForm.Show()
            BannerForm.Refresh()
            Application.DoEvents()
            If InititialValidate() Then
                Return True
            End If
            Return False
        End If

        Dim bIsvalid As Boolean = MyLicense.IsValid()
        Return True

    End Function

    ''' <summary>
    ''' Validates when the license is unlicensed, not Valid, or wasOK is False. It also retries with
    ''' the serial when a valid license is in eval mode. The return values are not used, so the
    ''' outcome shows only through MyLicense's state. TopMost is set on this dialog, not on the
    ''' banner.
    ''' </summary>
    Private Sub ValidateInitialAndShowBanner(ByVal wasOK As Boolean)
        With Me.BannerForm
            .StartPosition = FormStartPosition.WindowsDefaultLocation
            Me.TopMost = True
        End With
        ' Or rather than OrElse, so IsLicensed and LicenseStatus are evaluated even when wasOK is
        ' already False.
        If Not MyLicense.IsLicensed() Or Not wasOK Or Not MyLicense.LicenseStatus = LicenseStatus.Valid Then
            BannerForm.BannerText = "(Scratch)  This software is a work in progress.  Running as an assembly in the GAC will be much much faster. As soon as I get this working I will implement package creation and have the compilation create the package itself,not requiring a setup project: see AssemblyFileHandler."
            BannerForm.Show()
            BannerForm.Refresh()
            ' Nothing compares equal to "" in Visual Basic string comparison, so an unset
            ' SerialNumber takes the Else branch just as an empty one does.
            If Me.SerialNumber > "" Then
                If ValidateWithSerialNumber() Then

                End If
            Else
                InititialValidate()
            End If
        Else
            If MyLicense.IsInEvalMode() Then
                If Me.SerialNumber > "" Then
                    Dim bValidated As Boolean = ValidateWithSerialNumber()
                End If
            End If
        End If

        If BannerForm.Visible Then
            Me.BannerForm.Hide()
        End If

        If BannerForm.Visible Then
            Me.BannerForm.Hide()
            Me.BannerForm.Close()
        End If

        ' CkEvalMode is only ever set to True here, never cleared.
        If MyLicense.IsInEvalMode() Then
            Me.CkEvalMode.Checked = True
        End If

    End Sub

#End Region

#Region "frmShowLicenseSettings_Load"
    ''' <summary>
    ''' MyLicense must already be assigned here, since DisplayDetails reads its members directly.
    ''' </summary>
    Private Sub frmShowLicenseSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DisplayDetails(MyLicense)
    End Sub
#End Region

#Region "GetLicense"

    ''' <summary>
    ''' Assigns the license and serial again, then blocks until the modal dialog, centred on this
    ''' form, is closed.
    ''' </summary>
    Private Sub ShowLicenseUtilities(ByVal lUtils As frmLicenseUtilities)
        lUtils.myLicense = MyLicense
        lUtils.SerialNumber = SerialNumber

        lUtils.StartPosition = FormStartPosition.CenterParent
        Dim k As DialogResult = lUtils.ShowDialog

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim lp As New frmLicenseUtilities

        lp.myLicense = MyLicense
        lp.SerialNumber = SerialNumber

        ShowLicenseUtilities(lp)

        ' Re-reading after the dialog closes shows any changes made in the utilities form.
        DisplayDetails(MyLicense)

    End Sub

#End Region

#Region "Deactivate"

    ''' <summary>
    ''' Returns True only when VerifySerialNumber succeeds and the status is then Valid. A non-Valid
    ''' status is thrown and caught, so it also ends as False, without a message.
    ''' </summary>
    Private Function Deactivate() As Boolean

        Dim b As Boolean = False
        Try

            SetupMyLicense(MyLicense)

            Dim sUserDetails As String = "Now:" & Now & _
                    " User: " & Environment.UserName & _
                    " UserDomais: " & Environment.UserDomainName & _
                    " Local Machine: " & Environment.MachineName

            Dim bVerfiySerial As Boolean = MyLicense.VerifySerialNumber(SerialNumber, sUserDetails)

            If bVerfiySerial = False Then
                Dim k As DialogResult = MessageBox.Show("User Entered Invalid serial Number during deactivation.", Me.Text)
                Return False
            End If

            b = True

            If MyLicense.LicenseStatus <> LicenseStatus.Valid Then
                Throw New Exception("After validating serial number and user data the license status was" & MyLicense.LicenseStatus.ToString)
            End If

            Dim b2 As Boolean = MyLicense.IsValid()

            Return b

        Catch ex As Exception
            b = False
            Return b
        End Try

    End Function


    ''' <summary>
    ''' Handles the BtnGetActivations button. It sends a DeActivate request whose result templates
    ''' pair with the values by index, and it shows Perform's reply string as is.
    ''' </summary>
    Private Sub CDeActivateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetActivations.Click

        Dim lResults() As String
        ' ReDim with upper bound 1 gives two elements, indexes 0 and 1.
        ReDim lResults(1)
        lResults(0) = "DeActivateResult = %DeActivateResult%"
        lResults(1) = "ErrorMessage = %ErrorMessage%"

        Dim sValues() As String
        ReDim sValues(1)

        ' The message carries the hash of the serial number, not the serial itself.
        sValues(0) = MyLicense.GetLicenseCodeHash(MyLicense.SerialNumber)
        sValues(1) = WebSettingFilePath

        Dim sMessage As String = MyLicense.BuildMessage("DeActivate", lResults, sValues)

        Dim k As DialogResult = MessageBox.Show(MyLicense.Perform(sMessage))

    End Sub

#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Later calls to ValidateInitialAndShowBanner then take the empty-serial path.
        Me.SerialNumber = ""

    End Sub

    Private Sub frmShowLicenseSettings_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated

    End Sub

#Region "Refresh under Get Status"
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click

        ' Re-reads every field, but the status box goes back to its prompt text.
        DisplayDetails(MyLicense)

    End Sub
#End Region

#Region "Get Status"
    Private Sub btnGetStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetStatus.Click
        Me.Cursor = Cursors.WaitCursor

        ' Reads LicenseStatus on demand, replacing the prompt written by DisplayDetails.
        TxtStatus.Text = MyLicense.LicenseStatus.ToString

        Me.Cursor = Cursors.Default

    End Sub
#End Region

End Class
End Namespace

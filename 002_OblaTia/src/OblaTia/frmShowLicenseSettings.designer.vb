Namespace OblaTia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowLicenseSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.CkEvalMode = New System.Windows.Forms.CheckBox
        Me.BtnGetActivations = New System.Windows.Forms.Button
        Me.TxtMaxUsageDays = New System.Windows.Forms.TextBox
        Me.TxtMaxUniqueUsageDays = New System.Windows.Forms.TextBox
        Me.TxtMaxCumulativeRuntime = New System.Windows.Forms.TextBox
        Me.TxtMaxInstances = New System.Windows.Forms.TextBox
        Me.TxtMaxExecutions = New System.Windows.Forms.TextBox
        Me.TxtMaxRunTime = New System.Windows.Forms.TextBox
        Me.TxtMaxActivations = New System.Windows.Forms.TextBox
        Me.CkFloating = New System.Windows.Forms.CheckBox
        Me.TxtMachineCode = New System.Windows.Forms.TextBox
        Me.CkNotifyServiceOnValidation = New System.Windows.Forms.CheckBox
        Me.CkVerifyLocalTimeWithService = New System.Windows.Forms.CheckBox
        Me.TxtDateExpires = New System.Windows.Forms.TextBox
        Me.CkDetectDateRollback = New System.Windows.Forms.CheckBox
        Me.CkEnableAntiDebuggerProtection = New System.Windows.Forms.CheckBox
        Me.TxtNumberOfUsers = New System.Windows.Forms.TextBox
        Me.TxtAllowedDomains = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtAssemblyStoragePath = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TxtCurrentCumulativeRuntime = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TxtCurrentExecutions = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TxtCurrentUniqueUsageDays = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtCurrentUsageDays = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtDateGenerated = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtDateLastUsed = New System.Windows.Forms.TextBox
        Me.CkEnableTamperChecking = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtExplicitRunTimeLicenseCode = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TxtFileStoragePath = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtFloatingLeasePeriod = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.TxtID = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TxtLicenseCode = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtLicenseServiceSettingsFilePath = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtLicenseServiceURL = New System.Windows.Forms.TextBox
        Me.CkHasAllowedDomain = New System.Windows.Forms.CheckBox
        Me.CkHasHostAssemblyName = New System.Windows.Forms.CheckBox
        Me.CkHasFloatingLeasePeriod = New System.Windows.Forms.CheckBox
        Me.CkHasFeatures = New System.Windows.Forms.CheckBox
        Me.CkHasDateExpires = New System.Windows.Forms.CheckBox
        Me.CkHasUserData = New System.Windows.Forms.CheckBox
        Me.CkHasMaxActivations = New System.Windows.Forms.CheckBox
        Me.CkHasMaxCumlativeRuntime = New System.Windows.Forms.CheckBox
        Me.CkHasMaxExecutions = New System.Windows.Forms.CheckBox
        Me.CkHasMaxInstances = New System.Windows.Forms.CheckBox
        Me.CkHasMachineCode = New System.Windows.Forms.CheckBox
        Me.CkHasMaxUniqueUsageDays = New System.Windows.Forms.CheckBox
        Me.CkHasMaxUsageDays = New System.Windows.Forms.CheckBox
        Me.CkHasNumberOfUsers2 = New System.Windows.Forms.CheckBox
        Me.CkHasSeperateRuntimeLicense = New System.Windows.Forms.CheckBox
        Me.CkHasMaxRuntime = New System.Windows.Forms.CheckBox
        Me.LblTodo = New System.Windows.Forms.Label
        Me.CkPerformLicensingModuleStrongNameVerification = New System.Windows.Forms.CheckBox
        Me.CkPerformHostAssemblyStrongNameVerification = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtRemainingUniqueUsageDays = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtRemainingExecutions = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtRemainingUsageDays = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtStorageMode = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtStatus = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtServiceParamEncryptionMode = New System.Windows.Forms.TextBox
        Me.CkUseHashedMachineCode = New System.Windows.Forms.CheckBox
        Me.TxtUserData = New System.Windows.Forms.TextBox
        Me.CkValidAtDesignTime2 = New System.Windows.Forms.CheckBox
        Me.CkValidAtRunTime = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtRegistryStoragePath = New System.Windows.Forms.TextBox
        Me.TxtRemaingCumulativeRuntime = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BtnGetStatus = New System.Windows.Forms.Button
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.TxtSerialNumber = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.LblLicenseResults = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.CkIsValid = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "NP_Scratch_8TrcmsM7uBXMmMgvijo_( "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(169, 530)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Perform DeActivation"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CkEvalMode
        '
        Me.CkEvalMode.AutoSize = True
        Me.CkEvalMode.Location = New System.Drawing.Point(449, 7)
        Me.CkEvalMode.Name = "CkEvalMode"
        Me.CkEvalMode.Size = New System.Drawing.Size(77, 17)
        Me.CkEvalMode.TabIndex = 2
        Me.CkEvalMode.Text = "Eval. Mode"
        Me.CkEvalMode.UseVisualStyleBackColor = True
        '
        'BtnGetActivations
        '
        Me.BtnGetActivations.Location = New System.Drawing.Point(371, 530)
        Me.BtnGetActivations.Name = "btnGetActivations"
        Me.BtnGetActivations.Size = New System.Drawing.Size(96, 23)
        Me.BtnGetActivations.TabIndex = 8
        Me.BtnGetActivations.Text = "Get Activations"
        Me.BtnGetActivations.UseVisualStyleBackColor = True
        '
        'TxtMaxUsageDays
        '
        Me.TxtMaxUsageDays.Location = New System.Drawing.Point(173, 15)
        Me.TxtMaxUsageDays.Name = "txtMaxUsageDays"
        Me.TxtMaxUsageDays.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxUsageDays.TabIndex = 10
        '
        'TxtMaxUniqueUsageDays
        '
        Me.TxtMaxUniqueUsageDays.Location = New System.Drawing.Point(173, 41)
        Me.TxtMaxUniqueUsageDays.Name = "txtMaxUniqueUsageDays"
        Me.TxtMaxUniqueUsageDays.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxUniqueUsageDays.TabIndex = 12
        '
        'TxtMaxCumulativeRuntime
        '
        Me.TxtMaxCumulativeRuntime.Location = New System.Drawing.Point(173, 67)
        Me.TxtMaxCumulativeRuntime.Name = "txtMaxCumulativeRuntime"
        Me.TxtMaxCumulativeRuntime.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxCumulativeRuntime.TabIndex = 14
        '
        'TxtMaxInstances
        '
        Me.TxtMaxInstances.Location = New System.Drawing.Point(534, 148)
        Me.TxtMaxInstances.Name = "txtMaxInstances"
        Me.TxtMaxInstances.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxInstances.TabIndex = 16
        '
        'TxtMaxExecutions
        '
        Me.TxtMaxExecutions.Location = New System.Drawing.Point(173, 90)
        Me.TxtMaxExecutions.Name = "txtMaxExecutions"
        Me.TxtMaxExecutions.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxExecutions.TabIndex = 18
        '
        'TxtMaxRunTime
        '
        Me.TxtMaxRunTime.Location = New System.Drawing.Point(362, 148)
        Me.TxtMaxRunTime.Name = "txtMaxRunTime"
        Me.TxtMaxRunTime.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxRunTime.TabIndex = 20
        '
        'TxtMaxActivations
        '
        Me.TxtMaxActivations.Location = New System.Drawing.Point(153, 19)
        Me.TxtMaxActivations.Name = "txtMaxActivations"
        Me.TxtMaxActivations.Size = New System.Drawing.Size(38, 20)
        Me.TxtMaxActivations.TabIndex = 22
        '
        'CkFloating
        '
        Me.CkFloating.AutoSize = True
        Me.CkFloating.Location = New System.Drawing.Point(300, 47)
        Me.CkFloating.Name = "ckFloating"
        Me.CkFloating.Size = New System.Drawing.Size(63, 17)
        Me.CkFloating.TabIndex = 26
        Me.CkFloating.Text = "Floating"
        Me.CkFloating.UseVisualStyleBackColor = True
        '
        'TxtMachineCode
        '
        Me.TxtMachineCode.Location = New System.Drawing.Point(122, 45)
        Me.TxtMachineCode.Name = "txtMachineCode"
        Me.TxtMachineCode.Size = New System.Drawing.Size(156, 20)
        Me.TxtMachineCode.TabIndex = 27
        '
        'CkNotifyServiceOnValidation
        '
        Me.CkNotifyServiceOnValidation.AutoSize = True
        Me.CkNotifyServiceOnValidation.Location = New System.Drawing.Point(6, 75)
        Me.CkNotifyServiceOnValidation.Name = "ckNotifyServiceOnValidation"
        Me.CkNotifyServiceOnValidation.Size = New System.Drawing.Size(168, 17)
        Me.CkNotifyServiceOnValidation.TabIndex = 28
        Me.CkNotifyServiceOnValidation.Text = "Notify Service On Validation"
        Me.CkNotifyServiceOnValidation.UseVisualStyleBackColor = True
        '
        'CkVerifyLocalTimeWithService
        '
        Me.CkVerifyLocalTimeWithService.AutoSize = True
        Me.CkVerifyLocalTimeWithService.Location = New System.Drawing.Point(224, 75)
        Me.CkVerifyLocalTimeWithService.Name = "ckVerifyLocalTimeWithService"
        Me.CkVerifyLocalTimeWithService.Size = New System.Drawing.Size(139, 17)
        Me.CkVerifyLocalTimeWithService.TabIndex = 29
        Me.CkVerifyLocalTimeWithService.Text = "Verify Local Time W/Svc"
        Me.CkVerifyLocalTimeWithService.UseVisualStyleBackColor = True
        '
        'TxtDateExpires
        '
        Me.TxtDateExpires.Location = New System.Drawing.Point(275, 5)
        Me.TxtDateExpires.Name = "txtDateExpires"
        Me.TxtDateExpires.Size = New System.Drawing.Size(156, 20)
        Me.TxtDateExpires.TabIndex = 31
        '
        'CkDetectDateRollback
        '
        Me.CkDetectDateRollback.AutoSize = True
        Me.CkDetectDateRollback.Location = New System.Drawing.Point(718, 151)
        Me.CkDetectDateRollback.Name = "ckDetectDateRollback"
        Me.CkDetectDateRollback.Size = New System.Drawing.Size(129, 17)
        Me.CkDetectDateRollback.TabIndex = 33
        Me.CkDetectDateRollback.Text = "Detect Date Rollback"
        Me.CkDetectDateRollback.UseVisualStyleBackColor = True
        '
        'CkEnableAntiDebuggerProtection
        '
        Me.CkEnableAntiDebuggerProtection.AutoSize = True
        Me.CkEnableAntiDebuggerProtection.Location = New System.Drawing.Point(595, 151)
        Me.CkEnableAntiDebuggerProtection.Name = "ckEnableAntiDebuggerProtection"
        Me.CkEnableAntiDebuggerProtection.Size = New System.Drawing.Size(112, 17)
        Me.CkEnableAntiDebuggerProtection.TabIndex = 34
        Me.CkEnableAntiDebuggerProtection.Text = "Anti-debug Prot."
        Me.CkEnableAntiDebuggerProtection.UseVisualStyleBackColor = True
        '
        'TxtNumberOfUsers
        '
        Me.TxtNumberOfUsers.Location = New System.Drawing.Point(190, 148)
        Me.TxtNumberOfUsers.Name = "txtNumberOfUsers"
        Me.TxtNumberOfUsers.Size = New System.Drawing.Size(38, 20)
        Me.TxtNumberOfUsers.TabIndex = 36
        '
        'TxtAllowedDomains
        '
        Me.TxtAllowedDomains.Location = New System.Drawing.Point(175, 200)
        Me.TxtAllowedDomains.Name = "txtAllowedDomains"
        Me.TxtAllowedDomains.Size = New System.Drawing.Size(156, 20)
        Me.TxtAllowedDomains.TabIndex = 37
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(53, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Assembly Storage Path"
        '
        'TxtAssemblyStoragePath
        '
        Me.TxtAssemblyStoragePath.Location = New System.Drawing.Point(175, 226)
        Me.TxtAssemblyStoragePath.Name = "txtAssemblyStoragePath"
        Me.TxtAssemblyStoragePath.Size = New System.Drawing.Size(156, 20)
        Me.TxtAssemblyStoragePath.TabIndex = 39
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(212, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(138, 13)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Current Cumulative Runtime"
        '
        'TxtCurrentCumulativeRuntime
        '
        Me.TxtCurrentCumulativeRuntime.Location = New System.Drawing.Point(354, 67)
        Me.TxtCurrentCumulativeRuntime.Name = "txtCurrentCumulativeRuntime"
        Me.TxtCurrentCumulativeRuntime.Size = New System.Drawing.Size(49, 20)
        Me.TxtCurrentCumulativeRuntime.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(254, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Current Executions"
        '
        'TxtCurrentExecutions
        '
        Me.TxtCurrentExecutions.Location = New System.Drawing.Point(354, 91)
        Me.TxtCurrentExecutions.Name = "txtCurrentExecutions"
        Me.TxtCurrentExecutions.Size = New System.Drawing.Size(49, 20)
        Me.TxtCurrentExecutions.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(245, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 13)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Current Unique Days"
        '
        'TxtCurrentUniqueUsageDays
        '
        Me.TxtCurrentUniqueUsageDays.Location = New System.Drawing.Point(354, 41)
        Me.TxtCurrentUniqueUsageDays.Name = "txtCurrentUniqueUsageDays"
        Me.TxtCurrentUniqueUsageDays.Size = New System.Drawing.Size(49, 20)
        Me.TxtCurrentUniqueUsageDays.TabIndex = 45
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(248, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(102, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "Current Usage Days"
        '
        'TxtCurrentUsageDays
        '
        Me.TxtCurrentUsageDays.Location = New System.Drawing.Point(354, 15)
        Me.TxtCurrentUsageDays.Name = "txtCurrentUsageDays"
        Me.TxtCurrentUsageDays.Size = New System.Drawing.Size(49, 20)
        Me.TxtCurrentUsageDays.TabIndex = 47
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(88, 255)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "Date Generated"
        '
        'TxtDateGenerated
        '
        Me.TxtDateGenerated.Location = New System.Drawing.Point(177, 252)
        Me.TxtDateGenerated.Name = "txtDateGenerated"
        Me.TxtDateGenerated.Size = New System.Drawing.Size(156, 20)
        Me.TxtDateGenerated.TabIndex = 51
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(417, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(154, 13)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "Date Last Online Validated On"
        '
        'TxtDateLastUsed
        '
        Me.TxtDateLastUsed.Location = New System.Drawing.Point(177, 275)
        Me.TxtDateLastUsed.Name = "txtDateLastUsed"
        Me.TxtDateLastUsed.Size = New System.Drawing.Size(156, 20)
        Me.TxtDateLastUsed.TabIndex = 53
        '
        'CkEnableTamperChecking
        '
        Me.CkEnableTamperChecking.AutoSize = True
        Me.CkEnableTamperChecking.Location = New System.Drawing.Point(549, 5)
        Me.CkEnableTamperChecking.Name = "ckEnableTamperChecking"
        Me.CkEnableTamperChecking.Size = New System.Drawing.Size(146, 17)
        Me.CkEnableTamperChecking.TabIndex = 55
        Me.CkEnableTamperChecking.Text = "Enable Tamper Checking"
        Me.CkEnableTamperChecking.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 301)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(157, 13)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = "Explicit Run Time License Code"
        '
        'TxtExplicitRunTimeLicenseCode
        '
        Me.TxtExplicitRunTimeLicenseCode.Location = New System.Drawing.Point(177, 298)
        Me.TxtExplicitRunTimeLicenseCode.Name = "txtExplicitRunTimeLicenseCode"
        Me.TxtExplicitRunTimeLicenseCode.Size = New System.Drawing.Size(156, 20)
        Me.TxtExplicitRunTimeLicenseCode.TabIndex = 56
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(83, 327)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 13)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "File Storage Path"
        '
        'TxtFileStoragePath
        '
        Me.TxtFileStoragePath.Location = New System.Drawing.Point(177, 324)
        Me.TxtFileStoragePath.Name = "txtFileStoragePath"
        Me.TxtFileStoragePath.Size = New System.Drawing.Size(370, 20)
        Me.TxtFileStoragePath.TabIndex = 58
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(369, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(109, 13)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "Fltng. Lease Duration"
        '
        'TxtFloatingLeasePeriod
        '
        Me.TxtFloatingLeasePeriod.Location = New System.Drawing.Point(364, 46)
        Me.TxtFloatingLeasePeriod.Name = "txtFloatingLeasePeriod"
        Me.TxtFloatingLeasePeriod.Size = New System.Drawing.Size(156, 20)
        Me.TxtFloatingLeasePeriod.TabIndex = 60
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(153, 177)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(18, 13)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "ID"
        '
        'TxtID
        '
        Me.TxtID.Location = New System.Drawing.Point(175, 174)
        Me.TxtID.Name = "txtID"
        Me.TxtID.Size = New System.Drawing.Size(156, 20)
        Me.TxtID.TabIndex = 62
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(99, 353)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 13)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "License Code"
        '
        'TxtLicenseCode
        '
        Me.TxtLicenseCode.Location = New System.Drawing.Point(177, 350)
        Me.TxtLicenseCode.Name = "txtLicenseCode"
        Me.TxtLicenseCode.Size = New System.Drawing.Size(370, 20)
        Me.TxtLicenseCode.TabIndex = 64
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(9, 383)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(162, 13)
        Me.Label26.TabIndex = 67
        Me.Label26.Text = "License Svc Settings File Path"
        '
        'TxtLicenseServiceSettingsFilePath
        '
        Me.TxtLicenseServiceSettingsFilePath.Location = New System.Drawing.Point(177, 376)
        Me.TxtLicenseServiceSettingsFilePath.Name = "txtLicenseServiceSettingsFilePath"
        Me.TxtLicenseServiceSettingsFilePath.Size = New System.Drawing.Size(370, 20)
        Me.TxtLicenseServiceSettingsFilePath.TabIndex = 66
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(63, 405)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(108, 13)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = "License Service URL"
        '
        'TxtLicenseServiceURL
        '
        Me.TxtLicenseServiceURL.Location = New System.Drawing.Point(177, 402)
        Me.TxtLicenseServiceURL.Name = "txtLicenseServiceURL"
        Me.TxtLicenseServiceURL.Size = New System.Drawing.Size(370, 20)
        Me.TxtLicenseServiceURL.TabIndex = 68
        '
        'CkHasAllowedDomain
        '
        Me.CkHasAllowedDomain.AutoSize = True
        Me.CkHasAllowedDomain.Location = New System.Drawing.Point(47, 202)
        Me.CkHasAllowedDomain.Name = "ckHasAllowedDomain"
        Me.CkHasAllowedDomain.Size = New System.Drawing.Size(124, 17)
        Me.CkHasAllowedDomain.TabIndex = 70
        Me.CkHasAllowedDomain.Text = "Has Allowed Domain"
        Me.CkHasAllowedDomain.UseVisualStyleBackColor = True
        '
        'CkHasHostAssemblyName
        '
        Me.CkHasHostAssemblyName.AutoSize = True
        Me.CkHasHostAssemblyName.Location = New System.Drawing.Point(560, 375)
        Me.CkHasHostAssemblyName.Name = "ckHasHostAssemblyName"
        Me.CkHasHostAssemblyName.Size = New System.Drawing.Size(148, 17)
        Me.CkHasHostAssemblyName.TabIndex = 71
        Me.CkHasHostAssemblyName.Text = "Has Host Assembly Name"
        Me.CkHasHostAssemblyName.UseVisualStyleBackColor = True
        '
        'CkHasFloatingLeasePeriod
        '
        Me.CkHasFloatingLeasePeriod.AutoSize = True
        Me.CkHasFloatingLeasePeriod.Location = New System.Drawing.Point(213, 19)
        Me.CkHasFloatingLeasePeriod.Name = "ckHasFloatingLeasePeriod"
        Me.CkHasFloatingLeasePeriod.Size = New System.Drawing.Size(150, 17)
        Me.CkHasFloatingLeasePeriod.TabIndex = 72
        Me.CkHasFloatingLeasePeriod.Text = "Has Floating Lease Period"
        Me.CkHasFloatingLeasePeriod.UseVisualStyleBackColor = True
        '
        'CkHasFeatures
        '
        Me.CkHasFeatures.AutoSize = True
        Me.CkHasFeatures.Location = New System.Drawing.Point(561, 352)
        Me.CkHasFeatures.Name = "ckHasFeatures"
        Me.CkHasFeatures.Size = New System.Drawing.Size(89, 17)
        Me.CkHasFeatures.TabIndex = 73
        Me.CkHasFeatures.Text = "Has Features"
        Me.CkHasFeatures.UseVisualStyleBackColor = True
        '
        'CkHasDateExpires
        '
        Me.CkHasDateExpires.AutoSize = True
        Me.CkHasDateExpires.Location = New System.Drawing.Point(164, 5)
        Me.CkHasDateExpires.Name = "ckHasDateExpires"
        Me.CkHasDateExpires.Size = New System.Drawing.Size(105, 17)
        Me.CkHasDateExpires.TabIndex = 74
        Me.CkHasDateExpires.Text = "Has Date Expires"
        Me.CkHasDateExpires.UseVisualStyleBackColor = True
        '
        'CkHasUserData
        '
        Me.CkHasUserData.AutoSize = True
        Me.CkHasUserData.Location = New System.Drawing.Point(73, 506)
        Me.CkHasUserData.Name = "ckHasUserData"
        Me.CkHasUserData.Size = New System.Drawing.Size(96, 17)
        Me.CkHasUserData.TabIndex = 75
        Me.CkHasUserData.Text = "Has User Data"
        Me.CkHasUserData.UseVisualStyleBackColor = True
        '
        'CkHasMaxActivations
        '
        Me.CkHasMaxActivations.AutoSize = True
        Me.CkHasMaxActivations.Location = New System.Drawing.Point(6, 22)
        Me.CkHasMaxActivations.Name = "ckHasMaxActivations"
        Me.CkHasMaxActivations.Size = New System.Drawing.Size(123, 17)
        Me.CkHasMaxActivations.TabIndex = 80
        Me.CkHasMaxActivations.Text = "Has Max Activations"
        Me.CkHasMaxActivations.UseVisualStyleBackColor = True
        '
        'CkHasMaxCumlativeRuntime
        '
        Me.CkHasMaxCumlativeRuntime.AutoSize = True
        Me.CkHasMaxCumlativeRuntime.Location = New System.Drawing.Point(13, 70)
        Me.CkHasMaxCumlativeRuntime.Name = "ckHasMaxCumlativeRuntime"
        Me.CkHasMaxCumlativeRuntime.Size = New System.Drawing.Size(159, 17)
        Me.CkHasMaxCumlativeRuntime.TabIndex = 79
        Me.CkHasMaxCumlativeRuntime.Text = "Has Max Cumulative Runtime"
        Me.CkHasMaxCumlativeRuntime.UseVisualStyleBackColor = True
        '
        'CkHasMaxExecutions
        '
        Me.CkHasMaxExecutions.AutoSize = True
        Me.CkHasMaxExecutions.Location = New System.Drawing.Point(49, 93)
        Me.CkHasMaxExecutions.Name = "ckHasMaxExecutions"
        Me.CkHasMaxExecutions.Size = New System.Drawing.Size(123, 17)
        Me.CkHasMaxExecutions.TabIndex = 78
        Me.CkHasMaxExecutions.Text = "Has Max Executions"
        Me.CkHasMaxExecutions.UseVisualStyleBackColor = True
        '
        'CkHasMaxInstances
        '
        Me.CkHasMaxInstances.AutoSize = True
        Me.CkHasMaxInstances.Location = New System.Drawing.Point(419, 151)
        Me.CkHasMaxInstances.Name = "ckHasMaxInstances"
        Me.CkHasMaxInstances.Size = New System.Drawing.Size(117, 17)
        Me.CkHasMaxInstances.TabIndex = 77
        Me.CkHasMaxInstances.Text = "Has Max Instances"
        Me.CkHasMaxInstances.UseVisualStyleBackColor = True
        '
        'CkHasMachineCode
        '
        Me.CkHasMachineCode.AutoSize = True
        Me.CkHasMachineCode.Location = New System.Drawing.Point(6, 48)
        Me.CkHasMachineCode.Name = "ckHasMachineCode"
        Me.CkHasMachineCode.Size = New System.Drawing.Size(117, 17)
        Me.CkHasMachineCode.TabIndex = 76
        Me.CkHasMachineCode.Text = "Has Machine Code"
        Me.CkHasMachineCode.UseVisualStyleBackColor = True
        '
        'CkHasMaxUniqueUsageDays
        '
        Me.CkHasMaxUniqueUsageDays.AutoSize = True
        Me.CkHasMaxUniqueUsageDays.Location = New System.Drawing.Point(6, 44)
        Me.CkHasMaxUniqueUsageDays.Name = "ckHasMaxUniqueUsageDays"
        Me.CkHasMaxUniqueUsageDays.Size = New System.Drawing.Size(166, 17)
        Me.CkHasMaxUniqueUsageDays.TabIndex = 85
        Me.CkHasMaxUniqueUsageDays.Text = "Has Max Unique Usage Days"
        Me.CkHasMaxUniqueUsageDays.UseVisualStyleBackColor = True
        '
        'CkHasMaxUsageDays
        '
        Me.CkHasMaxUsageDays.AutoSize = True
        Me.CkHasMaxUsageDays.Location = New System.Drawing.Point(43, 17)
        Me.CkHasMaxUsageDays.Name = "ckHasMaxUsageDays"
        Me.CkHasMaxUsageDays.Size = New System.Drawing.Size(129, 17)
        Me.CkHasMaxUsageDays.TabIndex = 84
        Me.CkHasMaxUsageDays.Text = "Has Max Usage Days"
        Me.CkHasMaxUsageDays.UseVisualStyleBackColor = True
        '
        'CkHasNumberOfUsers2
        '
        Me.CkHasNumberOfUsers2.AutoSize = True
        Me.CkHasNumberOfUsers2.Location = New System.Drawing.Point(57, 148)
        Me.CkHasNumberOfUsers2.Name = "CkHasNumberOfUsers"
        Me.CkHasNumberOfUsers2.Size = New System.Drawing.Size(127, 17)
        Me.CkHasNumberOfUsers2.TabIndex = 83
        Me.CkHasNumberOfUsers2.Text = "Has Number Of Users"
        Me.CkHasNumberOfUsers2.UseVisualStyleBackColor = True
        '
        'CkHasSeperateRuntimeLicense
        '
        Me.CkHasSeperateRuntimeLicense.AutoSize = True
        Me.CkHasSeperateRuntimeLicense.Location = New System.Drawing.Point(561, 329)
        Me.CkHasSeperateRuntimeLicense.Name = "ckHasSeperateRuntimeLicense"
        Me.CkHasSeperateRuntimeLicense.Size = New System.Drawing.Size(173, 17)
        Me.CkHasSeperateRuntimeLicense.TabIndex = 82
        Me.CkHasSeperateRuntimeLicense.Text = "Has Expl. Run Time License Key"
        Me.CkHasSeperateRuntimeLicense.UseVisualStyleBackColor = True
        '
        'CkHasMaxRuntime
        '
        Me.CkHasMaxRuntime.AutoSize = True
        Me.CkHasMaxRuntime.Location = New System.Drawing.Point(246, 150)
        Me.CkHasMaxRuntime.Name = "ckHasMaxRuntime"
        Me.CkHasMaxRuntime.Size = New System.Drawing.Size(110, 17)
        Me.CkHasMaxRuntime.TabIndex = 81
        Me.CkHasMaxRuntime.Text = "Has Max Runtime"
        Me.CkHasMaxRuntime.UseVisualStyleBackColor = True
        '
        'LblTodo
        '
        Me.LblTodo.AutoSize = True
        Me.LblTodo.Location = New System.Drawing.Point(606, 535)
        Me.LblTodo.Name = "lblTodo"
        Me.LblTodo.Size = New System.Drawing.Size(106, 13)
        Me.LblTodo.TabIndex = 86
        Me.LblTodo.Text = "TODO - OSV, Apps, "
        '
        'CkPerformLicensingModuleStrongNameVerification
        '
        Me.CkPerformLicensingModuleStrongNameVerification.AutoSize = True
        Me.CkPerformLicensingModuleStrongNameVerification.Location = New System.Drawing.Point(561, 286)
        Me.CkPerformLicensingModuleStrongNameVerification.Name = "ckPerformLicensingModuleStrongNameVerification"
        Me.CkPerformLicensingModuleStrongNameVerification.Size = New System.Drawing.Size(198, 17)
        Me.CkPerformLicensingModuleStrongNameVerification.TabIndex = 87
        Me.CkPerformLicensingModuleStrongNameVerification.Text = "Perform Licensed Module StrongName Verif."
        Me.CkPerformLicensingModuleStrongNameVerification.UseVisualStyleBackColor = True
        '
        'CkPerformHostAssemblyStrongNameVerification
        '
        Me.CkPerformHostAssemblyStrongNameVerification.AutoSize = True
        Me.CkPerformHostAssemblyStrongNameVerification.Location = New System.Drawing.Point(561, 309)
        Me.CkPerformHostAssemblyStrongNameVerification.Name = "ckPerformHostAssemblyStrongNameVerification"
        Me.CkPerformHostAssemblyStrongNameVerification.Size = New System.Drawing.Size(180, 17)
        Me.CkPerformHostAssemblyStrongNameVerification.TabIndex = 88
        Me.CkPerformHostAssemblyStrongNameVerification.Text = "Perform Host StrongName Verification"
        Me.CkPerformHostAssemblyStrongNameVerification.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(413, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Remaining Unique Usage Days"
        '
        'TxtRemainingUniqueUsageDays
        '
        Me.TxtRemainingUniqueUsageDays.Location = New System.Drawing.Point(573, 38)
        Me.TxtRemainingUniqueUsageDays.Name = "txtRemainingUniqueUsageDays"
        Me.TxtRemainingUniqueUsageDays.Size = New System.Drawing.Size(49, 20)
        Me.TxtRemainingUniqueUsageDays.TabIndex = 91
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(459, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 90
        Me.Label3.Text = "Remaining Executions"
        '
        'TxtRemainingExecutions
        '
        Me.TxtRemainingExecutions.Location = New System.Drawing.Point(573, 90)
        Me.TxtRemainingExecutions.Name = "txtRemainingExecutions"
        Me.TxtRemainingExecutions.Size = New System.Drawing.Size(49, 20)
        Me.TxtRemainingExecutions.TabIndex = 89
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(450, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Remaining Usage Days"
        '
        'TxtRemainingUsageDays
        '
        Me.TxtRemainingUsageDays.Location = New System.Drawing.Point(573, 15)
        Me.TxtRemainingUsageDays.Name = "txtRemainingUsageDays"
        Me.TxtRemainingUsageDays.Size = New System.Drawing.Size(49, 20)
        Me.TxtRemainingUsageDays.TabIndex = 93
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(97, 481)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Storage Mode"
        '
        'TxtStorageMode
        '
        Me.TxtStorageMode.Location = New System.Drawing.Point(177, 478)
        Me.TxtStorageMode.Name = "txtStorageMode"
        Me.TxtStorageMode.Size = New System.Drawing.Size(156, 20)
        Me.TxtStorageMode.TabIndex = 99
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(134, 455)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "Status"
        '
        'TxtStatus
        '
        Me.TxtStatus.Location = New System.Drawing.Point(177, 452)
        Me.TxtStatus.Name = "txtStatus"
        Me.TxtStatus.Size = New System.Drawing.Size(156, 20)
        Me.TxtStatus.TabIndex = 97
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(339, 481)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "Svc Param Encryption Method"
        '
        'TxtServiceParamEncryptionMode
        '
        Me.TxtServiceParamEncryptionMode.Location = New System.Drawing.Point(495, 478)
        Me.TxtServiceParamEncryptionMode.Name = "txtServiceParamEncryptionMode"
        Me.TxtServiceParamEncryptionMode.Size = New System.Drawing.Size(65, 20)
        Me.TxtServiceParamEncryptionMode.TabIndex = 95
        '
        'CkUseHashedMachineCode
        '
        Me.CkUseHashedMachineCode.AutoSize = True
        Me.CkUseHashedMachineCode.Location = New System.Drawing.Point(561, 398)
        Me.CkUseHashedMachineCode.Name = "ckUseHashedMachineCode"
        Me.CkUseHashedMachineCode.Size = New System.Drawing.Size(157, 17)
        Me.CkUseHashedMachineCode.TabIndex = 101
        Me.CkUseHashedMachineCode.Text = "Use Hashed Machine Code"
        Me.CkUseHashedMachineCode.UseVisualStyleBackColor = True
        '
        'TxtUserData
        '
        Me.TxtUserData.Location = New System.Drawing.Point(177, 504)
        Me.TxtUserData.Name = "txtUserData"
        Me.TxtUserData.Size = New System.Drawing.Size(483, 20)
        Me.TxtUserData.TabIndex = 102
        '
        'CkValidAtDesignTime2
        '
        Me.CkValidAtDesignTime2.AutoSize = True
        Me.CkValidAtDesignTime2.Location = New System.Drawing.Point(561, 424)
        Me.CkValidAtDesignTime2.Name = "CkValidAtDesignTime"
        Me.CkValidAtDesignTime2.Size = New System.Drawing.Size(123, 17)
        Me.CkValidAtDesignTime2.TabIndex = 104
        Me.CkValidAtDesignTime2.Text = "ValidAtDesignTime"
        Me.CkValidAtDesignTime2.UseVisualStyleBackColor = True
        '
        'CkValidAtRunTime
        '
        Me.CkValidAtRunTime.AutoSize = True
        Me.CkValidAtRunTime.Location = New System.Drawing.Point(561, 450)
        Me.CkValidAtRunTime.Name = "ckValidAtRunTime"
        Me.CkValidAtRunTime.Size = New System.Drawing.Size(110, 17)
        Me.CkValidAtRunTime.TabIndex = 105
        Me.CkValidAtRunTime.Text = "Valid At Run Time"
        Me.CkValidAtRunTime.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(61, 433)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 13)
        Me.Label11.TabIndex = 110
        Me.Label11.Text = "Registry Storage Path"
        '
        'TxtRegistryStoragePath
        '
        Me.TxtRegistryStoragePath.Location = New System.Drawing.Point(177, 426)
        Me.TxtRegistryStoragePath.Name = "txtRegistryStoragePath"
        Me.TxtRegistryStoragePath.Size = New System.Drawing.Size(370, 20)
        Me.TxtRegistryStoragePath.TabIndex = 109
        '
        'TxtRemaingCumulativeRuntime
        '
        Me.TxtRemaingCumulativeRuntime.Location = New System.Drawing.Point(573, 64)
        Me.TxtRemaingCumulativeRuntime.Name = "txtRemaingCumulativeRuntime"
        Me.TxtRemaingCumulativeRuntime.Size = New System.Drawing.Size(49, 20)
        Me.TxtRemaingCumulativeRuntime.TabIndex = 111
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(90, 278)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 13)
        Me.Label12.TabIndex = 112
        Me.Label12.Text = "Encrypted Data"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CkHasMaxUniqueUsageDays)
        Me.GroupBox1.Controls.Add(Me.CkHasMaxUsageDays)
        Me.GroupBox1.Controls.Add(Me.TxtRemaingCumulativeRuntime)
        Me.GroupBox1.Controls.Add(Me.CkHasMaxCumlativeRuntime)
        Me.GroupBox1.Controls.Add(Me.CkHasMaxExecutions)
        Me.GroupBox1.Controls.Add(Me.TxtMaxExecutions)
        Me.GroupBox1.Controls.Add(Me.TxtMaxCumulativeRuntime)
        Me.GroupBox1.Controls.Add(Me.TxtMaxUniqueUsageDays)
        Me.GroupBox1.Controls.Add(Me.TxtMaxUsageDays)
        Me.GroupBox1.Controls.Add(Me.TxtCurrentCumulativeRuntime)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TxtCurrentExecutions)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TxtCurrentUniqueUsageDays)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TxtCurrentUsageDays)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.TxtRemainingExecutions)
        Me.GroupBox1.Controls.Add(Me.TxtRemainingUniqueUsageDays)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtRemainingUsageDays)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(633, 117)
        Me.GroupBox1.TabIndex = 113
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Codes"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtMaxActivations)
        Me.GroupBox2.Controls.Add(Me.CkHasMaxActivations)
        Me.GroupBox2.Controls.Add(Me.TxtMachineCode)
        Me.GroupBox2.Controls.Add(Me.CkNotifyServiceOnValidation)
        Me.GroupBox2.Controls.Add(Me.CkVerifyLocalTimeWithService)
        Me.GroupBox2.Controls.Add(Me.CkHasFloatingLeasePeriod)
        Me.GroupBox2.Controls.Add(Me.CkFloating)
        Me.GroupBox2.Controls.Add(Me.TxtFloatingLeasePeriod)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.CkHasMachineCode)
        Me.GroupBox2.Location = New System.Drawing.Point(337, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(544, 106)
        Me.GroupBox2.TabIndex = 114
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Validation"
        '
        'BtnGetStatus
        '
        Me.BtnGetStatus.Location = New System.Drawing.Point(339, 452)
        Me.BtnGetStatus.Name = "btnGetStatus"
        Me.BtnGetStatus.Size = New System.Drawing.Size(68, 23)
        Me.BtnGetStatus.TabIndex = 115
        Me.BtnGetStatus.Text = "Get Status"
        Me.BtnGetStatus.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Location = New System.Drawing.Point(479, 530)
        Me.BtnRefresh.Name = "btnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.BtnRefresh.TabIndex = 116
        Me.BtnRefresh.Text = "Refresh"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'TxtSerialNumber
        '
        Me.TxtSerialNumber.Location = New System.Drawing.Point(656, 66)
        Me.TxtSerialNumber.Name = "txtSerialNumber"
        Me.TxtSerialNumber.Size = New System.Drawing.Size(226, 20)
        Me.TxtSerialNumber.TabIndex = 81
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(656, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 112
        Me.Label8.Text = "Serial Number:"
        '
        'LblLicenseResults
        '
        Me.LblLicenseResults.AutoSize = True
        Me.LblLicenseResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLicenseResults.Location = New System.Drawing.Point(566, 478)
        Me.LblLicenseResults.Name = "lblLicenseResults"
        Me.LblLicenseResults.Size = New System.Drawing.Size(118, 17)
        Me.LblLicenseResults.TabIndex = 113
        Me.LblLicenseResults.Text = "lblLicenseResults"
        Me.LblLicenseResults.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(659, 92)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(163, 23)
        Me.Button2.TabIndex = 117
        Me.Button2.Text = "Clear Serial Number"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CkIsValid
        '
        Me.CkIsValid.AutoSize = True
        Me.CkIsValid.Location = New System.Drawing.Point(709, 5)
        Me.CkIsValid.Name = "ckIsValid"
        Me.CkIsValid.Size = New System.Drawing.Size(60, 17)
        Me.CkIsValid.TabIndex = 118
        Me.CkIsValid.Text = "Is Valid"
        Me.CkIsValid.UseVisualStyleBackColor = True
        '
        'frmShowLicenseSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 566)
        Me.Controls.Add(Me.CkIsValid)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblLicenseResults)
        Me.Controls.Add(Me.TxtSerialNumber)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnGetStatus)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CkHasMaxRuntime)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CkEnableTamperChecking)
        Me.Controls.Add(Me.CkHasMaxInstances)
        Me.Controls.Add(Me.TxtRegistryStoragePath)
        Me.Controls.Add(Me.TxtMaxInstances)
        Me.Controls.Add(Me.CkValidAtRunTime)
        Me.Controls.Add(Me.TxtMaxRunTime)
        Me.Controls.Add(Me.CkValidAtDesignTime2)
        Me.Controls.Add(Me.TxtUserData)
        Me.Controls.Add(Me.CkUseHashedMachineCode)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtStorageMode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtStatus)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtServiceParamEncryptionMode)
        Me.Controls.Add(Me.CkPerformHostAssemblyStrongNameVerification)
        Me.Controls.Add(Me.CkPerformLicensingModuleStrongNameVerification)
        Me.Controls.Add(Me.LblTodo)
        Me.Controls.Add(Me.CkHasNumberOfUsers2)
        Me.Controls.Add(Me.CkHasSeperateRuntimeLicense)
        Me.Controls.Add(Me.CkHasUserData)
        Me.Controls.Add(Me.CkHasDateExpires)
        Me.Controls.Add(Me.CkHasFeatures)
        Me.Controls.Add(Me.CkHasHostAssemblyName)
        Me.Controls.Add(Me.CkHasAllowedDomain)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtLicenseServiceURL)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TxtLicenseServiceSettingsFilePath)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtLicenseCode)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TxtID)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TxtFileStoragePath)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtExplicitRunTimeLicenseCode)
        Me.Controls.Add(Me.TxtDateLastUsed)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtDateGenerated)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtAssemblyStoragePath)
        Me.Controls.Add(Me.TxtAllowedDomains)
        Me.Controls.Add(Me.TxtNumberOfUsers)
        Me.Controls.Add(Me.CkEnableAntiDebuggerProtection)
        Me.Controls.Add(Me.CkDetectDateRollback)
        Me.Controls.Add(Me.TxtDateExpires)
        Me.Controls.Add(Me.BtnGetActivations)
        Me.Controls.Add(Me.CkEvalMode)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmShowLicenseSettings"
        Me.Text = "Show License Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CkEvalMode As System.Windows.Forms.CheckBox
    Friend WithEvents BtnGetActivations As System.Windows.Forms.Button
    Friend WithEvents TxtMaxUsageDays As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxUniqueUsageDays As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxCumulativeRuntime As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxInstances As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxExecutions As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxRunTime As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxActivations As System.Windows.Forms.TextBox
    Friend WithEvents CkFloating As System.Windows.Forms.CheckBox
    Friend WithEvents TxtMachineCode As System.Windows.Forms.TextBox
    Friend WithEvents CkNotifyServiceOnValidation As System.Windows.Forms.CheckBox
    Friend WithEvents CkVerifyLocalTimeWithService As System.Windows.Forms.CheckBox
    Friend WithEvents TxtDateExpires As System.Windows.Forms.TextBox
    Friend WithEvents CkDetectDateRollback As System.Windows.Forms.CheckBox
    Friend WithEvents CkEnableAntiDebuggerProtection As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNumberOfUsers As System.Windows.Forms.TextBox
    Friend WithEvents TxtAllowedDomains As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtAssemblyStoragePath As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtCurrentCumulativeRuntime As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtCurrentExecutions As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtCurrentUniqueUsageDays As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtCurrentUsageDays As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtDateGenerated As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtDateLastUsed As System.Windows.Forms.TextBox
    Friend WithEvents CkEnableTamperChecking As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtExplicitRunTimeLicenseCode As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtFileStoragePath As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtFloatingLeasePeriod As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtLicenseCode As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtLicenseServiceSettingsFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtLicenseServiceURL As System.Windows.Forms.TextBox
    Friend WithEvents CkHasAllowedDomain As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasHostAssemblyName As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasFloatingLeasePeriod As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasFeatures As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasDateExpires As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasUserData As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxActivations As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxCumlativeRuntime As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxExecutions As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxInstances As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMachineCode As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxUniqueUsageDays As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxUsageDays As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasNumberOfUsers2 As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasSeperateRuntimeLicense As System.Windows.Forms.CheckBox
    Friend WithEvents CkHasMaxRuntime As System.Windows.Forms.CheckBox
    Friend WithEvents LblTodo As System.Windows.Forms.Label
    Friend WithEvents CkPerformLicensingModuleStrongNameVerification As System.Windows.Forms.CheckBox
    Friend WithEvents CkPerformHostAssemblyStrongNameVerification As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtRemainingUniqueUsageDays As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRemainingExecutions As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtRemainingUsageDays As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtStorageMode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtServiceParamEncryptionMode As System.Windows.Forms.TextBox
    Friend WithEvents CkUseHashedMachineCode As System.Windows.Forms.CheckBox
    Friend WithEvents TxtUserData As System.Windows.Forms.TextBox
    Friend WithEvents CkValidAtDesignTime2 As System.Windows.Forms.CheckBox
    Friend WithEvents CkValidAtRunTime As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtRegistryStoragePath As System.Windows.Forms.TextBox
    Friend WithEvents TxtRemaingCumulativeRuntime As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnGetStatus As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents TxtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblLicenseResults As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CkIsValid As System.Windows.Forms.CheckBox
End Class
End Namespace

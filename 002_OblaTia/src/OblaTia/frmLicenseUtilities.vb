' A Windows Forms dialog for working with a CryptoLicensing license object and its serial number.
' The caller sets myLicense and SerialNumber before showing it, and Load copies SerialNumber into
' the serial text box. The ActivateLicenseButton handler builds a fresh license, sends the typed
' serial with a machine and user description, reports the outcome, and then replaces myLicense
' with that new object. The other buttons call members of the stored myLicense and show their
' results in text boxes or message boxes. Double-clicking swaps the manual-transfer group box for
' a testing group box in the same place.
Imports LogicNP.CryptoLicensing
Namespace OblaTia
Public Class frmLicenseUtilities
    ''' <summary>
    ''' Shared by every handler below; only the ActivateLicenseButton handler replaces it. The
    ''' handlers that dereference it outside a Try throw if the caller never set it.
    ''' </summary>
    Private _myLicense As CustomCryptoLicense
    Private _SerialNumber As String
    Property myLicense() As CustomCryptoLicense
        Get
            Return Me._myLicense
        End Get
        Set(ByVal value As CustomCryptoLicense)
            Me._myLicense = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the last accepted serial; the activation handler either overwrites it from the text
    ''' box or uses it to restore the text box.
    ''' </summary>
    Public Property SerialNumber As String
        Get
            Return _SerialNumber
        End Get
        Set(value As String)
            _SerialNumber = value
        End Set
    End Property

    Private Sub frmLicenseUtilities_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub frmLicenseUtilities_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtLicenseSerialNumber.Text = SerialNumber
    End Sub
    ''' <summary>
    ''' Refresh repaints the "working" label at once, because the handlers that call this then block
    ''' the UI thread on license calls before the form can repaint itself.
    ''' </summary>
    Private Sub init()
        lblLicenseActivated.Visible = False
        lblLicenseTransfered.Visible = False
        lblWorking.Visible = True
        lblWorking.Refresh()
    End Sub
    Private Sub btnDeActivaterLicense(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateLicenseButton.Click
        ' Cleared only when activation returns Updated, so the text box is then restored from
        ' SerialNumber instead of being saved into it.
        Dim saveSerialNumber As Boolean = True
        init()
        Me.Cursor = Cursors.WaitCursor
        Dim daysRemaining As Integer
        ' A new license object is used rather than myLicense, so the stored one is untouched until
        ' the assignment at the end of this handler.
        Dim myCompanySerialNumberLicense As CustomCryptoLicense = New CustomCryptoLicense(App.DataAccess.DataHost.T.ValidationKey)

        App.DataAccess.DataHost.T.SetupMyLicense(myCompanySerialNumberLicense)

        Dim deactivateErrEx As System.Exception
        Dim licActResults As App.ConnectionState
        ' Describes who activated and where, for example "Date: ... User: ... Domain: ... Machine:
        ' ... OS: ...."; it is sent along with the typed serial.
        Dim activationInfo As String = "Date: " & Now.ToString() & _
                                       " User: " & Environment.UserName & _
                                       " Domain: " & Environment.UserDomainName & _
                                       " Machine: " & Environment.MachineName & _
                                       " OS: " & Environment.OSVersion.VersionString & _
                                       "."
        licActResults = myCompanySerialNumberLicense.ActivateLicense(txtLicenseSerialNumber.Text, activationInfo)
        ' Rejected returns early, so myLicense, SerialNumber and the text box all stay as they
        ' were.
        If licActResults = App.ConnectionState.Rejected Then
            MessageBox.Show("There is a problem contacting the internet server." + vbCrLf + _
                            "Check your internet connection.")
            Me.Cursor = Cursors.Default
            Exit Sub

        ElseIf licActResults = App.ConnectionState.Updated Then
            ' For Updated, the typed serial is stored on the new license object.
            myCompanySerialNumberLicense.SerialNumber = txtLicenseSerialNumber.Text
            saveSerialNumber = False
        ElseIf licActResults = App.ConnectionState.Unchanged Then
            ' For Unchanged, the new license's serial is copied onto the current myLicense before
            ' that object is replaced below.
            Me.myLicense.SerialNumber = myCompanySerialNumberLicense.SerialNumber
        End If
        ' Read before the status check so that the success message can subtract the elapsed count
        ' from it.
        daysRemaining = myCompanySerialNumberLicense.DaysUntilExpiration
        If myCompanySerialNumberLicense.LicenseStatus <> LogicNP.CryptoLicensing.LicenseStatus.Valid Then
            'last call in to the server failed for whatever reason so display it.
            Dim result As DialogResult = MessageBox.Show("Process Call failed. " + myCompanySerialNumberLicense.LicenseStatus.ToString(), Me.Text)
            ' The exception is looked up for the ActivationFailed status, whatever status was
            ' actually returned; it is shown only when one exists.
            deactivateErrEx = myCompanySerialNumberLicense.GetStatusException(LogicNP.CryptoLicensing.LicenseStatus.ActivationFailed)
            If Not deactivateErrEx Is Nothing Then
                MessageBox.Show(deactivateErrEx.ToString(), Me.Text)
            End If

        Else
            Dim currentSerial As String = myCompanySerialNumberLicense.SerialNumber
            Dim actkey As String = myCompanySerialNumberLicense.GetMachineCode
            Dim licsvc As New Rock.LicenseServiceClass
            ' The service call receives the serial, the machine code and a settings file path.
            licsvc.Activate(myCompanySerialNumberLicense.SerialNumber, myCompanySerialNumberLicense.GetMachineCode, App.DataAccess.DataHost.T.WebSettingFilePath)
            Dim serviceCalls As Integer
            ' Example: with DaysUntilExpiration 30 and DaysElapsed 12, the message reports 12
            ' calls made and 18 remaining.
            serviceCalls = myCompanySerialNumberLicense.DaysElapsed
            lblLicenseActivated.Visible = True
            Dim result As DialogResult = MessageBox.Show("License Deactivated on the server." + vbCrLf + _
                                                         "Total Service Calls made: " + serviceCalls.ToString + _
                                                         "Total Calls Remaining: " + (daysRemaining - serviceCalls).ToString(), Me.Text)

            Dim infoletter As String() = {"We were unable to deactivate your license due to internet connection errors.", _
                        "We have created a manual deactivation request."}
            Dim infoEnterBefore As String() = {myCompanySerialNumberLicense.GetLicenseCodeHash(myCompanySerialNumberLicense.SerialNumber), _
                            ""}
        End If
        ' Runs for every outcome except Rejected. Example: Unchanged or Valid saves the typed text
        ' into SerialNumber, while Updated puts the stored SerialNumber back into the box.
        If saveSerialNumber Then
            Me.SerialNumber = txtLicenseSerialNumber.Text
        Else
            txtLicenseSerialNumber.Text = SerialNumber
        End If
        ' Replaces the shared license even when the status check above failed, so later buttons
        ' act on this new object.
        Me.myLicense = myCompanySerialNumberLicense
        lblWorking.Visible = False
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnActivateLicense(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeactivateLicenseButton.Click
        Try
            init()
            Me.Cursor = Cursors.WaitCursor
            Dim licenseStatus As String = ""
            ' A result of Nothing, or one of three characters or fewer, counts as no code and
            ' leads to the trial-mode message. Example: "abc" (length 3) shows the message, while
            ' "abcd" is placed in the deactivation box.
            licenseStatus = myLicense.FH()
            If Not licenseStatus Is Nothing AndAlso licenseStatus.Length > 3 Then
                Me.lblLicenseTransfered.Visible = True
                Me.DeactivationCodeTextBox.Text = licenseStatus
            Else
                MessageBox.Show("No serial Number, Trial Mode in effect", Me.Text)
            End If
            Me.Cursor = Cursors.Default
            lblWorking.Visible = False
        Catch logicEx As Exception
            MessageBox.Show("Problem activating license:  " + logicEx.Message, Me.Text)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub lblCoSerialNumber_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicenseSerialNumber.DoubleClick

        ' Double-click toggles editing; LostFocus below always locks the box again, so the edit
        ' lasts only while it has focus.
        If txtLicenseSerialNumber.ReadOnly = True Then
            txtLicenseSerialNumber.ReadOnly = False
        Else
            txtLicenseSerialNumber.ReadOnly = True
        End If
    End Sub
    Private Sub lblCoSerialNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicenseSerialNumber.LostFocus
        txtLicenseSerialNumber.ReadOnly = True
    End Sub
    Private Sub txtLicenseSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicenseSerialNumber.TextChanged
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The result depends on the storage mode that the caller sets just before the call. When JC is
    ''' true, the serial is cleared and IC is read. An exception's message takes the place of the
    ''' status line, and every return ends with a line break.
    ''' </summary>
    Private Function getDir(ByVal dirtoget As String) As String
        Dim myDir As String = ""
        Try
            If myLicense.JC() Then
                myDir = "Dir Exists: " + dirtoget
                myLicense.SerialNumber = ""
                Dim lic As Boolean = myLicense.IC
            Else
                myDir = "Dir " + dirtoget + " Does not exist"
            End If
        Catch ex As Exception
            myDir = ex.Message
        End Try
        Return myDir & vbCrLf
    End Function
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim myDirectories As String = ""
        ' File mode is checked first and registry mode second, so the two lines appear in that
        ' order. myLicense is left in registry mode afterwards.
        myLicense.LicenseStorageMode = LogicNP.CryptoLicensing.LicenseStorageMode.ToFile
        myDirectories = getDir("Program Directory ")
        myLicense.LicenseStorageMode = LogicNP.CryptoLicensing.LicenseStorageMode.ToRegistry
        myDirectories += getDir("Registry Directory")
        Dim saveResult As DialogResult = MessageBox.Show(myDirectories, Me.Text)
    End Sub
    Private Sub btnLocalTransferDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalTransferDeactivate.Click
        ' Fills the deactivation box and the machine code box from the stored license, so both can
        ' be copied for a manual transfer.
        DeactivationCodeTextBox.Text = myLicense.GH
        MachineCodeTextBox.Text = myLicense.GetMachineCode
    End Sub
    Private Sub btnDisableInService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisableInService.Click
        ' Only the Boolean result is used, to choose between two messages.
        If myLicense.DH Then
            MessageBox.Show("Disable Service Call", Me.Text)
        Else
            Dim result As DialogResult = MessageBox.Show("Disable Service Call Failed", Me.Text)
        End If
    End Sub
    Private Sub btnMachineID_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub
    ''' <summary>
    ''' On a click, the clipboard text replaces the serial even when the box is read-only; an empty
    ''' clipboard gives an empty serial. The border is set back to None within the same handler.
    ''' </summary>
    Private Sub btnActiveUsers_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        txtLicenseSerialNumber.Text = System.Windows.Forms.Clipboard.GetText().ToString()

        Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub
    Private Sub btnMachineID_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub
    Private Sub btnDestroy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDestroy.Click
        ' The Boolean result picks the success or failure message; nothing else changes on the
        ' form.
        If myLicense.PH Then
            Dim result As DialogResult = MessageBox.Show("License File Destroyed", Me.Text)
        Else
            Dim result As DialogResult = MessageBox.Show("Unable to destroy license files", Me.Text)
        End If
    End Sub
    Private Sub gbManualTransfer_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualTransferGroupBox.Enter

    End Sub
    Private Sub gbManualTransfer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ManualTransferGroupBox.DoubleClick
        ' The testing box takes the manual box's location so that the two occupy the same spot;
        ' double-clicking the testing box swaps them back.
        TestingButtonsGroupBox.Location = ManualTransferGroupBox.Location
        TestingButtonsGroupBox.Visible = True
        ManualTransferGroupBox.Visible = False
    End Sub
    Private Sub gbTestingButtons_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestingButtonsGroupBox.DoubleClick
        TestingButtonsGroupBox.Visible = False
        ManualTransferGroupBox.Visible = True
    End Sub

    Private Sub btnEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnable.Click
        ' As with the destroy button, only the success or failure message depends on the result.
        If myLicense.OH Then
            Dim result As DialogResult = MessageBox.Show("License File Enabled", Me.Text)
        Else
            Dim result As DialogResult = MessageBox.Show("Unable to enable license files", Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' The child form shares this form's license object and serial. Finally disposes it after
    ''' ShowDialog returns or throws, since a modal form is not disposed on close.
    ''' </summary>
    Private Sub lblCompanyActKey_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCoSerialNumber.DoubleClick
        Dim frmLicenseKeyData As New frmShowLicenseSettings
        Try
            frmLicenseKeyData.MyLicense = myLicense
            frmLicenseKeyData.SerialNumber = SerialNumber
            frmLicenseKeyData.TxtSerialNumber.Text = SerialNumber
            frmLicenseKeyData.ShowDialog()
        Finally
            If Not frmLicenseKeyData Is Nothing Then
                frmLicenseKeyData.Dispose()
            End If

        End Try
    End Sub
End Class
End Namespace

Namespace OblaTia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenseUtilities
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicenseUtilities))
        Me.DeactivateLicenseButton = New System.Windows.Forms.Button
        Me.ActivateLicenseButton = New System.Windows.Forms.Button
        Me.CompanyActKeyLabel = New System.Windows.Forms.Label
        Me.labelText2 = New System.Windows.Forms.Label
        Me.labelText3 = New System.Windows.Forms.Label
        Me.lblWorking = New System.Windows.Forms.Label
        Me.lblLicenseActivated = New System.Windows.Forms.Label
        Me.lblLicenseTransfered = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblCoSerialNumber = New System.Windows.Forms.Label
        Me.txtLicenseSerialNumber = New System.Windows.Forms.TextBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnLocalTransferDeactivate = New System.Windows.Forms.Button
        Me.ManualTransferGroupBox = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MachineCodeTextBox = New System.Windows.Forms.TextBox
        Me.DeactivationCodeTextBox = New System.Windows.Forms.TextBox
        Me.btnDisableInService = New System.Windows.Forms.Button
        Me.TestingButtonsGroupBox = New System.Windows.Forms.GroupBox
        Me.btnEnable = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnDestroy = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ManualTransferGroupBox.SuspendLayout()
        Me.TestingButtonsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DeactivateLicenseButton
        '
        Me.DeactivateLicenseButton.Location = New System.Drawing.Point(101, 195)
        Me.DeactivateLicenseButton.Name = "DeactivateLicenseButton"
        Me.DeactivateLicenseButton.Size = New System.Drawing.Size(123, 23)
        Me.DeactivateLicenseButton.TabIndex = 0
        Me.DeactivateLicenseButton.Text = "Deactivate License"
        Me.DeactivateLicenseButton.UseVisualStyleBackColor = True
        '
        'ActivateLicenseButton
        '
        Me.ActivateLicenseButton.Location = New System.Drawing.Point(101, 166)
        Me.ActivateLicenseButton.Name = "ActivateLicenseButton"
        Me.ActivateLicenseButton.Size = New System.Drawing.Size(123, 23)
        Me.ActivateLicenseButton.TabIndex = 1
        Me.ActivateLicenseButton.Text = "Activate License"
        Me.ActivateLicenseButton.UseVisualStyleBackColor = True
        '
        'CompanyActKeyLabel
        '
        Me.CompanyActKeyLabel.Location = New System.Drawing.Point(12, 9)
        Me.CompanyActKeyLabel.Name = "CompanyActKeyLabel"
        Me.CompanyActKeyLabel.Size = New System.Drawing.Size(373, 56)
        Me.CompanyActKeyLabel.TabIndex = 15
        Me.CompanyActKeyLabel.Text = resources.GetString("CompanyActKeyLabel.Text")
        '
        'labelText2
        '
        Me.labelText2.Location = New System.Drawing.Point(12, 69)
        Me.labelText2.Name = "labelText2"
        Me.labelText2.Size = New System.Drawing.Size(373, 28)
        Me.labelText2.TabIndex = 16
        Me.labelText2.Text = "This utility is for customer service representatives and technicians who are expe" & _
                            "rienced with copy protection and digital licensing."
        '
        'labelText3
        '
        Me.labelText3.Location = New System.Drawing.Point(12, 102)
        Me.labelText3.Name = "labelText3"
        Me.labelText3.Size = New System.Drawing.Size(373, 19)
        Me.labelText3.TabIndex = 18
        Me.labelText3.Text = "Working..."
        '
        'lblWorking
        '
        Me.lblWorking.AutoSize = True
        Me.lblWorking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblWorking.Location = New System.Drawing.Point(101, 226)
        Me.lblWorking.Name = "lblWorking"
        Me.lblWorking.Size = New System.Drawing.Size(126, 13)
        Me.lblWorking.TabIndex = 30
        Me.lblWorking.Text = "License Was Activated."
        Me.lblWorking.Visible = False
        '
        'lblLicenseActivated
        '
        Me.lblLicenseActivated.AutoSize = True
        Me.lblLicenseActivated.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblLicenseActivated.Location = New System.Drawing.Point(240, 171)
        Me.lblLicenseActivated.Name = "lblLicenseActivated"
        Me.lblLicenseActivated.Size = New System.Drawing.Size(109, 13)
        Me.lblLicenseActivated.TabIndex = 29
        Me.lblLicenseActivated.Text = "Activation Enabled."
        Me.lblLicenseActivated.Visible = False
        '
        'lblLicenseTransfered
        '
        Me.lblLicenseTransfered.AutoSize = True
        Me.lblLicenseTransfered.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblLicenseTransfered.Location = New System.Drawing.Point(240, 200)
        Me.lblLicenseTransfered.Name = "lblLicenseTransfered"
        Me.lblLicenseTransfered.Size = New System.Drawing.Size(116, 13)
        Me.lblLicenseTransfered.TabIndex = 28
        Me.lblLicenseTransfered.Text = "License Transferred."
        Me.lblLicenseTransfered.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(317, 371)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(74, 22)
        Me.btnClose.TabIndex = 27
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblCoSerialNumber
        '
        Me.lblCoSerialNumber.AutoSize = True
        Me.lblCoSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblCoSerialNumber.Location = New System.Drawing.Point(98, 126)
        Me.lblCoSerialNumber.Name = "lblCoSerialNumber"
        Me.lblCoSerialNumber.Size = New System.Drawing.Size(145, 13)
        Me.lblCoSerialNumber.TabIndex = 25
        Me.lblCoSerialNumber.Text = "Company Serial Number:"
        '
        'txtLicenseSerialNumber
        '
        Me.txtLicenseSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtLicenseSerialNumber.Location = New System.Drawing.Point(63, 142)
        Me.txtLicenseSerialNumber.Name = "txtLicenseSerialNumber"
        Me.txtLicenseSerialNumber.Size = New System.Drawing.Size(194, 20)
        Me.txtLicenseSerialNumber.TabIndex = 22
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(24, 75)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRemove.Size = New System.Drawing.Size(129, 26)
        Me.btnRemove.TabIndex = 32
        Me.btnRemove.Text = "Remove License"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnLocalTransferDeactivate
        '
        Me.btnLocalTransferDeactivate.Location = New System.Drawing.Point(24, 19)
        Me.btnLocalTransferDeactivate.Name = "btnLocalTransferDeactivate"
        Me.btnLocalTransferDeactivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLocalTransferDeactivate.Size = New System.Drawing.Size(74, 26)
        Me.btnLocalTransferDeactivate.TabIndex = 33
        Me.btnLocalTransferDeactivate.Text = "Transfer"
        Me.btnLocalTransferDeactivate.UseVisualStyleBackColor = True
        '
        'ManualTransferGroupBox
        '
        Me.ManualTransferGroupBox.Controls.Add(Me.Label3)
        Me.ManualTransferGroupBox.Controls.Add(Me.MachineCodeTextBox)
        Me.ManualTransferGroupBox.Controls.Add(Me.DeactivationCodeTextBox)
        Me.ManualTransferGroupBox.Controls.Add(Me.btnLocalTransferDeactivate)
        Me.ManualTransferGroupBox.Location = New System.Drawing.Point(15, 247)
        Me.ManualTransferGroupBox.Name = "ManualTransferGroupBox"
        Me.ManualTransferGroupBox.Size = New System.Drawing.Size(365, 84)
        Me.ManualTransferGroupBox.TabIndex = 34
        Me.ManualTransferGroupBox.TabStop = False
        Me.ManualTransferGroupBox.Text = "Local Transfer of Activation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(64, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Code"
        '
        'MachineCodeTextBox
        '
        Me.MachineCodeTextBox.Location = New System.Drawing.Point(104, 49)
        Me.MachineCodeTextBox.Name = "MachineCodeTextBox"
        Me.MachineCodeTextBox.Size = New System.Drawing.Size(241, 20)
        Me.MachineCodeTextBox.TabIndex = 36
        '
        'DeactivationCodeTextBox
        '
        Me.DeactivationCodeTextBox.Location = New System.Drawing.Point(104, 23)
        Me.DeactivationCodeTextBox.Name = "DeactivationCodeTextBox"
        Me.DeactivationCodeTextBox.Size = New System.Drawing.Size(241, 20)
        Me.DeactivationCodeTextBox.TabIndex = 34
        '
        'btnDisableInService
        '
        Me.btnDisableInService.Location = New System.Drawing.Point(259, 82)
        Me.btnDisableInService.Name = "btnDisableInService"
        Me.btnDisableInService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDisableInService.Size = New System.Drawing.Size(114, 24)
        Me.btnDisableInService.TabIndex = 37
        Me.btnDisableInService.Text = "Pause Module"
        Me.btnDisableInService.UseVisualStyleBackColor = True
        '
        'TestingButtonsGroupBox
        '
        Me.TestingButtonsGroupBox.Controls.Add(Me.btnEnable)
        Me.TestingButtonsGroupBox.Controls.Add(Me.Label4)
        Me.TestingButtonsGroupBox.Controls.Add(Me.btnDestroy)
        Me.TestingButtonsGroupBox.Controls.Add(Me.btnRemove)
        Me.TestingButtonsGroupBox.Controls.Add(Me.btnDisableInService)
        Me.TestingButtonsGroupBox.Location = New System.Drawing.Point(15, 381)
        Me.TestingButtonsGroupBox.Name = "TestingButtonsGroupBox"
        Me.TestingButtonsGroupBox.Size = New System.Drawing.Size(379, 112)
        Me.TestingButtonsGroupBox.TabIndex = 38
        Me.TestingButtonsGroupBox.TabStop = False
        Me.TestingButtonsGroupBox.Text = "Testing Buttons"
        Me.TestingButtonsGroupBox.Visible = False
        '
        'btnEnable
        '
        Me.btnEnable.Location = New System.Drawing.Point(259, 50)
        Me.btnEnable.Name = "btnEnable"
        Me.btnEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEnable.Size = New System.Drawing.Size(114, 26)
        Me.btnEnable.TabIndex = 42
        Me.btnEnable.Text = "Enable"
        Me.btnEnable.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(209, 39)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "When to use Pause Module, use Destroy License in2 the testing section to determine" & _
                            " what happens."
        '
        'btnDestroy
        '
        Me.btnDestroy.Location = New System.Drawing.Point(259, 18)
        Me.btnDestroy.Name = "btnDestroy"
        Me.btnDestroy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDestroy.Size = New System.Drawing.Size(114, 26)
        Me.btnDestroy.TabIndex = 40
        Me.btnDestroy.Text = "Destroy License"
        Me.btnDestroy.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(263, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "PASTE"
        '
        'frmLicenseUtilities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 399)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TestingButtonsGroupBox)
        Me.Controls.Add(Me.ManualTransferGroupBox)
        Me.Controls.Add(Me.lblWorking)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblLicenseActivated)
        Me.Controls.Add(Me.lblLicenseTransfered)
        Me.Controls.Add(Me.lblCoSerialNumber)
        Me.Controls.Add(Me.txtLicenseSerialNumber)
        Me.Controls.Add(Me.labelText3)
        Me.Controls.Add(Me.labelText2)
        Me.Controls.Add(Me.CompanyActKeyLabel)
        Me.Controls.Add(Me.ActivateLicenseButton)
        Me.Controls.Add(Me.DeactivateLicenseButton)
        Me.Name = "frmLicenseUtilities"
        Me.Text = "OblaTia License Utilities"
        Me.ManualTransferGroupBox.ResumeLayout(False)
        Me.ManualTransferGroupBox.PerformLayout()
        Me.TestingButtonsGroupBox.ResumeLayout(False)
        Me.TestingButtonsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DeactivateLicenseButton As System.Windows.Forms.Button
    Friend WithEvents ActivateLicenseButton As System.Windows.Forms.Button
    Private WithEvents labelText2 As System.Windows.Forms.Label
    Private WithEvents labelText3 As System.Windows.Forms.Label
    Private WithEvents lblWorking As System.Windows.Forms.Label
    Private WithEvents lblLicenseActivated As System.Windows.Forms.Label
    Private WithEvents lblLicenseTransfered As System.Windows.Forms.Label
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents lblCoSerialNumber As System.Windows.Forms.Label
    Private WithEvents txtLicenseSerialNumber As System.Windows.Forms.TextBox
    Private WithEvents btnRemove As System.Windows.Forms.Button
    Private WithEvents btnLocalTransferDeactivate As System.Windows.Forms.Button
    Friend WithEvents ManualTransferGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeactivationCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MachineCodeTextBox As System.Windows.Forms.TextBox
    Private WithEvents btnDisableInService As System.Windows.Forms.Button
    Friend WithEvents TestingButtonsGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnDestroy As System.Windows.Forms.Button
    Friend WithEvents CompanyActKeyLabel As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents btnEnable As System.Windows.Forms.Button

End Class
End Namespace

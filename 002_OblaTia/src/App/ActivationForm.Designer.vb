Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ActivationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    Private panel1 As System.Windows.Forms.Panel
    Private btnActivate As System.Windows.Forms.Button
    Private btnHomeHelp As System.Windows.Forms.Button
    Friend ContinueButton As System.Windows.Forms.Button
    Private lblRegTitle As System.Windows.Forms.Label
    Private lblRegDesc As System.Windows.Forms.Label
    Private lblSubTitle As System.Windows.Forms.Label
    Private lblTitle As System.Windows.Forms.Label
    Private p1 As System.Windows.Forms.Panel
    Private p2 As System.Windows.Forms.Panel
    Private btnLoad As System.Windows.Forms.Button
    Private btnPaste As System.Windows.Forms.Button
    Private btnBrowse As System.Windows.Forms.Button
    Private txtData As System.Windows.Forms.TextBox
    Private lblInstruct As System.Windows.Forms.Label
    Private btnSelect As System.Windows.Forms.Button
    Private lblReq As System.Windows.Forms.Label
    Private p5 As System.Windows.Forms.Panel
    Private label11 As System.Windows.Forms.Label
    Private lblActivate As System.Windows.Forms.Label
    Friend CloseButton As System.Windows.Forms.Button
    Private Label1 As System.Windows.Forms.Label
    Private Button1 As System.Windows.Forms.Button
    Private btnHelp As System.Windows.Forms.Button
    Private p6 As System.Windows.Forms.Panel
    Private lblID As System.Windows.Forms.Label
    Private btnAct As System.Windows.Forms.Button
    Private btnCopy As System.Windows.Forms.Button
    Private txtName As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panel1 = New System.Windows.Forms.Panel
        Me.btnActivate = New System.Windows.Forms.Button
        Me.btnHomeHelp = New System.Windows.Forms.Button
        Me.ContinueButton = New System.Windows.Forms.Button
        Me.lblRegTitle = New System.Windows.Forms.Label
        Me.lblRegDesc = New System.Windows.Forms.Label
        Me.lblSubTitle = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.p1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.p2 = New System.Windows.Forms.Panel
        Me.btnHelp = New System.Windows.Forms.Button
        Me.lblReq = New System.Windows.Forms.Label
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnPaste = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtData = New System.Windows.Forms.TextBox
        Me.lblInstruct = New System.Windows.Forms.Label
        Me.p5 = New System.Windows.Forms.Panel
        Me.CloseButton = New System.Windows.Forms.Button
        Me.label11 = New System.Windows.Forms.Label
        Me.lblActivate = New System.Windows.Forms.Label
        Me.p6 = New System.Windows.Forms.Panel
        Me.btnAct = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.p1.SuspendLayout()
        Me.p2.SuspendLayout()
        Me.p5.SuspendLayout()
        Me.p6.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(196, 466)
        Me.panel1.TabIndex = 3
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(19, 178)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(150, 29)
        Me.btnActivate.TabIndex = 1
        Me.btnActivate.Text = "&Import Events"
        AddHandler Me.btnActivate.Click, AddressOf Me.btnActivate_Click
        '
        'btnHomeHelp
        '
        Me.btnHomeHelp.Location = New System.Drawing.Point(19, 265)
        Me.btnHomeHelp.Name = "btnHomeHelp"
        Me.btnHomeHelp.Size = New System.Drawing.Size(150, 29)
        Me.btnHomeHelp.TabIndex = 2
        Me.btnHomeHelp.Text = "General User Guide..."
        AddHandler Me.btnHomeHelp.Click, AddressOf Me.btnHomeHelp_Click
        '
        'ContinueButton
        '
        Me.ContinueButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ContinueButton.Location = New System.Drawing.Point(19, 99)
        Me.ContinueButton.Name = "btnContinue"
        Me.ContinueButton.Size = New System.Drawing.Size(150, 29)
        Me.ContinueButton.TabIndex = 0
        Me.ContinueButton.Text = StringTable.B(55449)
        '
        'lblRegTitle
        '
        Me.lblRegTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegTitle.Location = New System.Drawing.Point(15, 10)
        Me.lblRegTitle.Name = "lblRegTitle"
        Me.lblRegTitle.Size = New System.Drawing.Size(414, 36)
        Me.lblRegTitle.TabIndex = 2
        Me.lblRegTitle.Text = "Not licensed to:"
        '
        'lblRegDesc
        '
        Me.lblRegDesc.Location = New System.Drawing.Point(15, 133)
        Me.lblRegDesc.Name = "lblRegDesc"
        Me.lblRegDesc.Size = New System.Drawing.Size(411, 39)
        Me.lblRegDesc.TabIndex = 4
        Me.lblRegDesc.Text = "Lorem ipsom dolor sit amet, consetetur sadipscing elitr, seddiam nonummy ..."
        Me.lblRegDesc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSubTitle
        '
        Me.lblSubTitle.Location = New System.Drawing.Point(15, 220)
        Me.lblSubTitle.Name = "lblSubTitle"
        Me.lblSubTitle.Size = New System.Drawing.Size(411, 42)
        Me.lblSubTitle.TabIndex = 4
        Me.lblSubTitle.Text = "Lorem ipsom dolor sit amet, consetetur sadipscing elitr, seddiam nonummy ..."
        Me.lblSubTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(15, 55)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(414, 41)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "XXXX"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'p1
        '
        Me.p1.Controls.Add(Me.lblRegTitle)
        Me.p1.Controls.Add(Me.lblTitle)
        Me.p1.Controls.Add(Me.btnActivate)
        Me.p1.Controls.Add(Me.Label1)
        Me.p1.Controls.Add(Me.lblSubTitle)
        Me.p1.Controls.Add(Me.Button1)
        Me.p1.Controls.Add(Me.btnHomeHelp)
        Me.p1.Controls.Add(Me.lblRegDesc)
        Me.p1.Controls.Add(Me.ContinueButton)
        Me.p1.Location = New System.Drawing.Point(230, 27)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(446, 390)
        Me.p1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 299)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(411, 42)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Lorem ipsom dolor sit amet, consetetur sadipscing elitr, seddiam nonummy ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(19, 344)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 29)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Register &NOW..."
        AddHandler Me.Button1.Click, AddressOf Me.Button1_Click
        '
        'p2
        '
        Me.p2.Controls.Add(Me.btnHelp)
        Me.p2.Controls.Add(Me.lblReq)
        Me.p2.Controls.Add(Me.btnSelect)
        Me.p2.Controls.Add(Me.btnLoad)
        Me.p2.Controls.Add(Me.btnPaste)
        Me.p2.Controls.Add(Me.btnBrowse)
        Me.p2.Controls.Add(Me.txtData)
        Me.p2.Controls.Add(Me.lblInstruct)
        Me.p2.Location = New System.Drawing.Point(203, 157)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(446, 389)
        Me.p2.TabIndex = 7
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(273, 196)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(158, 30)
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "Help && Instructions..."
        AddHandler Me.btnHelp.Click, AddressOf Me.btnHelp_Click
        '
        'lblReq
        '
        Me.lblReq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReq.ForeColor = System.Drawing.Color.Red
        Me.lblReq.Location = New System.Drawing.Point(12, 229)
        Me.lblReq.Name = "lblReq"
        Me.lblReq.Size = New System.Drawing.Size(423, 90)
        Me.lblReq.TabIndex = 10
        Me.lblReq.Text = "Activation Request"
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Location = New System.Drawing.Point(287, 350)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(148, 27)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = StringTable.B(56059)
        AddHandler Me.btnSelect.Click, AddressOf Me.btnSelect_Click
        '
        'btnLoad
        '
        Me.btnLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLoad.Location = New System.Drawing.Point(11, 197)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(149, 29)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "Load Defined Events"
        AddHandler Me.btnLoad.Click, AddressOf Me.btnLoad_Click
        '
        'btnPaste
        '
        Me.btnPaste.Location = New System.Drawing.Point(13, 40)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(156, 33)
        Me.btnPaste.TabIndex = 1
        Me.btnPaste.Text = "&Paste into box"
        AddHandler Me.btnPaste.Click, AddressOf Me.btnPaste_Click
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(175, 40)
        Me.btnBrowse.Name = StringTable.B(56204)
        Me.btnBrowse.Size = New System.Drawing.Size(132, 33)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.Text = StringTable.B(56235)
        AddHandler Me.btnBrowse.Click, AddressOf Me.btnBrowse_Click
        '
        'txtData
        '
        Me.txtData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtData.Location = New System.Drawing.Point(10, 79)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(421, 112)
        Me.txtData.TabIndex = 2
        '
        'lblInstruct
        '
        Me.lblInstruct.Location = New System.Drawing.Point(12, 8)
        Me.lblInstruct.Name = "lblInstruct"
        Me.lblInstruct.Size = New System.Drawing.Size(429, 29)
        Me.lblInstruct.TabIndex = 4
        Me.lblInstruct.Text = "Click the button below to load events that you would like to import. "
        '
        'p5
        '
        Me.p5.Controls.Add(Me.CloseButton)
        Me.p5.Controls.Add(Me.label11)
        Me.p5.Controls.Add(Me.lblActivate)
        Me.p5.Location = New System.Drawing.Point(214, 117)
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(464, 299)
        Me.p5.TabIndex = 8
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CloseButton.Location = New System.Drawing.Point(22, 50)
        Me.CloseButton.Name = "btnOkAct"
        Me.CloseButton.Size = New System.Drawing.Size(150, 29)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = StringTable.B(56376)
        AddHandler Me.CloseButton.Click, AddressOf Me.CloseButton_Click
        '
        'label11
        '
        Me.label11.Location = New System.Drawing.Point(19, 90)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(409, 190)
        Me.label11.TabIndex = 4
        Me.label11.Text = StringTable.B(56430)
        '
        'lblActivate
        '
        Me.lblActivate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivate.Location = New System.Drawing.Point(19, 11)
        Me.lblActivate.Name = "lblActivate"
        Me.lblActivate.Size = New System.Drawing.Size(411, 36)
        Me.lblActivate.TabIndex = 3
        Me.lblActivate.Text = "Not licensed to:"
        Me.lblActivate.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'p6
        '
        Me.p6.Controls.Add(Me.btnAct)
        Me.p6.Controls.Add(Me.btnCopy)
        Me.p6.Controls.Add(Me.txtName)
        Me.p6.Controls.Add(Me.lblID)
        Me.p6.Location = New System.Drawing.Point(295, 10)
        Me.p6.Name = "p6"
        Me.p6.Size = New System.Drawing.Size(448, 379)
        Me.p6.TabIndex = 9
        '
        'btnAct
        '
        Me.btnAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAct.Location = New System.Drawing.Point(289, 341)
        Me.btnAct.Name = "btnAct"
        Me.btnAct.Size = New System.Drawing.Size(148, 27)
        Me.btnAct.TabIndex = 6
        Me.btnAct.Text = StringTable.B(56059)
        AddHandler Me.btnAct.Click, AddressOf Me.btnAct_Click
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(8, 97)
        Me.btnCopy.Name = "lblName"
        Me.btnCopy.Size = New System.Drawing.Size(160, 28)
        Me.btnCopy.TabIndex = 2
        Me.btnCopy.Text = "Copy Activation Details"
        AddHandler Me.btnCopy.Click, AddressOf Me.btnCopy_Click
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(7, 73)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(428, 21)
        Me.txtName.TabIndex = 1
        '
        'lblID
        '
        Me.lblID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblID.Location = New System.Drawing.Point(6, 15)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(431, 51)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "To activate the product, copy the details and then register the product online fr" & _
            "om the website."
        '
        'ActivationForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(834, 466)
        Me.Controls.Add(Me.p6)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.p5)
        Me.Controls.Add(Me.panel1)
        Me.Font = New System.Drawing.Font(StringTable.B(56976), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivationForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Events"
        Me.TopMost = True
        AddHandler Me.Load, AddressOf Me.ActivationForm_Load
        AddHandler Me.Closing, AddressOf Me.ActivationForm_Closing
        Me.p1.ResumeLayout(False)
        Me.p2.ResumeLayout(False)
        Me.p2.PerformLayout()
        Me.p5.ResumeLayout(False)
        Me.p6.ResumeLayout(False)
        Me.p6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

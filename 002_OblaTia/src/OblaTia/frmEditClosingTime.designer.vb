Option Compare Text

Namespace OblaTia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditClosingTime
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
        Me.components = New System.ComponentModel.Container()
        Me._nudTimeDelta = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._btnOK = New System.Windows.Forms.Button()
        Me._btnCancel = New System.Windows.Forms.Button()
        Me._btnTimeSpeedDown = New System.Windows.Forms.Button()
        Me._btnTimeSpeedUp = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me._nudTimeDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_nudTimeDelta
        '
        Me._nudTimeDelta.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me._nudTimeDelta.Location = New System.Drawing.Point(142, 25)
        Me._nudTimeDelta.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me._nudTimeDelta.Name = "nudTimeDelta"
        Me._nudTimeDelta.Size = New System.Drawing.Size(74, 20)
        Me._nudTimeDelta.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me._nudTimeDelta, "NumericUpDown - Änderung der Zeitdifferenz")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zeit-Verschiebung:"
        '
        '_btnOK
        '
        Me._btnOK.Location = New System.Drawing.Point(223, 51)
        Me._btnOK.Name = "btnOK"
        Me._btnOK.Size = New System.Drawing.Size(75, 23)
        Me._btnOK.TabIndex = 2
        Me._btnOK.Text = "OK"
        Me._btnOK.UseVisualStyleBackColor = True
        '
        '_btnCancel
        '
        Me._btnCancel.Location = New System.Drawing.Point(142, 51)
        Me._btnCancel.Name = "btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(75, 23)
        Me._btnCancel.TabIndex = 3
        Me._btnCancel.Text = "Abbrechen"
        Me._btnCancel.UseVisualStyleBackColor = True
        '
        '_btnTimeSpeedDown
        '
        Me._btnTimeSpeedDown.BackColor = System.Drawing.Color.Transparent
        Me._btnTimeSpeedDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._btnTimeSpeedDown.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me._btnTimeSpeedDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Blue
        Me._btnTimeSpeedDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnTimeSpeedDown.Image = My.Resources.Resources.arrow_Down_16x16
        Me._btnTimeSpeedDown.Location = New System.Drawing.Point(219, 34)
        Me._btnTimeSpeedDown.Margin = New System.Windows.Forms.Padding(0)
        Me._btnTimeSpeedDown.Name = "btnTimeSpeedDown"
        Me._btnTimeSpeedDown.Size = New System.Drawing.Size(18, 10)
        Me._btnTimeSpeedDown.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me._btnTimeSpeedDown, "Zeitänderungsrate verkleinern")
        Me._btnTimeSpeedDown.UseVisualStyleBackColor = False
        '
        '_btnTimeSpeedUp
        '
        Me._btnTimeSpeedUp.BackColor = System.Drawing.Color.Transparent
        Me._btnTimeSpeedUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._btnTimeSpeedUp.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me._btnTimeSpeedUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Blue
        Me._btnTimeSpeedUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnTimeSpeedUp.Image = My.Resources.Resources.arrow_up_16x16
        Me._btnTimeSpeedUp.Location = New System.Drawing.Point(219, 25)
        Me._btnTimeSpeedUp.Margin = New System.Windows.Forms.Padding(0)
        Me._btnTimeSpeedUp.Name = "btnTimeSpeedUp"
        Me._btnTimeSpeedUp.Size = New System.Drawing.Size(18, 10)
        Me._btnTimeSpeedUp.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me._btnTimeSpeedUp, "Zeitänderungsrate vergrößern")
        Me._btnTimeSpeedUp.UseMnemonic = False
        Me._btnTimeSpeedUp.UseVisualStyleBackColor = False
        '
        'frmEditClosingTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(310, 80)
        Me.Controls.Add(Me._btnTimeSpeedDown)
        Me.Controls.Add(Me._btnTimeSpeedUp)
        Me.Controls.Add(Me._btnCancel)
        Me.Controls.Add(Me._btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._nudTimeDelta)
        Me.Name = "frmEditClosingTime"
        Me.Text = "Manuelle Zeitkorrektur"
        CType(Me._nudTimeDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _nudTimeDelta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _btnOK As System.Windows.Forms.Button
    Friend WithEvents _btnCancel As System.Windows.Forms.Button
    Friend WithEvents _btnTimeSpeedDown As System.Windows.Forms.Button
    Friend WithEvents _btnTimeSpeedUp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace

Namespace OblaTia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLookupMessages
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLookupMessages))
        Me.LookupList = New System.Windows.Forms.ListBox
        Me.MessageBodyBox = New System.Windows.Forms.TextBox
        Me.AddButton = New System.Windows.Forms.Button
        Me.UpdateButton = New System.Windows.Forms.Button
        Me.UseButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.SubjectBox = New System.Windows.Forms.TextBox
        Me.LookupValueBox = New System.Windows.Forms.TextBox
        Me.FormulaTestButton = New System.Windows.Forms.Button
        Me.TestFirmFileBox = New System.Windows.Forms.TextBox
        Me.TestFirmFileLabelProperty = New System.Windows.Forms.Label
        Me.IdBox = New System.Windows.Forms.TextBox
        Me.MoveUpButton = New System.Windows.Forms.Button
        Me.MoveDownButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SubjectLabel = New System.Windows.Forms.Label
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.LookupLabel = New System.Windows.Forms.Label
        Me.ListHintLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LookupList
        '
        Me.LookupList.FormattingEnabled = True
        Me.LookupList.Location = New System.Drawing.Point(107, 26)
        Me.LookupList.Name = "lbLookupValue"
        Me.LookupList.Size = New System.Drawing.Size(120, 147)
        Me.LookupList.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.LookupList, "A series of sentences for the Message or program will pick one of these at random" & _
                "  and insert it into the message")
        '
        'MessageBodyBox
        '
        Me.MessageBodyBox.Location = New System.Drawing.Point(281, 39)
        Me.MessageBodyBox.Multiline = True
        Me.MessageBodyBox.Name = "txtMessage"
        Me.MessageBodyBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageBodyBox.Size = New System.Drawing.Size(363, 147)
        Me.MessageBodyBox.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.MessageBodyBox, "Enter the MailMerge Text here, later you will have the option of selected a mail " & _
                "merge document created from this text")
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(12, 192)
        Me.AddButton.Name = "btnAddEntry"
        Me.AddButton.Size = New System.Drawing.Size(89, 20)
        Me.AddButton.TabIndex = 12
        Me.AddButton.Text = "Add New"
        Me.ToolTip.SetToolTip(Me.AddButton, "Once you enter the SearchValue, MessageSubject & MailMerge Text click this to sav" & _
                "e it to your list.")
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(12, 140)
        Me.UpdateButton.Name = "btnUpdateEntry"
        Me.UpdateButton.Size = New System.Drawing.Size(89, 20)
        Me.UpdateButton.TabIndex = 10
        Me.UpdateButton.Text = "Update Selected"
        Me.ToolTip.SetToolTip(Me.UpdateButton, "Save the current date to the selected item")
        Me.UpdateButton.UseVisualStyleBackColor = True
        '
        'UseButton
        '
        Me.UseButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UseButton.Location = New System.Drawing.Point(12, 114)
        Me.UseButton.Name = "btnUseEntry"
        Me.UseButton.Size = New System.Drawing.Size(89, 20)
        Me.UseButton.TabIndex = 9
        Me.UseButton.Text = "Use Selected"
        Me.ToolTip.SetToolTip(Me.UseButton, "Selects The Current Entry That is Higlighted")
        Me.UseButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(12, 166)
        Me.DeleteButton.Name = "btnDeleteEntry"
        Me.DeleteButton.Size = New System.Drawing.Size(89, 20)
        Me.DeleteButton.TabIndex = 11
        Me.DeleteButton.Text = "Delete Selected"
        Me.ToolTip.SetToolTip(Me.DeleteButton, "Delete the current Entry")
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'SubjectBox
        '
        Me.SubjectBox.Location = New System.Drawing.Point(281, 13)
        Me.SubjectBox.Name = "txtSubject"
        Me.SubjectBox.Size = New System.Drawing.Size(363, 20)
        Me.SubjectBox.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.SubjectBox, "Current Message's Subject.  THis field is referred to as the MS Outlook Subject " & _
                "when sent by scheduled messages or as the Email Sent on Activity subject on Emai" & _
                "l Notifications.")
        '
        'LookupValueBox
        '
        Me.LookupValueBox.Location = New System.Drawing.Point(107, 193)
        Me.LookupValueBox.Name = "txtLookupValue"
        Me.LookupValueBox.Size = New System.Drawing.Size(120, 20)
        Me.LookupValueBox.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.LookupValueBox, "Used To Lookup one of the values in the list at left to be used to fill in the Em" & _
                "ail Message, and Subject into your Notes")
        '
        'FormulaTestButton
        '
        Me.FormulaTestButton.Location = New System.Drawing.Point(489, 196)
        Me.FormulaTestButton.Name = "btnFormulaTest"
        Me.FormulaTestButton.Size = New System.Drawing.Size(89, 20)
        Me.FormulaTestButton.TabIndex = 5
        Me.FormulaTestButton.Text = "Test"
        Me.FormulaTestButton.UseVisualStyleBackColor = True
        '
        'TestFirmFileBox
        '
        Me.TestFirmFileBox.Location = New System.Drawing.Point(373, 193)
        Me.TestFirmFileBox.Name = "txtTestFirmFile"
        Me.TestFirmFileBox.Size = New System.Drawing.Size(110, 20)
        Me.TestFirmFileBox.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.TestFirmFileBox, "Enter in a Client's firm file, that you want to test your field functions on")
        '
        'TestFirmFileLabelProperty
        '
        Me.TestFirmFileLabelProperty.AutoSize = True
        Me.TestFirmFileLabelProperty.Location = New System.Drawing.Point(249, 196)
        Me.TestFirmFileLabelProperty.Name = "Label1"
        Me.TestFirmFileLabelProperty.Size = New System.Drawing.Size(122, 13)
        Me.TestFirmFileLabelProperty.TabIndex = 11
        Me.TestFirmFileLabelProperty.Text = "Test Firm on firm file #"
        '
        'IdBox
        '
        Me.IdBox.Location = New System.Drawing.Point(12, 12)
        Me.IdBox.Name = "txtID"
        Me.IdBox.Size = New System.Drawing.Size(23, 20)
        Me.IdBox.TabIndex = 12
        Me.IdBox.Visible = False
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Location = New System.Drawing.Point(12, 39)
        Me.MoveUpButton.Name = "btnMoveUp"
        Me.MoveUpButton.Size = New System.Drawing.Size(89, 20)
        Me.MoveUpButton.TabIndex = 7
        Me.MoveUpButton.Text = "Move Up"
        Me.ToolTip.SetToolTip(Me.MoveUpButton, "Moves the Selected item up 1")
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'MoveDownButton
        '
        Me.MoveDownButton.Location = New System.Drawing.Point(12, 65)
        Me.MoveDownButton.Name = "btnMoveDown"
        Me.MoveDownButton.Size = New System.Drawing.Size(89, 20)
        Me.MoveDownButton.TabIndex = 8
        Me.MoveDownButton.Text = "Move Down"
        Me.ToolTip.SetToolTip(Me.MoveDownButton, "Moves the Selected Item down 1")
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(584, 196)
        Me.CloseButton.Name = "btnClose"
        Me.CloseButton.Size = New System.Drawing.Size(60, 20)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'SubjectLabel
        '
        Me.SubjectLabel.AutoSize = True
        Me.SubjectLabel.Location = New System.Drawing.Point(232, 18)
        Me.SubjectLabel.Name = "Label2"
        Me.SubjectLabel.Size = New System.Drawing.Size(43, 13)
        Me.SubjectLabel.TabIndex = 13
        Me.SubjectLabel.Text = "Subject"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(231, 40)
        Me.MessageLabel.Name = "Label3"
        Me.MessageLabel.Size = New System.Drawing.Size(50, 13)
        Me.MessageLabel.TabIndex = 14
        Me.MessageLabel.Text = "Message"
        '
        'LookupLabel
        '
        Me.LookupLabel.AutoSize = True
        Me.LookupLabel.Location = New System.Drawing.Point(106, 9)
        Me.LookupLabel.Name = "Label4"
        Me.LookupLabel.Size = New System.Drawing.Size(69, 13)
        Me.LookupLabel.TabIndex = 15
        Me.LookupLabel.Text = "Lookup Value"
        '
        'ListHintLabel
        '
        Me.ListHintLabel.AutoSize = True
        Me.ListHintLabel.Location = New System.Drawing.Point(107, 177)
        Me.ListHintLabel.Name = "Label5"
        Me.ListHintLabel.Size = New System.Drawing.Size(91, 13)
        Me.ListHintLabel.TabIndex = 16
        Me.ListHintLabel.Text = "Text To Be Found"
        '
        'frmLookupMessages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 225)
        Me.Controls.Add(Me.ListHintLabel)
        Me.Controls.Add(Me.LookupLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.SubjectLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MoveUpButton)
        Me.Controls.Add(Me.MoveDownButton)
        Me.Controls.Add(Me.IdBox)
        Me.Controls.Add(Me.TestFirmFileLabelProperty)
        Me.Controls.Add(Me.TestFirmFileBox)
        Me.Controls.Add(Me.FormulaTestButton)
        Me.Controls.Add(Me.LookupValueBox)
        Me.Controls.Add(Me.SubjectBox)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.UseButton)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.MessageBodyBox)
        Me.Controls.Add(Me.LookupList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLookupMessages"
        Me.Text = "Edit Lookup Messages"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LookupList As System.Windows.Forms.ListBox
    Friend WithEvents MessageBodyBox As System.Windows.Forms.TextBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents UseButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents SubjectBox As System.Windows.Forms.TextBox
    Friend WithEvents LookupValueBox As System.Windows.Forms.TextBox
    Friend WithEvents FormulaTestButton As System.Windows.Forms.Button
    Friend WithEvents TestFirmFileBox As System.Windows.Forms.TextBox
    Friend WithEvents TestFirmFileLabelProperty As System.Windows.Forms.Label
    Friend WithEvents IdBox As System.Windows.Forms.TextBox
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents MoveDownButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SubjectLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents LookupLabel As System.Windows.Forms.Label
    Friend WithEvents ListHintLabel As System.Windows.Forms.Label
End Class
End Namespace

Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class UsageBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Private description As System.Windows.Forms.Label
    Private progress As System.Windows.Forms.ProgressBar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.description = New System.Windows.Forms.Label
        Me.progress = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'description
        '
        Me.description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.description.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.description.Location = New System.Drawing.Point(9, 10)
        Me.description.Name = "description"
        Me.description.Size = New System.Drawing.Size(179, 34)
        Me.description.TabIndex = 0
        Me.description.Text = "Sample Next <Event>"
        Me.description.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'progress
        '
        Me.progress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progress.Location = New System.Drawing.Point(9, 45)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(179, 20)
        Me.progress.TabIndex = 1
        '
        'UsageBar
        '
        Me.Controls.Add(Me.progress)
        Me.Controls.Add(Me.description)
        Me.Name = "UsageBar"
        Me.Size = New System.Drawing.Size(201, 78)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

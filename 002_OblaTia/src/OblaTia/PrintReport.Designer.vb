Namespace OblaTia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintReport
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
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintReport))
        Me.ReportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewerControl = New Microsoft.Reporting.WinForms.ReportViewer
        Me.StartPicker = New System.Windows.Forms.DateTimePicker
        Me.EndPicker = New System.Windows.Forms.DateTimePicker
        Me.StartLabel = New System.Windows.Forms.Label
        Me.EndLabel = New System.Windows.Forms.Label
        Me.ViewerPanel = New System.Windows.Forms.Panel
        CType(Me.ReportBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ViewerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReportViewerControl
        '
        Me.ReportViewerControl.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource2.Name = "ds"
        ReportDataSource2.Value = Me.ReportBindingSource
        Me.ReportViewerControl.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewerControl.LocalReport.ReportEmbeddedResource = "OblaTia.PrintRep.rdlc"
        Me.ReportViewerControl.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewerControl.Name = "ReportViewer1"
        Me.ReportViewerControl.ShowBackButton = False
        Me.ReportViewerControl.ShowDocumentMapButton = False
        Me.ReportViewerControl.ShowRefreshButton = False
        Me.ReportViewerControl.Size = New System.Drawing.Size(744, 770)
        Me.ReportViewerControl.TabIndex = 0
        '
        'StartPicker
        '
        Me.StartPicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.StartPicker.Location = New System.Drawing.Point(161, 9)
        Me.StartPicker.Name = "dtpStart"
        Me.StartPicker.Size = New System.Drawing.Size(111, 20)
        Me.StartPicker.TabIndex = 1
        '
        'EndPicker
        '
        Me.EndPicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EndPicker.Location = New System.Drawing.Point(328, 9)
        Me.EndPicker.Name = "dtpEnd"
        Me.EndPicker.Size = New System.Drawing.Size(111, 20)
        Me.EndPicker.TabIndex = 2
        '
        'StartLabel
        '
        Me.StartLabel.AutoSize = True
        Me.StartLabel.Location = New System.Drawing.Point(66, 11)
        Me.StartLabel.Name = "Label1"
        Me.StartLabel.Size = New System.Drawing.Size(95, 13)
        Me.StartLabel.TabIndex = 3
        Me.StartLabel.Text = "Print from date :"
        '
        'EndLabel
        '
        Me.EndLabel.AutoSize = True
        Me.EndLabel.Location = New System.Drawing.Point(278, 12)
        Me.EndLabel.Name = "Label2"
        Me.EndLabel.Size = New System.Drawing.Size(50, 13)
        Me.EndLabel.TabIndex = 4
        Me.EndLabel.Text = "Until Date"
        '
        'ViewerPanel
        '
        Me.ViewerPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewerPanel.Controls.Add(Me.ReportViewerControl)
        Me.ViewerPanel.Location = New System.Drawing.Point(0, 37)
        Me.ViewerPanel.Name = "Panel1"
        Me.ViewerPanel.Size = New System.Drawing.Size(744, 770)
        Me.ViewerPanel.TabIndex = 7
        '
        'PrintReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 808)
        Me.Controls.Add(Me.ViewerPanel)
        Me.Controls.Add(Me.EndLabel)
        Me.Controls.Add(Me.StartLabel)
        Me.Controls.Add(Me.EndPicker)
        Me.Controls.Add(Me.StartPicker)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(20, 20)
        Me.Name = "PrintReport"
        Me.Text = "Print Report"
        CType(Me.ReportBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ViewerPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewerControl As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ReportBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents StartPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents EndLabel As System.Windows.Forms.Label
    Friend WithEvents ViewerPanel As System.Windows.Forms.Panel
End Class
End Namespace

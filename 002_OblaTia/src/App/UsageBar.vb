' A label paired with a progress bar. The three-argument constructor clamps the value into the
' range 0 to max before assigning it.
Namespace App
Partial Class UsageBar
    Inherits System.Windows.Forms.UserControl
#Region "Constructors"
    Friend Sub New()
        ' Initialize control
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal desc As String, ByVal cur As Integer, ByVal max As Integer)


        ' Initialize control
        Me.New()


        ' ProgressBar throws when Value is outside Minimum to Maximum. For example, cur 11 with
        ' max 10 becomes a full bar.
        If cur > max Then cur = max
        If cur < 0 Then cur = 0

        ' Set description and values
        Me.description.Text = desc
        Me.progress.Minimum = 0
        Me.progress.Maximum = max
        Me.progress.Value = cur
    End Sub
#End Region
End Class
End Namespace

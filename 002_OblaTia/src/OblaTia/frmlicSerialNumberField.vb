' Modal dialog for viewing and editing a serial number. On load the caller's SerialNumber is
' copied into the text box. OK writes the edited text back and returns OK, while Cancel returns
' Cancel and leaves SerialNumber unchanged.
Namespace OblaTia
Public Class frmlicSerialNumberField
    Private mySerialNumber As String
    Public Property SerialNumber() As String
        Get
            Return mySerialNumber
        End Get
        Set(ByVal Value As String)
            mySerialNumber = Value
        End Set
    End Property

    Private Sub frmlicSerialNumberField_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Initialize()
    End Sub

    Private Sub Initialize()
        ' Runs from the Load handler, so SerialNumber must be set before the form is shown.
        TextBox1.Text = SerialNumber
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        SerialNumber = TextBox1.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
End Namespace

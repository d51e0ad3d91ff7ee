' Modal dialog that collects one text value. OK copies the text box into CreditCard and closes
' with DialogResult OK; Cancel closes with Cancel and leaves CreditCard unchanged. Initialize runs
' on load but sets nothing, so the box starts with whatever text the designer gave it.
Imports System.Windows.Forms

Namespace OblaTia
Public Class frmlicEnterCreditCard
    Private myCreditCard As String
    Property CreditCard() As String
        Get
            Return myCreditCard
        End Get
        Set(ByVal Value As String)
            myCreditCard = Value
        End Set
    End Property

    Private Sub frmlicEnterCreditCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Initialize()
    End Sub

    Private Sub Initialize()

    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        CreditCard = TextBox1.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
End Namespace

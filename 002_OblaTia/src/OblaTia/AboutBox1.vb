Option Compare Text

Imports System.IO

Imports System.Reflection

Imports App

Namespace OblaTia
Partial Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Window title falls back to the assembly name without its extension when no title is set, so
    ''' the caption is never left empty.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim eTitle As String
        ' Set the title of the form.
        If My.Application.Info.Title <> "" Then
            eTitle = My.Application.Info.Title
        Else
            eTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.SetDesktopLocation(0, 0)

        Me.Text = String.Format(StringTable.B(13391), eTitle)

        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format(StringTable.B(13410), My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Closing here also covers the dialog being shown modelessly.
        Me.Close()
    End Sub

End Class
End Namespace

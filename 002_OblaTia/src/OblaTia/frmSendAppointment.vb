Imports System.Net.Mail
Imports System.Windows.Forms.Calendar

Namespace OblaTia
''' <summary>
''' Sends a closing from the calendar as an e-mail, or as an appointment (with its iCalendar part),
''' through ReportMailer with the user's SMTP settings and a template picked from the messages.
''' </summary>
Public Class frmSendAppointment
    Inherits Form
    Friend WithEvents FromAddressBox As New TextBox With {.Location = New Point(90, 12), .Width = 260}
    Friend WithEvents FromNameBox As New TextBox With {.Location = New Point(90, 40), .Width = 260}
    Friend WithEvents ToAddressBox As New TextBox With {.Location = New Point(90, 68), .Width = 260}
    Friend WithEvents TemplateBox As New TextBox With {.Location = New Point(90, 96), .Width = 226, .ReadOnly = True}
    Friend WithEvents TemplateButton As New Button With {.Location = New Point(322, 95), .Width = 28, .Text = "..."}
    Friend WithEvents SendAsEmailCheckBox As New CheckBox With {.Location = New Point(90, 124), .AutoSize = True, .Text = "Send as e-mail"}
    Friend WithEvents SendButton As New Button With {.Location = New Point(275, 150), .Text = "Send"}
    Public MyCompanySettings As CompanySetup
    Public MyUserSettings As UserSetup
    Public item As CalendarItem
    ''' <summary>The template's subject and message; without one the item's text is both.</summary>
    Public Template As New OblaTia.MyMessages

    Public Sub New()
        ClientSize = New Size(362, 185)
        FormBorderStyle = FormBorderStyle.FixedDialog
        For Each caption As String() In {New String() {"From", "15"}, New String() {"Name", "43"}, New String() {"To", "71"}, New String() {"Template", "99"}}
            Controls.Add(New Label With {.Text = caption(0), .Location = New Point(12, CInt(caption(1))), .AutoSize = True})
        Next
        Controls.AddRange(New Control() {FromAddressBox, FromNameBox, ToAddressBox, TemplateBox, TemplateButton, SendAsEmailCheckBox, SendButton})
    End Sub

    Private Sub OnLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The closing's contacts with an e-mail address are the recipients.
        Dim data As OblaTia.MySoftProData = TryCast(item.Tag, OblaTia.MySoftProData)
        If data IsNot Nothing AndAlso data.Entities IsNot Nothing Then
            ToAddressBox.Text = String.Join("; ", data.Entities.Cast(Of aEntity)().Select(Function(x) x.EntEmail).Where(Function(x) x > ""))
        End If
    End Sub

    Private Sub OnPickTemplate(ByVal sender As Object, ByVal e As EventArgs) Handles TemplateButton.Click
        Using lookup As New frmLookupMessages
            lookup.mylocation = Location
            lookup.Calendaritem = item
            If lookup.ShowDialog(Me) = DialogResult.OK Then
                Template = lookup.NewItem
                TemplateBox.Text = Template.LookupValue
            End If
        End Using
    End Sub

    Private Sub OnSend(ByVal sender As Object, ByVal e As EventArgs) Handles SendButton.Click
        BuildMail().Send()
        Close()
    End Sub

    ''' <summary>The message for the item: the template filled from the closing's data.</summary>
    Friend Function BuildMail() As App.ReportMailer
        Dim data As OblaTia.MySoftProData = TryCast(item.Tag, OblaTia.MySoftProData)
        Dim subject As String = If(Template.EmailSubject > "", Template.EmailSubject, item.Text)
        Dim body As String = If(Template.EmailMessage > "", Template.EmailMessage, item.Text)
        If data IsNot Nothing Then
            subject = App.SetupHelper.EvaluateEmbeddedExpression(App.SetupHelper.FillTemplate(subject, data))
            body = App.SetupHelper.EvaluateEmbeddedExpression(App.SetupHelper.FillTemplate(body, data))
        End If
        Dim smtp As EmailSetup = MyUserSettings.EmailSetupUser
        Dim mail As New App.ReportMailer With {
            .SenderAddress = New MailAddress(FromAddressBox.Text, FromNameBox.Text),
            .ToAddresses = ToAddressBox.Text.Split(";"c).Where(Function(x) x.Trim() > "").Select(Function(x) New MailAddress(x.Trim())).ToList(),
            .Subject = subject, .Body = body,
            .SmtpHost = smtp.SmtpServer, .SmtpPort = smtp.SmtpPort, .EnableSsl = CStr(smtp.SmtpIsSSL),
            .UserName = smtp.SmtpUser, .Password = smtp.SmtpPassword,
            .SaveCopyToFile = Not SendAsEmailCheckBox.Checked,
            .SubmittedAt = item.StartDate, .ScheduledAt = item.EndDate,
            .ReportId = If(data Is Nothing, "", data.FirmFile)}
        Return mail
    End Function
End Class
End Namespace

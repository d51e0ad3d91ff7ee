Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports OblaTia.OblaTia
Imports Xunit

Public Class DialogTests
    ''' <summary>The main window with a closing selected on its calendar.</summary>
    Private Shared Function WindowWithSelectedClosing(ByRef closing As MySoftProData) As frmOblaTia
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        closing = NewClosing(main)
        main.PlaceItems()
        Raise(main.MainCalendar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 120, 0))
        Return main
    End Function

    Private Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    <Fact>
    Public Sub SendCommandsDeliverTheClosingAsMailAndAsAppointment()
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim mailDir As String = NewFolder()
        Dim sink As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Path.GetDirectoryName(GetType(DialogTests).Assembly.Location), "SmtpSink.exe") & """ " & port & " """ & mailDir & """") With {.UseShellExecute = False})
        Try
            Dim closing As MySoftProData = Nothing
            Dim main As frmOblaTia = WindowWithSelectedClosing(closing)
            closing.Entities = New Global.OblaTia.aEntityCollection
            closing.Entities.Add(New Global.OblaTia.aEntity With {.EntEmail = "bea@example.com"})
            main.MyUserSettings.EmailSetupUser.SmtpServer = "127.0.0.1"
            main.MyUserSettings.EmailSetupUser.SmtpPort = CStr(port)
            main.SmtpFromAddressBox.Text = "office@example.com"
            main.SmtpFromNameBox.Text = "Title Office"
            Threading.Thread.Sleep(1500)

            main.SendEmailMenuItem.PerformClick()
            Dim mail As Global.OblaTia.frmSendAppointment = OpenForm(Of Global.OblaTia.frmSendAppointment)()
            Assert.True(mail.SendAsEmailCheckBox.Checked)
            Assert.Equal("bea@example.com", mail.ToAddressBox.Text)
            Raise(mail.SendButton, "OnClick", EventArgs.Empty)

            main.SendAppointmentMenuItem.PerformClick()
            Dim appointment As Global.OblaTia.frmSendAppointment = OpenForm(Of Global.OblaTia.frmSendAppointment)()
            Assert.False(appointment.SendAsEmailCheckBox.Checked)
            appointment.Template = New MyMessages With {.EmailMessage = "Line one" & vbCrLf & "Line two"}
            Raise(appointment.SendButton, "OnClick", EventArgs.Empty)
            Assert.Contains("DESCRIPTION:Line one\nLine two" & Environment.NewLine, File.ReadAllText("ICSInvite.ics"))

            ' A test send goes to the sender alone, its body opened by a whole tag listing the
            ' recipients; the attachment added to the mailer goes with it, and no user name is needed.
            Dim attachment As String = Path.Combine(NewFolder(), "notes.txt")
            File.WriteAllText(attachment, "notes")
            Dim test As New App.ReportMailer With {.TestMode = True, .SenderAddress = New Mail.MailAddress("office@example.com"),
                .ToAddresses = New List(Of Mail.MailAddress) From {New Mail.MailAddress("bea@example.com")}, .Subject = "Test", .Body = "Hi",
                .SmtpHost = "127.0.0.1", .SmtpPort = CStr(port), .EnableSsl = "False"}
            test.AttachmentPaths.Add(attachment)
            test.Send()

            Dim sent As String() = {}
            For i As Integer = 1 To 50
                sent = Directory.GetFiles(mailDir).OrderBy(Function(f) f).ToArray()
                If sent.Length = 3 Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.Equal(3, sent.Length)
            Dim first As String = File.ReadAllText(sent(0)), second As String = File.ReadAllText(sent(1)), third As String = File.ReadAllText(sent(2))
            Assert.Contains("RCPT TO:<bea@example.com>", first)
            Assert.Contains("Subject: F-100 closing", first)
            Assert.DoesNotContain("text/calendar", first)
            Assert.Contains("text/calendar", second)
            Assert.Contains("BEGIN:VCALENDAR", second)
            Assert.Contains("RCPT TO:<office@example.com>", third)
            Assert.Contains("notes.txt", third)
            Assert.Contains("#FFFFFF; ""><input value=""<bea@example.com>"">Hi", third)
        Finally
            sink.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TemplateLookupTestsAFormulaOnTheClosing()
        Dim closing As MySoftProData = Nothing
        Dim main As frmOblaTia = WindowWithSelectedClosing(closing)
        main.MyCompanySettings.OblaTiaDatabaseType = ""
        Dim send As New Global.OblaTia.frmSendAppointment With {.item = main.MainCalendar.GetSelectedItems().First(), .MyUserSettings = main.MyUserSettings}
        Using closer As New DialogCloser(main, send)
            closer.Handle = Function(dialog)
                                Dim lookup As Global.OblaTia.frmLookupMessages = TryCast(dialog, Global.OblaTia.frmLookupMessages)
                                If lookup Is Nothing Then Return False
                                closer.Handle = Nothing
                                ' After this tick, so that the closer can dismiss the test's message.
                                lookup.BeginInvoke(Sub()
                                                       lookup.SubjectBox.Text = "Closing <FileNumb> for <ByrName>"
                                                       lookup.MessageBodyBox.Text = "Due in [[2+5]] days"
                                                       Raise(lookup.FormulaTestButton, "OnClick", EventArgs.Empty)
                                                       Raise(lookup.UseButton, "OnClick", EventArgs.Empty)
                                                   End Sub)
                                Return True
                            End Function
            send.Show()
            Raise(send.TemplateButton, "OnClick", EventArgs.Empty)
            Assert.Contains(closer.Seen, Function(s) s.Contains("Subject = Closing F-100 for Bea Buyer") AndAlso s.Contains("Message = Due in 7 days"))
        End Using
        Assert.Equal("Closing <FileNumb> for <ByrName>", send.Template.EmailSubject)
        send.FromAddressBox.Text = "office@example.com"
        Assert.Equal("Closing F-100 for Bea Buyer", send.BuildMail().Subject)
        send.Close()
    End Sub

    <Fact>
    Public Sub PrintButtonReportsTheClosingsOfTheDaysInTimeOrder()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        Dim key As Integer = CInt(Date.Today.ToString("yyyyMMdd"))
        main.MySpData.Add(New MySoftProData With {.FirmFile = "F-2", .ByrName = "Late", .SettDate = key, .SettTime = "2:00 PM"})
        main.MySpData.Add(New MySoftProData With {.FirmFile = "F-1", .ByrName = "Early", .SettDate = key, .SettTime = "9:30 AM"})
        main.MySpData.Add(New MySoftProData With {.FirmFile = "F-3", .ByrName = "Tomorrow", .SettDate = CInt(Date.Today.AddDays(1).ToString("yyyyMMdd")), .SettTime = "8:00 AM"})
        Raise(main.PrintReportButton, "OnClick", EventArgs.Empty)
        Dim report As Global.OblaTia.PrintReport = OpenForm(Of Global.OblaTia.PrintReport)()
        Dim rows As String() = report.ReportViewerControl.Text.Split({Environment.NewLine}, StringSplitOptions.None)
        report.Close()
        Assert.Equal(3, rows.Length)
        Assert.Contains("9:30 AM" & vbTab & "F-1 Early 6", rows(1))
        Assert.Contains("2:00 PM" & vbTab & "F-2 Late 6", rows(2))
    End Sub

    <Fact>
    Public Sub OpeningAClosingStartsProFormWithItsFile()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        Dim proform As String = Path.Combine(NewFolder(), "ProForm.exe")
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(DialogTests).Assembly.Location), "ProForm.exe"), proform)
        main.MyUserSettings.ProformPath = proform
        ' With nothing selected on the calendar, opening in ProForm does nothing.
        main.OpenFileMenuItem.PerformClick()
        Dim before As Integer() = Process.GetProcesses().Select(Function(p) p.Id).ToArray()
        Global.OblaTia.ProFormOperations.Main("/data/closings/F-100.pfm")
        Dim log As String = Path.Combine(Path.GetDirectoryName(proform), "proform.log")
        For i As Integer = 1 To 50
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' The ProForm stand-in keeps its window open: end what this test started.
        For Each started As Process In Process.GetProcesses().Where(Function(p) Not before.Contains(p.Id))
            Try
                started.Kill()
            Catch ex As InvalidOperationException
            End Try
        Next
        Assert.Equal("/data/closings/F-100.pfm", File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Public Sub DoubleClickOnFreeTimeOpensTheItemEditorAtThatTime()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        main.MainCalendar.TimeUnitsOffset = -18
        Raise(main.MainCalendar, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 300, 25, 0))
        Dim editor As Global.OblaTia.frmAddEditItem = OpenForm(Of Global.OblaTia.frmAddEditItem)()
        editor.Close()
        Assert.Equal(Date.Today.AddHours(9), editor.StartDatePicker.Value.Date + editor.StartTimePicker.Value.TimeOfDay)
        Assert.Equal(Date.Today.AddHours(9.5), editor.EndDatePicker.Value.Date + editor.EndTimePicker.Value.TimeOfDay)
        Assert.Empty(main.MainCalendar.Items)
    End Sub

    <Fact>
    Public Sub AboutCommandOpensTheAboutBox()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        Using closer As New DialogCloser(main)
            main.AboutMenuItem.PerformClick()
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("AboutBox1"))
        End Using
    End Sub

    <Fact>
    Public Sub LicenceUtilitiesAnswerAsARefusedLicence()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        Dim utilities As New Global.OblaTia.frmLicenseUtilities With {.myLicense = New Global.OblaTia.CustomCryptoLicense}
        Using closer As New DialogCloser(main, utilities)
            utilities.Show()
            utilities.Controls.Find("txtLicenseSerialNumber", True)(0).Text = "ABC-123"
            Raise(utilities.ActivateLicenseButton, "OnClick", EventArgs.Empty)
            Assert.Contains(closer.Seen, Function(s) s.Contains("Process Call failed. ActivationFailed"))
            Assert.Contains(closer.Seen, Function(s) s.Contains("refused the request for serial number ABC-123"))
            Assert.Equal(LogicNP.CryptoLicensing.LicenseStatus.ActivationFailed, utilities.myLicense.LicenseStatus)

            Raise(utilities.DeactivateLicenseButton, "OnClick", EventArgs.Empty)
            Assert.Contains(closer.Seen, Function(s) s.Contains("No serial Number, Trial Mode in effect"))

            Raise(utilities.Controls.Find("btnLocalTransferDeactivate", True)(0), "OnClick", EventArgs.Empty)
            Assert.Equal(utilities.myLicense.GetMachineCode(), utilities.MachineCodeTextBox.Text)
            Assert.Equal("", utilities.DeactivationCodeTextBox.Text)

            Raise(utilities.Controls.Find("lblCoSerialNumber", True)(0), "OnDoubleClick", EventArgs.Empty)
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("frmShowLicenseSettings"))
            utilities.Close()
        End Using
    End Sub
End Class

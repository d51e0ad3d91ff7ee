' Builds and sends one HTML report e-mail over SMTP from settings that a caller fills in through
' the properties before calling Send. Send copies the sender, recipients, subject and body into a
' MailMessage. When asked, it adds a text/calendar view built by BuildCalendarEntry and writes it
' to a file; it then adds attachments, configures the SmtpClient from the text-typed host, port,
' SSL and login settings, and sends. In test mode the recipient list is written into the body, and
' the message goes only to the sender.
Option Compare Text
Imports System.Net.Mail
Namespace App
Friend Class ReportMailer

    ''' <summary>
    ''' While unset, the SenderAddress getter builds a new default MailAddress on every read.
    ''' </summary>
    Private _Sender As System.Net.Mail.MailAddress
    ''' <summary>
    ''' The three recipient lists start empty, but setters can replace them with Nothing; only the
    ''' ToAddresses getter recreates a list, so Send checks Cc and Bcc for Nothing.
    ''' </summary>
    Private _To As New List(Of System.Net.Mail.MailAddress)
    Private _Cc As New List(Of System.Net.Mail.MailAddress)
    Private _Bcc As New List(Of System.Net.Mail.MailAddress)
    Private _Subject As String
    Private _Body As String
    Private _SmtpHost As String
    ''' <summary>
    ''' Port and SSL flag are kept as text and converted only inside Send, so text that CInt or
    ''' CBool cannot convert fails at send time, not when set.
    ''' </summary>
    Private _SmtpPort As String
    Private _UserName As String
    Private _Password As String
    Private _EnableSsl As String
    ''' <summary>
    ''' When True, Send adds a calendar view built from the finished message and also writes it to
    ''' an .ics file.
    ''' </summary>
    Private _SaveCopyToFile As Boolean = False
    Private _AttachmentPaths As List(Of String)
    ''' <summary>
    ''' Switches Send to listing the recipients in the body and mailing only the sender.
    ''' </summary>
    Private _TestMode As Boolean = False
    ''' <summary>
    ''' These become DTSTART and DTEND of the calendar entry; if never set they hold
    ''' DateTime.MinValue.
    ''' </summary>
    Private _SubmittedAt As DateTime
    Private _ScheduledAt As DateTime
    ''' <summary>
    ''' Written as the LOCATION line of the calendar entry.
    ''' </summary>
    Private _ReportId As String

    Public Property TestMode As Boolean
        Get
            Return _TestMode
        End Get
        Set(ByVal value As Boolean)
            _TestMode = value
        End Set
    End Property

    Public Property AttachmentPaths As List(Of String)
        Get
            ' The empty list is stored, so items added to it through this getter are sent.
            If _AttachmentPaths Is Nothing Then _AttachmentPaths = New List(Of String)
            Return _AttachmentPaths
        End Get
        Set(ByVal value As List(Of String))
            _AttachmentPaths = value
        End Set
    End Property

    Public Property SaveCopyToFile As Boolean
        Get
            Return _SaveCopyToFile
        End Get
        Set(ByVal value As Boolean)
            _SaveCopyToFile = value
        End Set
    End Property

    Public Property SmtpPort As String
        Get
            Return _SmtpPort
        End Get
        Set(ByVal value As String)
            _SmtpPort = value
        End Set
    End Property

    Public Property UserName As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            _UserName = value
        End Set
    End Property

    Public Property Password As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property

    Public Property EnableSsl As String
        Get
            Return _EnableSsl
        End Get
        Set(ByVal value As String)
            _EnableSsl = value
        End Set
    End Property

    Public Property SmtpHost As String
        Get
            If _SmtpHost Is Nothing Then
                ' Only Nothing yields the default host; an empty string is returned as it is.
                Return "mail.reports.example"
            Else
                Return _SmtpHost
            End If
        End Get
        Set(ByVal value As String)
            _SmtpHost = value
        End Set
    End Property

    Public Property SenderAddress As System.Net.Mail.MailAddress
        Get
            If _Sender Is Nothing Then
                Return New System.Net.Mail.MailAddress("no-reply@reports.example", "OblaTia 2.2.4.4 Mail Engine")
            Else
                Return _Sender
            End If
        End Get
        Set(ByVal value As System.Net.Mail.MailAddress)
            _Sender = value
        End Set
    End Property

    Public Property BccAddresses As List(Of System.Net.Mail.MailAddress)
        Get
            Return _Bcc
        End Get
        Set(ByVal value As List(Of System.Net.Mail.MailAddress))
            _Bcc = value
        End Set
    End Property

    Public Property CcAddresses As List(Of System.Net.Mail.MailAddress)
        Get
            Return _Cc
        End Get
        Set(ByVal value As List(Of System.Net.Mail.MailAddress))
            _Cc = value
        End Set
    End Property

    Public Property ToAddresses As List(Of System.Net.Mail.MailAddress)
        Get
            ' A list replaced with Nothing is recreated here and stored, so items added through
            ' the getter afterwards are kept.
            If _To Is Nothing Then
                _To = New List(Of System.Net.Mail.MailAddress)
                Return _To
            End If
            Return _To
        End Get
        Set(ByVal value As List(Of System.Net.Mail.MailAddress))
            _To = value
        End Set
    End Property

    Public Property Subject As String
        Get
            ' In VB, comparing a string with = Nothing also matches an empty string, so a subject
            ' of "" gets the placeholder too, while Body uses Is Nothing and keeps an empty body.
            If _Subject = Nothing Then Return "Your OblaTia Subject Here"
            Return _Subject
        End Get
        Set(ByVal value As String)
            _Subject = value
        End Set
    End Property

    Public Property Body As String
        Get
            If Me._Body Is Nothing Then Return "Put Your HTML Body Here"
            Return _Body
        End Get
        Set(ByVal value As String)
            _Body = value
        End Set
    End Property

    Public Property ReportId As String
        Get
            Return _ReportId
        End Get
        Set(ByVal value As String)
            _ReportId = value
        End Set
    End Property

    Public Property ScheduledAt As DateTime
        Get
            Return _ScheduledAt
        End Get
        Set(ByVal value As DateTime)
            _ScheduledAt = value
        End Set
    End Property

    Public Property SubmittedAt As DateTime
        Get
            Return _SubmittedAt
        End Get
        Set(ByVal value As DateTime)
            _SubmittedAt = value
        End Set
    End Property

    ' Sends the message
    Public Sub Send()
        ' Client and message are disposed at the end of Send, so each call builds fresh ones.
        Dim client As New System.Net.Mail.SmtpClient
        Dim mail As New System.Net.Mail.MailMessage

        ' Get sender
        mail.From = Me.SenderAddress

        ' Add BCC recipients
        If Me.BccAddresses IsNot Nothing Then
            For Each bccAddress As System.Net.Mail.MailAddress In Me.BccAddresses
                mail.Bcc.Add(bccAddress)
            Next
        End If

        ' Add CC recipients
        If Me.CcAddresses IsNot Nothing Then
            For Each ccAddress As System.Net.Mail.MailAddress In Me.CcAddresses
                mail.CC.Add(ccAddress)
            Next
        End If

        ' Add TO recipients
        If Me.ToAddresses IsNot Nothing Then
            For Each toAddress As System.Net.Mail.MailAddress In Me.ToAddresses
                mail.To.Add(toAddress)
            Next
        End If

        ' Set subject
        mail.Subject = Me.Subject

        ' Write the body
        Dim originalBody As String = Body
        ' Test mode wraps the body in an html/body tag and lists every recipient as an input
        ' element, because the real recipients are removed before sending.
        If Me.TestMode Then
            ' The body is rewritten in place through the property and put back once it is in the
            ' message, so a second Send in test mode starts from the same body.
            Me.Body = Body.Insert(0, "<html><body style="" background-color: #FFFFFF; """)
            ' Putting ">" at offset 48 closes the body tag, so the prefix ends at 49, the offset
            ' the recipient inserts use.
            Me.Body = Body.Insert(48, ">")

            If Me.BccAddresses IsNot Nothing Then
                For Each _rec As System.Net.Mail.MailAddress In Me.BccAddresses
                    ' Every entry goes in at the same offset 49, just after the body tag, so later
                    ' inserts land before earlier ones. The To entries therefore come first, then
                    ' Cc, then Bcc, each list in reverse order.
                    Me.Body = Body.Insert(49, "<input value=""" & _rec.DisplayName & "<" & _rec.Address & ">"">")
                Next
            End If

            If Me.CcAddresses IsNot Nothing Then
                For Each _rec As System.Net.Mail.MailAddress In Me.CcAddresses
                    Me.Body = Body.Insert(49, "<input value=""" & _rec.DisplayName & "<" & _rec.Address & ">"">")
                Next
            End If

            If Me.ToAddresses IsNot Nothing Then
                For Each _rec As System.Net.Mail.MailAddress In Me.ToAddresses
                    Me.Body = Body.Insert(49, "<input value=""" & _rec.DisplayName & "<" & _rec.Address & ">"">")
                Next
            End If
        End If

        ' Set HTML Body before adding the ICAL
        mail.Body = Body
        Me.Body = originalBody

        ' This runs after the body and recipients are set but before test mode clears the
        ' recipients, so the calendar sees the real first To address and any test-mode body.
        If Me.SaveCopyToFile Then
            ' Set ICAL Body
            Dim icalStringBuilder As System.Text.StringBuilder = BuildCalendarEntry(mail)

            Dim mimeType As New System.Net.Mime.ContentType("text/calendar")
            mimeType.Parameters.Add("method", "REQUEST")
            Dim ICSBody As AlternateView = AlternateView.CreateAlternateViewFromString(icalStringBuilder.ToString, mimeType)

            mail.AlternateViews.Add(ICSBody)
            ' The relative path resolves against the process's current directory, and each such
            ' send overwrites the same file.
            System.IO.File.WriteAllText("ICSInvite.ics", icalStringBuilder.ToString)
        End If

        ' Add attachments
        If AttachmentPaths.Count > 0 Then
            For Each _att As String In AttachmentPaths
                ' The Attachment constructor opens the file, so an unreadable path throws here
                ' before anything is sent.
                mail.Attachments.Add(New System.Net.Mail.Attachment(_att))
            Next
        End If

        ' Mail settings
        client.Host = Me.SmtpHost
        ' CBool and CInt convert the stored text, for example "True" and "587"; text they cannot
        ' convert throws here.
        client.EnableSsl = CBool(Me.EnableSsl)
        client.Port = CInt(Me.SmtpPort)

        ' Credentials are set only for names of two or more characters; Nothing counts as none.
        If Len(Me.UserName) > 1 Then
            client.Credentials = New System.Net.NetworkCredential(Me.UserName, Me.Password)
        End If

        If Not Me.TestMode Then
            client.Send(mail)
        Else
            ' The sender becomes the sole recipient, while the body still carries the listed
            ' addresses.
            mail.To.Clear()
            mail.CC.Clear()
            mail.Bcc.Clear()
            mail.To.Add(mail.From)
            client.Send(mail)
        End If
        mail.Dispose()
        client.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a single-event iCalendar REQUEST from the message's body, subject and first To
    ''' address plus this object's dates, report id and sender.
    ''' </summary>
    Private Function BuildCalendarEntry(ByVal mailMsg As MailMessage) As System.Text.StringBuilder
        Dim icalStringBuilder As New System.Text.StringBuilder

        icalStringBuilder.AppendLine("BEGIN:VCALENDAR")
        icalStringBuilder.AppendLine("PRODID:-//Microsoft Corporation//Microsoft Office Outlook 12.0 MIMEDIR//EN")
        icalStringBuilder.AppendLine("VERSION:2.0")
        icalStringBuilder.AppendLine("METHOD:REQUEST")
        icalStringBuilder.AppendLine("BEGIN:VEVENT")
        ' In this format string, T and Z are not format specifiers and are copied literally;
        ' ToUniversalTime treats a value of unspecified kind as local time.
        icalStringBuilder.AppendLine(String.Format("DTSTART:{0:yyyyMMddTHHmmssZ}", SubmittedAt.ToUniversalTime))
        icalStringBuilder.AppendLine(String.Format("DTSTAMP:{0:yyyyMMddTHHmmssZ}", DateTime.UtcNow))
        icalStringBuilder.AppendLine(String.Format("DTEND:{0:yyyyMMddTHHmmssZ}", ScheduledAt.ToUniversalTime))
        icalStringBuilder.AppendLine(String.Format("LOCATION:{0}", ReportId))
        ' A new GUID on each call makes every send a distinct event.
        icalStringBuilder.AppendLine(String.Format("UID:{0}", System.Guid.NewGuid))
        ' Carriage returns are dropped and line feeds become the two characters backslash and n,
        ' so "a" CR LF "b" turns into a\nb on one line; the same text fills both description
        ' lines.
        Dim bodyText As String = mailMsg.Body.Replace(vbCr, "").Replace(vbLf, "\n")
        icalStringBuilder.AppendLine(String.Format("DESCRIPTION:{0}", bodyText))
        icalStringBuilder.AppendLine(String.Format("X-ALT-DESC;FMTTYPE=text/html:{0}", bodyText))
        icalStringBuilder.AppendLine(String.Format("SUMMARY:{0}", mailMsg.Subject))
        icalStringBuilder.AppendLine(String.Format("ORGANIZER;CN={0}:MAILTO:{1}", Me.SenderAddress.DisplayName, Me.SenderAddress.Address))
        ' Item(0) needs at least one To recipient; with none, this throws and Send fails before
        ' sending.
        icalStringBuilder.AppendLine(String.Format("ATTENDEE;CN={0};RSVP=TRUE:mailto:{1}", mailMsg.To.Item(0).DisplayName, mailMsg.To.Item(0).Address))
        icalStringBuilder.AppendLine("END:VEVENT")
        icalStringBuilder.AppendLine("END:VCALENDAR")

        Return icalStringBuilder
    End Function

End Class
End Namespace

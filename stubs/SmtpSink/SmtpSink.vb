' Stand-in for an SMTP server: listens on a loopback port and writes each message it receives to
' a folder as an .eml file. Usage: SmtpSink PORT FOLDER
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module SmtpSink
    Sub Main(ByVal args As String())
        Dim folder As String = args(1)
        Directory.CreateDirectory(folder)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SMTP sink on 127.0.0.1:" & args(0) & ", writing to " & folder)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream(), folder)
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>One SMTP session: commands until QUIT, each DATA block saved as a message.</summary>
    Sub Serve(ByVal stream As Stream, ByVal folder As String)
        Dim reader As New StreamReader(stream)
        Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
        writer.WriteLine("220 localhost SMTP sink")
        Dim envelope As New List(Of String)
        Do
            Dim line As String = reader.ReadLine()
            If line Is Nothing Then Return
            Dim command As String = line.Split(" "c)(0).ToUpperInvariant()
            Select Case command
                Case "EHLO", "HELO"
                    writer.WriteLine("250 localhost")
                Case "MAIL", "RCPT"
                    envelope.Add(line)
                    writer.WriteLine("250 OK")
                Case "DATA"
                    writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                    Dim message As New Text.StringBuilder
                    Do
                        Dim data As String = reader.ReadLine()
                        If data Is Nothing OrElse data = "." Then Exit Do
                        message.AppendLine(If(data.StartsWith(".."), data.Substring(1), data))
                    Loop
                    Dim name As String = Path.Combine(folder, DateTime.Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".eml")
                    File.WriteAllText(name, String.Join(vbCrLf, envelope) & vbCrLf & message.ToString())
                    envelope.Clear()
                    writer.WriteLine("250 OK: queued as " & Path.GetFileName(name))
                Case "QUIT"
                    writer.WriteLine("221 Bye")
                    Return
                Case "RSET"
                    envelope.Clear()
                    writer.WriteLine("250 OK")
                Case "NOOP"
                    writer.WriteLine("250 OK")
                Case Else
                    writer.WriteLine("502 Command not implemented")
            End Select
        Loop
    End Sub
End Module

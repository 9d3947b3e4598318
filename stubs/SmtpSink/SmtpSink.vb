' Stand-in for the club's SMTP server: accepts mail on 127.0.0.1 (EHLO, STARTTLS, AUTH with any
' credentials, MAIL, RCPT, DATA) and writes each message, dot-unstuffed, as one .eml file to a folder.
' Usage: mono SmtpSink.exe [port] [maildir] [certificate.pfx]; defaults from SMTP_PORT (2525),
' SMTP_DIR (./mail) and SMTP_CERT (./smtp.pfx, password "smtp").
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module SmtpSink
    Private MailDir As String
    Private Cert As X509Certificate2
    Private Count As Integer
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Function Setting(args As String(), i As Integer, name As String, def As String) As String
        If args.Length > i AndAlso args(i) <> "" Then Return args(i)
        Dim v = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(v), def, v)
    End Function

    Sub Main(args As String())
        Dim port = CInt(Setting(args, 0, "SMTP_PORT", "2525"))
        MailDir = Path.GetFullPath(Setting(args, 1, "SMTP_DIR", "mail"))
        Directory.CreateDirectory(MailDir)
        Dim certFile = Setting(args, 2, "SMTP_CERT", "smtp.pfx")
        If File.Exists(certFile) Then Cert = New X509Certificate2(certFile, "smtp")
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SMTP sink on 127.0.0.1:{0}, mail to {1}, STARTTLS {2}", port, MailDir, If(Cert Is Nothing, "off", "on"))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim reader As New StreamReader(stream, Latin1)
                Dim writer As New StreamWriter(stream, Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                writer.WriteLine("220 127.0.0.1 SMTP sink ready")
                Dim rcpt As New List(Of String)
                Do
                    Dim line = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim verb = line.Split(" "c)(0).ToUpperInvariant()
                    Select Case verb
                        Case "EHLO"
                            writer.WriteLine("250-127.0.0.1")
                            If Cert IsNot Nothing AndAlso Not TypeOf stream Is SslStream Then writer.WriteLine("250-STARTTLS")
                            writer.WriteLine("250-AUTH LOGIN PLAIN")
                            writer.WriteLine("250 8BITMIME")
                        Case "HELO", "RSET", "NOOP"
                            If verb = "RSET" Then rcpt.Clear()
                            writer.WriteLine("250 OK")
                        Case "STARTTLS"
                            writer.WriteLine("220 Ready to start TLS")
                            Dim ssl As New SslStream(stream, False)
                            ssl.AuthenticateAsServer(Cert)
                            stream = ssl
                            reader = New StreamReader(stream, Latin1)
                            writer = New StreamWriter(stream, Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                        Case "AUTH"
                            Dim parts = line.Split(" "c)
                            If parts(1).ToUpperInvariant() = "LOGIN" Then
                                If parts.Length < 3 Then writer.WriteLine("334 VXNlcm5hbWU6") : reader.ReadLine()
                                writer.WriteLine("334 UGFzc3dvcmQ6") : reader.ReadLine()
                            ElseIf parts.Length < 3 Then
                                writer.WriteLine("334 ") : reader.ReadLine()
                            End If
                            writer.WriteLine("235 Authentication successful")
                        Case "MAIL"
                            rcpt.Clear()
                            writer.WriteLine("250 OK")
                        ' Any RCPT is accepted and recorded, even without a preceding MAIL,
                        ' whereas an RFC 5321 server answers commands out of sequence with 503;
                        ' the list only feeds the console line.
                        Case "RCPT"
                            rcpt.Add(line.Substring(line.IndexOf(":"c) + 1).Trim())
                            writer.WriteLine("250 OK")
                        Case "DATA"
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim msg As New StringBuilder
                            Do
                                Dim l = reader.ReadLine()
                                If l Is Nothing OrElse l = "." Then Exit Do
                                If l.StartsWith(".") Then l = l.Substring(1)
                                msg.Append(l).Append(vbCrLf)
                            Loop
                            Dim name = Path.Combine(MailDir, String.Format("{0:yyyyMMdd-HHmmss}-{1:0000}.eml", DateTime.Now, Interlocked.Increment(Count)))
                            File.WriteAllText(name, msg.ToString(), Latin1)
                            Console.WriteLine("mail to {0} -> {1}", String.Join(", ", rcpt), name)
                            writer.WriteLine("250 OK queued")
                        Case "QUIT"
                            writer.WriteLine("221 Bye")
                            Exit Do
                        Case Else
                            writer.WriteLine("502 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("SMTP sink: " & ex.Message)
        End Try
    End Sub
End Module

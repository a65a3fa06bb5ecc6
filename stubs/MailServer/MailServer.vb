' Stand-in for the SMTP mail server (the e-mail delivery of a shopping list). It listens on the
' loopback, offers STARTTLS and AUTH LOGIN/PLAIN, accepts any login, and writes each message it
' receives to a folder as a .eml file.
' Usage: mono MailServer.exe <port> <certificate.pfx> <mail folder>
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module MailServer

    Private certificate As X509Certificate2
    Private strMailFolder As String

    Sub Main(ByVal args() As String)
        Dim intPort As Integer = Integer.Parse(args(0))
        certificate = New X509Certificate2(args(1), "")
        strMailFolder = args(2)
        Directory.CreateDirectory(strMailFolder)
        Dim listener As New TcpListener(IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("Mail server listening on port " & intPort)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim writer As New StreamWriter(stream, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                Dim booSecure As Boolean = False
                Dim message As New StringBuilder
                Dim strFrom As String = ""
                Dim recipients As New List(Of String)
                writer.WriteLine("220 localhost ESMTP")
                Do
                    Dim strLine As String = reader.ReadLine()
                    If strLine Is Nothing Then Exit Do
                    Dim strVerb As String = strLine.Split(" "c)(0).ToUpperInvariant()
                    Select Case strVerb
                        Case "EHLO", "HELO"
                            writer.WriteLine("250-localhost")
                            If Not booSecure Then writer.WriteLine("250-STARTTLS")
                            writer.WriteLine("250 AUTH LOGIN PLAIN")
                        Case "STARTTLS"
                            writer.WriteLine("220 Ready to start TLS")
                            ' After the TLS switch, strFrom and recipients are kept. RFC 3207, by
                            ' contrast, has the server discard whatever it learned from the client
                            ' before STARTTLS.
                            Dim ssl As New SslStream(client.GetStream(), False)
                            ssl.AuthenticateAsServer(certificate, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                            stream = ssl
                            reader = New StreamReader(stream, Encoding.ASCII)
                            writer = New StreamWriter(stream, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                            booSecure = True
                        ' AUTH PLAIN gets 235 at once, even without an initial response. RFC 4954,
                        ' by contrast, has the server send an empty 334 challenge and read the
                        ' credentials first.
                        Case "AUTH"
                            If strLine.ToUpperInvariant().StartsWith("AUTH LOGIN") Then
                                writer.WriteLine("334 VXNlcm5hbWU6")
                                reader.ReadLine()
                                writer.WriteLine("334 UGFzc3dvcmQ6")
                                reader.ReadLine()
                            End If
                            writer.WriteLine("235 Authentication successful")
                        Case "MAIL"
                            strFrom = strLine.Substring(strLine.IndexOf(":"c) + 1).Trim()
                            recipients.Clear()
                            writer.WriteLine("250 OK")
                        ' RCPT is accepted with 250 even before MAIL, whereas RFC 5321 answers
                        ' such a bad sequence of commands with 503.
                        Case "RCPT"
                            recipients.Add(strLine.Substring(strLine.IndexOf(":"c) + 1).Trim())
                            writer.WriteLine("250 OK")
                        Case "DATA"
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            message.Clear()
                            Do
                                Dim strData As String = reader.ReadLine()
                                If strData Is Nothing OrElse strData = "." Then Exit Do
                                ' A leading dot was doubled by the sender.
                                If strData.StartsWith("..") Then strData = strData.Substring(1)
                                message.Append(strData).Append(vbCrLf)
                            Loop
                            Dim strFile As String = Path.Combine(strMailFolder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".eml")
                            File.WriteAllText(strFile, "X-Envelope-From: " & strFrom & vbCrLf & "X-Envelope-To: " & String.Join(", ", recipients) & vbCrLf & message.ToString())
                            writer.WriteLine("250 OK: queued")
                        Case "RSET", "NOOP"
                            writer.WriteLine("250 OK")
                        Case "QUIT"
                            writer.WriteLine("221 Bye")
                            Exit Do
                        Case Else
                            writer.WriteLine("502 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("Connection ended: " & ex.Message)
        End Try
    End Sub

End Module

' Stand-in for the outside mail server that SendSMTPMail uses: a small SMTP server on 127.0.0.1.
' It offers STARTTLS (with the certificate given) and AUTH LOGIN/PLAIN as the program asks, takes
' any login, and keeps each message it is given as a file <maildir>/<time>.eml, to be read.
'
' Usage: Smtp.exe <port> <certificate.pfx> <maildir>
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading

Module Smtp
    Private Certificate As X509Certificate2
    Private MailDir As String

    Sub Main(args As String())
        Certificate = New X509Certificate2(args(1), "")
        MailDir = args(2)
        Directory.CreateDirectory(MailDir)
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        Listener.Start()
        Console.WriteLine("SMTP stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim Client = Listener.AcceptTcpClient()
            Dim T As New Thread(Sub() Serve(Client)) With {.IsBackground = True}
            T.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Try
            Using client
                Dim S As Stream = client.GetStream()
                Dim R As New StreamReader(S, Encoding.ASCII)
                Dim W As New StreamWriter(S, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                Dim Secure = False
                W.WriteLine("220 localhost ESMTP stand-in")
                Dim Envelope As New StringBuilder
                Do
                    Dim Line = R.ReadLine()
                    If Line Is Nothing Then Exit Do
                    Dim Verb = Line.Split(" "c)(0).ToUpperInvariant()
                    Select Case Verb
                        Case "EHLO"
                            W.WriteLine("250-localhost")
                            If Not Secure Then W.WriteLine("250-STARTTLS")
                            W.WriteLine("250 AUTH LOGIN PLAIN")
                        Case "HELO"
                            W.WriteLine("250 localhost")
                        Case "STARTTLS"
                            W.WriteLine("220 Ready to start TLS")
                            Dim Tls As New SslStream(S, False)
                            Tls.AuthenticateAsServer(Certificate, False, System.Security.Authentication.SslProtocols.Tls Or System.Security.Authentication.SslProtocols.Tls11 Or System.Security.Authentication.SslProtocols.Tls12, False)
                            S = Tls
                            R = New StreamReader(S, Encoding.ASCII)
                            W = New StreamWriter(S, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                            Secure = True
                        Case "AUTH"
                            Dim Parts = Line.Split(" "c)
                            If Parts(1).ToUpperInvariant() = "LOGIN" Then
                                If Parts.Length < 3 Then
                                    W.WriteLine("334 VXNlcm5hbWU6")
                                    R.ReadLine()
                                End If
                                W.WriteLine("334 UGFzc3dvcmQ6")
                                R.ReadLine()
                            ElseIf Parts.Length < 3 Then
                                W.WriteLine("334 ")
                                R.ReadLine()
                            End If
                            W.WriteLine("235 Authentication successful")
                        Case "MAIL", "RCPT"
                            Envelope.AppendLine(Line)
                            W.WriteLine("250 OK")
                        Case "DATA"
                            W.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim Message As New StringBuilder
                            Do
                                Dim DataLine = R.ReadLine()
                                If DataLine Is Nothing OrElse DataLine = "." Then Exit Do
                                Message.AppendLine(If(DataLine.StartsWith(".."), DataLine.Substring(1), DataLine))
                            Loop
                            Dim Name = Path.Combine(MailDir, Date.Now.ToString("yyyyMMddHHmmssfff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".eml")
                            File.WriteAllText(Name, Envelope.ToString() & Message.ToString())
                            Envelope.Clear()
                            W.WriteLine("250 OK: queued")
                        Case "RSET", "NOOP"
                            Envelope.Clear()
                            W.WriteLine("250 OK")
                        Case "QUIT"
                            W.WriteLine("221 Bye")
                            Exit Do
                        Case Else
                            W.WriteLine("502 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("SMTP session ended: " & ex.Message)
        End Try
    End Sub
End Module

' Stand-in for an SMTP mail server (no TLS): takes mail after AUTH PLAIN/LOGIN and stores each message as an .eml file.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module SmtpHost
    Private mFolder As String
    Private mUser As String
    Private mPassword As String
    Private mCount As Integer

    Sub Run(port As Integer, folder As String, user As String, password As String)
        mFolder = folder
        mUser = user
        mPassword = password
        Directory.CreateDirectory(folder)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("smtp listening on " & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Try
                Session(client.GetStream())
            Catch ex As IOException
            End Try
        End Using
    End Sub

    Private Sub Session(stream As NetworkStream)
        Dim input As New BufferedStream(stream)
        Dim send = Sub(text As String)
                       Dim b = Encoding.ASCII.GetBytes(text & vbCrLf)
                       stream.Write(b, 0, b.Length)
                   End Sub
        Dim authed = False
        Dim mailFrom As String = Nothing
        Dim rcpts As New List(Of String()) ' {address, notify}

        send("220 127.0.0.1 ESMTP ready")
        Do
            Dim line = ReadText(input)
            If line Is Nothing Then Return
            Dim sp = line.IndexOf(" "c)
            Dim verb = If(sp < 0, line, line.Substring(0, sp)).ToUpperInvariant()
            Dim arg = If(sp < 0, "", line.Substring(sp + 1).Trim())
            Select Case verb
                Case "EHLO"
                    mailFrom = Nothing
                    rcpts.Clear()
                    send("250-127.0.0.1 Hello " & arg)
                    send("250-AUTH PLAIN LOGIN")
                    send("250-8BITMIME")
                    send("250-DSN")
                    send("250 SIZE 52428800")
                Case "AUTH"
                    Dim parts = arg.Split(New Char() {" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
                    Dim mech = If(parts.Length > 0, parts(0).ToUpperInvariant(), "")
                    Dim initial = If(parts.Length > 1, parts(1), Nothing)
                    Dim u As String = Nothing
                    Dim p As String = Nothing
                    ' An unknown mechanism gets no 504 reply as RFC 4954 asks; both names stay
                    ' Nothing and go on to the credential check below.
                    If mech = "PLAIN" Then
                        If initial Is Nothing Then
                            send("334 ")
                            initial = ReadText(input)
                        End If
                        Dim fields = Decode(initial).Split(ChrW(0))
                        u = fields(1)
                        p = fields(2)
                    ElseIf mech = "LOGIN" Then
                        If initial Is Nothing Then
                            send("334 VXNlcm5hbWU6")
                            initial = ReadText(input)
                        End If
                        u = Decode(initial)
                        send("334 UGFzc3dvcmQ6")
                        p = Decode(ReadText(input))
                    End If
                    If u = mUser AndAlso p = mPassword Then
                        authed = True
                        send("235 2.7.0 Authentication successful")
                    Else
                        send("535 5.7.8 Authentication credentials invalid")
                    End If
                Case "MAIL"
                    If Not authed Then
                        send("530 5.7.0 Authentication required")
                    Else
                        mailFrom = ParsePath(arg)(0)
                        rcpts.Clear()
                        send("250 2.1.0 Sender OK")
                    End If
                ' RCPT is taken without a prior MAIL or authentication, where a server following
                ' RFC 5321 answers 503 to a command out of sequence.
                Case "RCPT"
                    Dim parts = ParsePath(arg)
                    Dim notify = parts.Skip(1).FirstOrDefault(Function(x) x.StartsWith("NOTIFY=", StringComparison.OrdinalIgnoreCase))
                    rcpts.Add({parts(0), notify?.Substring(7)})
                    send("250 2.1.5 Recipient OK")
                ' DATA is accepted even with no sender or recipients, where RFC 5321 has the
                ' server refuse it with 503 or 554.
                Case "DATA"
                    send("354 Start mail input; end with <CRLF>.<CRLF>")
                    Dim body As New MemoryStream()
                    Do
                        Dim l = ReadLine(input)
                        If l Is Nothing Then Return
                        If l(0) = 46 AndAlso (l.Length = 2 AndAlso l(1) = 10 OrElse l.Length = 3 AndAlso l(1) = 13 AndAlso l(2) = 10) Then Exit Do
                        If l(0) = 46 Then body.Write(l, 1, l.Length - 1) Else body.Write(l, 0, l.Length)
                    Loop
                    Dim name = Save(mailFrom, rcpts, body.ToArray())
                    mailFrom = Nothing
                    rcpts.Clear()
                    send("250 2.0.0 OK queued as " & name)
                Case "QUIT"
                    send("221 2.0.0 Bye")
                    Return
                ' HELO, RSET, NOOP and VRFY also end here with 500, though RFC 5321 lists them
                ' among the commands every server must implement.
                Case Else
                    send("500 5.5.2 Command not recognized")
            End Select
        Loop
    End Sub

    ' "FROM:<a@b> SIZE=10 BODY=8BITMIME" -> {address, parameters...}
    Private Function ParsePath(arg As String) As String()
        Dim rest = arg.Substring(arg.IndexOf("<"c) + 1)
        Dim e = rest.IndexOf(">"c)
        Return {rest.Substring(0, e)}.Concat(rest.Substring(e + 1).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)).ToArray()
    End Function

    Private Function Save(from As String, rcpts As List(Of String()), body As Byte()) As String
        Dim n = Interlocked.Increment(mCount)
        Dim name = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & n & ".eml"
        Dim head As New StringBuilder()
        head.Append("X-Envelope-From: " & from & vbCrLf)
        For Each r In rcpts
            head.Append("X-Envelope-To: " & r(0) & vbCrLf)
            If r(1) IsNot Nothing Then head.Append("X-Notify: " & r(1) & vbCrLf)
        Next
        Dim hb = Encoding.UTF8.GetBytes(head.ToString())
        Using f = File.Create(Path.Combine(mFolder, name))
            f.Write(hb, 0, hb.Length)
            f.Write(body, 0, body.Length)
        End Using
        Return name
    End Function

    ' base64 -> text
    Private Function Decode(s As String) As String
        Return Encoding.UTF8.GetString(Convert.FromBase64String(s.Trim()))
    End Function

    Private Function ReadText(s As Stream) As String
        Dim b = ReadLine(s)
        If b Is Nothing Then Return Nothing
        Return Encoding.UTF8.GetString(b).TrimEnd(ChrW(13), ChrW(10))
    End Function

    ' one line as raw bytes including its line end; Nothing at end of stream
    Private Function ReadLine(s As Stream) As Byte()
        Dim buf As New MemoryStream()
        Do
            Dim b = s.ReadByte()
            If b < 0 Then Return If(buf.Length = 0, Nothing, buf.ToArray())
            buf.WriteByte(CByte(b))
            If b = 10 Then Return buf.ToArray()
        Loop
    End Function
End Module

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
                    If authed Then
                        send("503 5.5.1 Already authenticated")
                        Continue Do
                    End If
                    Dim parts = arg.Split(New Char() {" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
                    Dim mech = If(parts.Length > 0, parts(0).ToUpperInvariant(), "")
                    Dim initial = If(parts.Length > 1, parts(1), Nothing)
                    Dim u As String = Nothing
                    Dim p As String = Nothing
                    If mech = "PLAIN" Then
                        If initial Is Nothing Then
                            send("334 ")
                            initial = ReadText(input)
                        End If
                        Dim fields = Decode(initial)?.Split(ChrW(0))
                        If fields Is Nothing OrElse fields.Length <> 3 Then
                            send("501 5.5.2 Cannot decode response")
                            Continue Do
                        End If
                        u = fields(1)
                        p = fields(2)
                    ElseIf mech = "LOGIN" Then
                        If initial Is Nothing Then
                            send("334 VXNlcm5hbWU6")
                            initial = ReadText(input)
                        End If
                        u = Decode(initial)
                        If u IsNot Nothing Then
                            send("334 UGFzc3dvcmQ6")
                            p = Decode(ReadText(input))
                        End If
                        If p Is Nothing Then
                            send("501 5.5.2 Cannot decode response")
                            Continue Do
                        End If
                    Else
                        send("504 5.5.4 Unrecognized authentication type")
                        Continue Do
                    End If
                    If u = mUser AndAlso p = mPassword Then
                        authed = True
                        send("235 2.7.0 Authentication successful")
                    Else
                        send("535 5.7.8 Authentication credentials invalid")
                    End If
                Case "MAIL"
                    Dim addr As String = Nothing
                    Dim params As String() = Nothing
                    If Not authed Then
                        send("530 5.7.0 Authentication required")
                    ElseIf Not ParsePath(arg, "FROM:", addr, params) Then
                        send("501 5.5.4 Syntax: MAIL FROM:<address>")
                    Else
                        mailFrom = addr
                        rcpts.Clear()
                        send("250 2.1.0 Sender OK")
                    End If
                Case "RCPT"
                    Dim addr As String = Nothing
                    Dim params As String() = Nothing
                    If Not authed Then
                        send("530 5.7.0 Authentication required")
                    ElseIf mailFrom Is Nothing Then
                        send("503 5.5.1 Need MAIL command")
                    ElseIf Not ParsePath(arg, "TO:", addr, params) Then
                        send("501 5.5.4 Syntax: RCPT TO:<address>")
                    Else
                        Dim notify = params.FirstOrDefault(Function(x) x.StartsWith("NOTIFY=", StringComparison.OrdinalIgnoreCase))
                        rcpts.Add({addr, notify?.Substring(7)})
                        send("250 2.1.5 Recipient OK")
                    End If
                Case "DATA"
                    If Not authed Then
                        send("530 5.7.0 Authentication required")
                        Continue Do
                    End If
                    If mailFrom Is Nothing OrElse rcpts.Count = 0 Then
                        send("503 5.5.1 Need MAIL and RCPT commands")
                        Continue Do
                    End If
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
                Case Else
                    send("500 5.5.2 Command not recognized")
            End Select
        Loop
    End Sub

    ' "FROM:<a@b> SIZE=10 BODY=8BITMIME" -> address and parameters
    Private Function ParsePath(arg As String, prefix As String, ByRef addr As String, ByRef params As String()) As Boolean
        If Not arg.StartsWith(prefix, StringComparison.OrdinalIgnoreCase) Then Return False
        Dim rest = arg.Substring(prefix.Length).Trim()
        If rest.StartsWith("<") Then
            Dim e = rest.IndexOf(">"c)
            If e < 0 Then Return False
            addr = rest.Substring(1, e - 1)
            rest = rest.Substring(e + 1)
        Else
            Dim e = rest.IndexOf(" "c)
            If e < 0 Then e = rest.Length
            addr = rest.Substring(0, e)
            rest = rest.Substring(e)
        End If
        params = rest.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return True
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

    ' base64 -> text; Nothing when missing, "*" (cancel) or not base64
    Private Function Decode(s As String) As String
        If s Is Nothing OrElse s = "*" Then Return Nothing
        Try
            Return Encoding.UTF8.GetString(Convert.FromBase64String(s.Trim()))
        Catch ex As FormatException
            Return Nothing
        End Try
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

' Stand-in for a GSM modem: answers AT commands on standard input/output and stores each sent SMS as a file.
Imports System.IO
Imports System.Text

Module ModemHost
    Sub Run(folder As String)
        Directory.CreateDirectory(folder)
        Dim input = Console.OpenStandardInput()
        Dim output = Console.OpenStandardOutput()
        Dim send = Sub(s As String)
                       Dim b = Encoding.ASCII.GetBytes(s)
                       output.Write(b, 0, b.Length)
                       output.Flush()
                   End Sub
        Dim textMode = False
        Dim count = 0
        Dim line As New StringBuilder()
        Do
            Dim c = input.ReadByte()
            If c < 0 Then Return
            If c <> 13 AndAlso c <> 10 Then
                line.Append(ChrW(c))
                Continue Do
            End If
            Dim cmd = line.ToString().Trim()
            line.Clear()
            If cmd = "" Then Continue Do
            Dim up = cmd.ToUpperInvariant()
            If up = "AT" OrElse up = "ATE0" OrElse up = "ATE1" Then
                send("OK" & vbCrLf)
            ElseIf up = "AT+CPIN?" Then
                send("+CPIN: READY" & vbCrLf & "OK" & vbCrLf)
            ElseIf up.StartsWith("AT+CPIN=""") AndAlso up.EndsWith("""") AndAlso up.Length > 10 Then
                send("OK" & vbCrLf)
            ElseIf up = "AT+CMGF=1" Then
                textMode = True
                send("OK" & vbCrLf)
            ElseIf up = "AT+CSCS=""GSM""" Then
                send("OK" & vbCrLf)
            ElseIf textMode AndAlso up.StartsWith("AT+CMGS=""") AndAlso up.EndsWith("""") AndAlso up.Length > 10 Then
                Dim number = cmd.Substring(9, cmd.Length - 10)
                Dim afterCr = (c = 13)
                send("> ")
                Dim text As New MemoryStream()
                Do
                    c = input.ReadByte()
                    If c < 0 Then Return
                    If c = 26 OrElse c = 27 Then Exit Do
                    If c = 10 AndAlso afterCr AndAlso text.Length = 0 Then Continue Do ' LF of a CRLF command end
                    text.WriteByte(CByte(c))
                Loop
                If c = 27 Then
                    send("OK" & vbCrLf)
                    Continue Do
                End If
                count += 1
                File.WriteAllText(Path.Combine(folder, count & ".txt"), number & vbLf & Encoding.UTF8.GetString(text.ToArray()))
                send("+CMGS: " & count & vbCrLf & "OK" & vbCrLf)
            Else
                send("ERROR" & vbCrLf)
            End If
        Loop
    End Sub
End Module

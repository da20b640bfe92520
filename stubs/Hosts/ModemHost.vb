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
        Dim count = 0
        Dim line As New StringBuilder()
        Do
            Dim c = input.ReadByte()
            If c < 0 Then Return
            If c <> 13 Then
                line.Append(ChrW(c))
                Continue Do
            End If
            Dim cmd = line.ToString().Trim()
            line.Clear()
            Dim up = cmd.ToUpperInvariant()
            ' Unlisted commands get no reply and nothing is echoed, whereas a standard GSM modem
            ' echoes by default and answers unknown commands with ERROR.
            If up = "AT" OrElse up = "AT+CMGF=1" Then
                send("OK" & vbCrLf)
            ElseIf up = "AT+CPIN?" Then
                send("+CPIN: READY" & vbCrLf & "OK" & vbCrLf)
            ElseIf up.StartsWith("AT+CMGS=""") Then
                Dim number = cmd.Substring(9, cmd.Length - 10)
                send("> ")
                Dim text As New MemoryStream()
                Do
                    c = input.ReadByte()
                    If c < 0 Then Return
                    If c = 26 Then Exit Do
                    text.WriteByte(CByte(c))
                Loop
                count += 1
                File.WriteAllText(Path.Combine(folder, count & ".txt"), number & vbLf & Encoding.UTF8.GetString(text.ToArray()))
                send("+CMGS: " & count & vbCrLf & "OK" & vbCrLf)
            End If
        Loop
    End Sub
End Module

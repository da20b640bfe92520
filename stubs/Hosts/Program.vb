' Entry point of the stand-in hosts: picks smtp, sms or modem from the first argument.
Module Program
    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("usage: Hosts smtp <port> <folder> <user> <password> | sms <port> <folder> <login> <password> <token> | modem <folder>")
            Return 2
        End If
        Select Case args(0)
            Case "smtp"
                SmtpHost.Run(CInt(args(1)), args(2), args(3), args(4))
            Case "sms"
                SmsHost.Run(CInt(args(1)), args(2), args(3), args(4), args(5))
            Case "modem"
                ModemHost.Run(args(1))
            Case Else
                Console.Error.WriteLine("unknown mode: " & args(0))
                Return 2
        End Select
        Return 0
    End Function
End Module

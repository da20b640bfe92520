Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports App.Text

''' <summary>
''' Sends e-mail over SMTP with the profile's mail settings, and the run's report.
''' </summary>
Public Module Mailer
    Public Report As New List(Of String)

    ''' <summary>
    ''' Sends one message to the addresses in address (separated by space, ; or ,). Returns
    ''' {ResultOk, Blank} or {ResultError, message}.
    ''' </summary>
    Public Function Send(address As String, name As String, subject As String, body As String, attachment As String) As String()
        Try
            Dim message As New MimeMessage()
            message.From.Add(New MailboxAddress(Program.Settings(StringTable.KeyMailFromName), Program.Settings(StringTable.KeyMailFrom)))
            For Each recipient As String In address.Split(StringTable.AddressSeparators.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                message.To.Add(New MailboxAddress(name, recipient))
            Next
            message.Subject = subject
            Dim builder As New BodyBuilder()
            builder.HtmlBody = body
            If attachment.Length > 0 Then builder.Attachments.Add(attachment)
            message.Body = builder.ToMessageBody()
            Using client As New SmtpClient()
                client.Connect(Program.Settings(StringTable.KeyMailServer), CInt(Program.Settings(StringTable.KeyMailPort)),
                               If(Program.Settings(StringTable.KeyMailSecure) = StringTable.MailSecureOn, SecureSocketOptions.StartTls, SecureSocketOptions.None))
                client.Authenticate(Program.Settings(StringTable.KeyMailUser), Program.Settings(StringTable.KeyMailPassword))
                client.Send(message)
                client.Disconnect(True)
            End Using
            Return New String() {StringTable.ResultOk, StringTable.Blank}
        Catch ex As Exception
            Return New String() {StringTable.ResultError, ex.Message}
        End Try
    End Function

    ''' <summary>
    ''' Mails the report lines to the report recipient; with no recipient nothing is sent.
    ''' </summary>
    Public Sub SendReport(title As String)
        Dim recipient As String = Program.Settings(StringTable.KeyReportRecipient)
        If recipient.Length = 0 OrElse recipient = StringTable.돸() Then Return
        Dim subject As String = If(title.Length > 0, title, StringTable.ReportSubject) & StringTable.Space & Program.Config.PluginName & StringTable.Space & Now.ToString(StringTable.DateTimeFormat)
        Dim result As String() = Send(recipient, recipient, subject, String.Join(StringTable.ReportLineBreak & Environment.NewLine, Report), StringTable.Blank)
        If result(0) <> StringTable.ResultOk Then Program.Log(StringTable.ErrorPrefix & result(1))
    End Sub
End Module

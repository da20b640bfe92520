''' <summary>
''' The sender's jobs, run as its users run it (mono App.exe ...) against the stand-ins.
''' </summary>
Public Class SenderTests
    Public Sub New()
        ' xUnit runs this constructor before each test, so every sender run starts from a freshly
        ' seeded profile and empty output folders.
        ResetProfile()
    End Sub

    <Fact>
    Public Sub UsageShowsTheUnlicensedNotice()
        ' Run with no arguments, the sender prints its usage text together with the unlicensed
        ' notice.
        Dim output As String = RunSender("")
        Assert.Contains(StringTable.UsageArgs, output)
        Assert.Contains(StringTable.UnlicensedNotice, output)
    End Sub

    <Fact>
    Public Sub EncryptPrintsWhatTheProfileDecrypts()
        ' The encrypt command prints the encrypted text. Trim drops the line ending before the
        ' text is stored as a setting.
        Dim encrypted As String = RunSender("encrypt s3cret!").Trim()
        SetSender(StringTable.돰뎾(), encrypted, StringTable.됈됂())
        Assert.Equal("s3cret!", Program.Settings(StringTable.KeyMailPassword))
        ' A password with a non-ASCII letter, encrypted in-process, must also decrypt back
        ' unchanged through Program.Settings.
        SetSender(StringTable.돰뎾(), Program.Encryptor.Encrypt("hasło"), StringTable.됈됂())
        Assert.Equal("hasło", Program.Settings(StringTable.KeyMailPassword))
    End Sub

    <Fact>
    Public Sub MissingProfileIsNamedAndNothingIsSent()
        Dim output As String = RunSender("run NoSuchProfile")
        ' The missing profile's name is printed between two fixed texts. No folder is created for
        ' it and nothing is mailed.
        Assert.Contains(StringTable.돰뎦() & "NoSuchProfile" & StringTable.돰됈(), output)
        Assert.False(Directory.Exists(Program.Config.pluginRoot & StringTable.뎨됐() & "NoSuchProfile"))
        Assert.Empty(Mails())
    End Sub

    <Fact>
    Public Sub UnhandledErrorIsLogged()
        ' With this value stored, the run fails. The log gets the error prefix but never the end
        ' line.
        SetSender(StringTable.돰뎱(), "127.0.0.1,1", StringTable.돰돵())
        RunSender("run " & Profile)
        Assert.Contains(StringTable.ErrorPrefix, LogText())
        Assert.DoesNotContain(StringTable.LogEnd, LogText())
    End Sub

    <Fact>
    Public Sub TrimLogKeepsTheNewest1000Lines()
        ' 1250 lines are written. TrimLog keeps the last 1000, so the first kept line is 251 (1250
        ' − 1000 + 1).
        File.WriteAllLines(Common.Settings.LogFile, Enumerable.Range(1, 1250).Select(Function(index) "line " & index))
        Program.TrimLog()
        Dim lines As String() = File.ReadAllLines(Common.Settings.LogFile)
        Assert.Equal(1000, lines.Length)
        Assert.Equal("line 251", lines(0))
    End Sub

    <Fact>
    Public Sub RunSendsFilledRemindersAndRecordsThem()
        RunSender("run " & Profile)
        Dim received As String() = Mails()
        Assert.Equal(4, received.Length)
        ' Single requires exactly one mail with the overdue subject for the first invoice.
        Dim first As String = received.Single(Function(mail) mail.Contains("Subject: Overdue payment: invoice FV/1/2026"))
        Assert.Contains("X-Envelope-To: alpha@example.com", first)
        Assert.Contains("Seller Ltd", first)
        ' The subject depends on the invoice's state: overdue, reminder, or due today, one for
        ' each seeded invoice.
        Assert.Contains("Subject: Payment reminder: invoice FV/2/2026", String.Join("", received))
        Assert.Contains("Subject: Payment due today: invoice FV/3/2026", String.Join("", received))
        ' A customer without a valid phone number is reported in a separate mail, and the log
        ' names that customer.
        Assert.Contains(received, Function(mail) mail.Contains("X-Envelope-To: accounts@example.com") AndAlso mail.Contains("no valid phone number"))
        Assert.Equal(2, SmsFiles().Length)
        ' The SMS carries the normalized number with no spaces, and the amount with two decimals.
        Assert.Contains(SmsFiles(), Function(sms) sms.Contains("+48600100200") AndAlso sms.Contains("invoice FV/1/2026, 120.50 PLN"))
        ' The 4 mails and 2 SMS files leave 5 SentLog rows. RemindedEmail is set on the first
        ' invoice once its mail has gone.
        Assert.Equal(5, CInt(Database.Query("SELECT COUNT(*) FROM SentLog").Rows(0)(0)))
        Assert.False(IsDBNull(Database.Query("SELECT RemindedEmail FROM Receivables WHERE InvoiceId = 1").Rows(0)(0)))
        Assert.Contains(StringTable.NoPhoneFor & "Beta SA", LogText())
        Assert.Contains(StringTable.LogEnd, LogText())
    End Sub

    <Fact>
    Public Sub EmailCommandTakesTheIdsOfAFileAndDeletesIt()
        Dim ids As String = Path.GetTempFileName()
        ' The ids file holds the single id 2. The sender deletes the file after reading it.
        File.WriteAllText(ids, "2")
        RunSender("email " & Profile & " """ & ids & """")
        Assert.False(File.Exists(ids))
        Assert.Empty(SmsFiles())
        Assert.Equal(2, Mails().Length)
        Assert.Contains("FV/2/2026", Mails()(0))
        ' Ids may also be given inline, comma separated. Invoices 1 and 3 add 3 mails to the
        ' earlier 2, for 5 in all.
        RunSender("email " & Profile & " 1,3")
        Assert.Equal(5, Mails().Length)
    End Sub

    <Fact>
    Public Sub ResendDaysAndTheSendLimitHoldBackMails()
        ' Three sender settings are stored before two identical email runs. Each run sends only 2
        ' mails.
        SetSender(StringTable.뎨돱(), "7")
        SetSender(StringTable.돰됌(), "True", StringTable.됈됂())
        SetSender(StringTable.돰돓(), "1", StringTable.됈됂())
        RunSender("email " & Profile)
        Assert.Equal(2, Mails().Length)
        RunSender("email " & Profile)
        Assert.Equal(4, Mails().Length)
        ' The 7 stored first reappears in the already-sent log line for the first invoice.
        Assert.Contains(String.Format(StringTable.AlreadySentFormat, "FV/1/2026", 7), LogText())
        Assert.Contains(StringTable.SendLimitReached, LogText())
    End Sub

    <Fact>
    Public Sub GroupedModeSendsOneMailPerCustomerWithTotals()
        SetSender(StringTable.뎨뎳(), StringTable.ModeGroupedAll)
        RunSender("email " & Profile)
        Dim alpha As String = Mails().Single(Function(mail) mail.Contains("X-Envelope-To: alpha@example.com"))
        ' In grouped mode, one mail lists all of a customer's invoices in the subject. The total
        ' is 120.50 + 100.00 = 220.50.
        Assert.Contains("Subject: Your open invoices: FV/1/2026,FV/2/2026", alpha)
        Assert.Contains("220.50 PLN", alpha)
        Assert.Equal(3, Mails().Length)
    End Sub

    <Fact>
    Public Sub ListModeMailsTheReceivablesReport()
        SetSender(StringTable.뎨뎳(), StringTable.ModeList)
        RunSender("run " & Profile)
        ' List mode sends a single report mail. It has one line per invoice with customer and due
        ' date, and the total 520.50, the same grand total the main window shows.
        Dim report As String = Mails().Single()
        Assert.Contains(StringTable.ListReportTitle, report)
        Assert.Contains("FV/3/2026 Beta SA, due " & Today.ToString(StringTable.DateFormat), report)
        Assert.Contains(StringTable.TotalPrefix & "520.50", report)
    End Sub

    <Fact>
    Public Sub StatusCommandSavesTheGatewaysStatuses()
        SetSender(StringTable.뎨뎳(), StringTable.Sms)
        RunSender("run " & Profile)
        ' The status command prints one value per line. Splitting on both line feed and carriage
        ' return, and dropping empty entries, makes the comparison independent of the line ending.
        Assert.Equal({"2", "1", "2"}, RunSender("status " & Profile).Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Equal(2, CInt(Database.Query("SELECT COUNT(*) FROM SentLog WHERE Status = 'delivered'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub SmsGoesThroughApiBAndTheModem()
        ' Both columns are set to API B. Every SMS file then starts with "b".
        SetSender(StringTable.돰뎲(), StringTable.SmsApiB, StringTable.돰돫())
        SetSender(StringTable.돰됅(), StringTable.SmsApiB, StringTable.돰돫())
        RunSender("sms " & Profile)
        Assert.Equal(2, SmsFiles().Length)
        Assert.All(SmsFiles(), Sub(sms) Assert.StartsWith("b", sms))
        SetSender(StringTable.돰뎲(), StringTable.SmsModem, StringTable.돰돫())
        ' The modem run needs the Mono config from MonoConfigForPty. The modem gets the number in
        ' its spaced form, not the normalized one used by the gateways.
        RunSender("sms " & Profile & " 1", MonoConfigForPty())
        Dim modem As String = File.ReadAllText(Directory.GetFiles(Path.Combine(StandIns, "modem")).Single())
        Assert.Contains("+48 600 100 200", modem)
    End Sub

    <Fact>
    Public Sub CtrlCLogsTheCancelAndEndLines()
        SetSender(StringTable.돰돚(), "True", StringTable.됈됂())
        SetSender(StringTable.돰돟(), "3", StringTable.됈됂())
        Dim sender As Process = StartSender("run " & Profile)
        ' Reading the first output line blocks until the sender has printed "3", so SIGINT is sent
        ' only after the run has started.
        Assert.Equal("3", sender.StandardOutput.ReadLine())
        ' kill -INT delivers the same signal as Ctrl+C in a terminal.
        Process.Start("kill", "-INT " & sender.Id).WaitForExit()
        Assert.True(sender.WaitForExit(20000))
        Dim lines As String() = File.ReadAllLines(Common.Settings.LogFile)
        ' The cancel line comes second to last and the end line last, so the run is logged as
        ' ended even when stopped.
        Assert.EndsWith(StringTable.CancelledByUser, lines(lines.Length - 2))
        Assert.EndsWith(StringTable.LogEnd, lines(lines.Length - 1))
    End Sub
End Class

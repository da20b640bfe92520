' Sends payment reminders for invoices by email and SMS, or builds a listing report, for a plugin
' chosen on the command line. Main installs exit handlers, checks the license and then dispatches
' on the first argument: encrypt a value, refresh stored SMS statuses, or run one of three send
' commands. The send commands load the plugin's settings and template values into module state,
' load invoice rows, switch off channels whose settings are incomplete, and then hand the rows to
' ListInvoices, SendGrouped or SendPerInvoice. Those routines add lines to Mailer.Report, which
' Main then sends. Progress goes to the console as a step count followed by each step number, and
' each action is appended to a per-plugin log file that is trimmed at the end of a run.
Imports System.IO
Imports System.Threading
Imports App.Text

Public Module Program

    ''' <summary>
    ''' Placeholder values shared by every template fill in a run. It stays Nothing until Main loads
    ''' it after Config.LoadSettings, so the send routines must only run after that point.
    ''' </summary>
    Private templateValues As Dictionary(Of String, String)
    ''' <summary>
    ''' Plugin settings keyed by StringTable key constants, all stored as strings. Callers convert
    ''' them on use, to Boolean with CBool or by implicit conversion, and to numbers with
    ''' Integer.Parse, CInt or comparison. Main overwrites the mode entry for the email and SMS
    ''' commands.
    ''' </summary>
    Public Settings As New Dictionary(Of String, String)
    Public Encryptor As New App.Settings.TextCipher
    Public Config As New App.Settings.PluginSettings
    Public License As New LicenseCheck
    ''' <summary>
    ''' Set by Main when the license check fails. In this module it only adds a notice to the usage
    ''' text and the test-mode line to the log.
    ''' </summary>
    Public Unlicensed As Boolean = False
    Public ComputerName As String = Environment.MachineName()
    ''' <summary>
    ''' Main sets both flags when the third argument supplies the invoices. ManualRun makes both
    ''' send routines skip their day thresholds.
    ''' </summary>
    Public ManualRun, ManualInput As Boolean
    Private invoiceSource As New InvoiceData

    ''' <summary>
    ''' Logs the exception message and stack trace, then ends the process with exit code 0.
    ''' </summary>
    Public Sub OnUnhandledException(sender As Object, e As UnhandledExceptionEventArgs)
        Dim ex As Exception = CType(e.ExceptionObject, Exception)
        Common.LogError(ex.Message, ex.StackTrace)
        Environment.Exit(0)
    End Sub
    ''' <summary>
    ''' Ctrl+C cancels the default termination, writes the cancel and end lines to the log and exits
    ''' with code 0. Ctrl+Break matches no action in the Select, so control reaches End and the
    ''' process stops at once without logging.
    ''' </summary>
    Public Sub OnCancelKeyPress(sender As Object, e As ConsoleCancelEventArgs)
        Select Case e.SpecialKey
            Case ConsoleSpecialKey.ControlC
                e.Cancel = True
                Log(StringTable.CancelledByUser)
                Log(StringTable.LogEnd)
                Environment.Exit(0)
            Case ConsoleSpecialKey.ControlBreak
        End Select
        End
    End Sub
    Sub Main(ByVal args As String())
        Dim data As DataTable
        ' Any failure while installing the handlers is ignored, and the run continues without
        ' them.
        Try
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnUnhandledException
            AddHandler Console.CancelKeyPress, AddressOf OnCancelKeyPress
            ConsoleInterrupt.Forward()
            ' With TreatControlCAsInput set, Ctrl+C is delivered as ordinary keyboard input
            ' instead of raising the CancelKeyPress event.
            Console.TreatControlCAsInput = True
        Catch ex As Exception
        End Try

        ' Both channels start enabled. Only the settings checks after the invoices are loaded
        ' switch them off, and the send routines receive the final values.
        Dim sendEmails, sendSms As Boolean
        sendEmails = True
        sendSms = True

        ' The license is checked before argument handling, so the usage text can already show the
        ' unlicensed notice.
        License.Check()
        If License.IsValid() = False Then Unlicensed = True

        ' With fewer than two arguments, the program prints version, description and usage and
        ' exits without touching the log.
        If args.Length < 2 Then
            Console.WriteLine(StringTable.VersionLabel + Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString())
            Console.WriteLine(StringTable.Description)
            Console.WriteLine(StringTable.Blank)
            Console.WriteLine(StringTable.UsagePrefix + IO.Path.GetFileName(Process.GetCurrentProcess().MainModule.FileName) + StringTable.UsageArgs)
            If Unlicensed = True Then Console.WriteLine(StringTable.UnlicensedNotice)
            Exit Sub
        ElseIf args.Length >= 2 Then
            ' The encrypt command needs no plugin. It prints the encrypted second argument and
            ' exits. An empty second argument falls through to the later command tests.
            If args(0) = StringTable.CmdEncrypt AndAlso args(1).Length > 0 Then
                Console.WriteLine(Encryptor.Encrypt(args(1).ToString()))
                Exit Sub
            ElseIf args(0) = StringTable.CmdStatus AndAlso Config.SelectPlugin(args(1).ToString()) Then
                Config.LoadSettings()
                ' The output is the progress the front end reads: the number of steps, then each
                ' step done.
                Console.WriteLine(2)
                Log(StringTable.LogStatusCheck + Config.PluginName)
                ' The flow is: collect the IDs of SMS messages still pending, ask the gateway for
                ' their statuses, and store the returned ID-to-status map.
                Dim pendingIds As List(Of String) = Database.GetPendingSmsIds()
                Log(StringTable.CheckingStatuses)
                Dim statuses As Dictionary(Of String, String) = SmsGateway.GetStatuses(pendingIds)
                Console.WriteLine(1) : Log(StringTable.SavingStatuses)
                Database.SaveSmsStatuses(statuses)
                Console.WriteLine(2)
                Log(StringTable.LogEnd)
            End If

            ' Config.SelectPlugin is called only for these three commands. If it fails, the program ends
            ' with no log line.
            If (args(0) = StringTable.CmdRun Or args(0) = StringTable.CmdEmail Or args(0) = StringTable.CmdSms) AndAlso Config.SelectPlugin(args(1).ToString()) Then
                ' Settings must be loaded before any Settings lookup below, and before
                ' templateValues, which the send routines merge into every template.
                Config.LoadSettings()
                templateValues = Common.LoadTemplateValues()
                ' A blank version skips the check. Otherwise the part before the first dot is read
                ' as the major number: "10.50.1" gives 10, which is below 11, so a warning is
                ' logged and the run continues. A non-numeric first part makes CInt throw.
                Dim version As String = Common.GetServerVersion()
                If version <> StringTable.Blank Then
                    Dim versionParts As String() = version.Split("."c)
                    If CInt(versionParts(0)) < 11 Then Log(StringTable.OldServerVersion)
                End If
                ' The email and SMS commands narrow the configured mode to one channel. A mode
                ' containing the group marker becomes the grouped variant, and any other mode
                ' becomes the plain variant. The run command keeps the mode as configured.
                If args(0) = StringTable.CmdEmail And Settings(StringTable.KeyMode).Contains(StringTable.GroupMarker) Then
                    Settings(StringTable.KeyMode) = StringTable.ModeGroupedEmail
                ElseIf args(0) = StringTable.CmdEmail And Settings(StringTable.KeyMode).Contains(StringTable.GroupMarker) = False Then
                    Settings(StringTable.KeyMode) = StringTable.Email
                End If
                If args(0) = StringTable.CmdSms And Settings(StringTable.KeyMode).Contains(StringTable.GroupMarker) Then
                    Settings(StringTable.KeyMode) = StringTable.ModeGroupedSms
                ElseIf args(0) = StringTable.CmdSms And Settings(StringTable.KeyMode).Contains(StringTable.GroupMarker) = False Then
                    Settings(StringTable.KeyMode) = StringTable.Sms
                End If

                Log(StringTable.LogStart + Config.PluginName)

                ' The KeyTestMode setting must hold text that CBool accepts, such as "True" or
                ' "False". The notice is written when test mode is on or the license is invalid.
                If CBool(Settings(StringTable.KeyTestMode)) Or Unlicensed = True Then Log(StringTable.TestModeNotice)
                Log(StringTable.LogMode + Settings(StringTable.KeyMode))

                ' Only exactly three arguments count as manual input. The third argument is read
                ' as a file path when it contains no list separator and names an existing file.
                ' Otherwise the argument itself is passed as the invoice data.
                If args.Length = 3 Then
                    If args(2).Contains(StringTable.ListSeparator) = False AndAlso IO.File.Exists(args(2)) Then
                        data = invoiceSource.LoadInvoices(IO.File.ReadAllText(args(2)), False)
                    Else
                        data = invoiceSource.LoadInvoices(args(2).ToString, False)
                    End If
                    ManualInput = True
                    ManualRun = True
                    Log(StringTable.LogManualRun & data.Rows.Count)
                Else
                    ' Without manual input, the invoice source loads the rows itself.
                    data = invoiceSource.LoadInvoices(False)
                End If

                ' The modes that send mail (all, email, grouped email and list) need a server,
                ' port, user and password. If any of the four is empty, the problem is logged and
                ' email is disabled for the whole run.
                If (Settings(StringTable.KeyMode) = StringTable.ModeAll Or Settings(StringTable.KeyMode) = StringTable.Email Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedEmail Or Settings(StringTable.KeyMode) = StringTable.ModeList) And (Settings(StringTable.KeyMailServer).Length = 0 Or Settings(StringTable.KeyMailPort).Length = 0 Or Settings(StringTable.KeyMailUser).Length = 0 Or Settings(StringTable.KeyMailPassword).Length = 0) Then Log(StringTable.MailSettingsMissing) : sendEmails = False
                ' Each SMS check applies only to SMS-sending modes and disables only the SMS
                ' channel. This one catches a blank provider, the next needs login, password and
                ' sender for the first API provider, and the last needs a port for the modem.
                If (Settings(StringTable.KeyMode) = StringTable.ModeAll Or Settings(StringTable.KeyMode) = StringTable.Sms Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedSms) And Settings(StringTable.KeySmsProvider) = StringTable.Blank Then Log(StringTable.SmsProviderMissing) : sendSms = False
                If (Settings(StringTable.KeyMode) = StringTable.ModeAll Or Settings(StringTable.KeyMode) = StringTable.Sms Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedSms) And Settings(StringTable.KeySmsProvider) = StringTable.SmsApiA And (Settings(StringTable.KeySmsLogin).Length = 0 Or Settings(StringTable.KeySmsPassword).Length = 0 Or Settings(StringTable.KeySmsSender).Length = 0) Then Log(StringTable.SmsApiSettingsMissing) : sendSms = False
                If (Settings(StringTable.KeyMode) = StringTable.ModeAll Or Settings(StringTable.KeyMode) = StringTable.Sms Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedSms) And Settings(StringTable.KeySmsProvider) = StringTable.SmsModem And Settings(StringTable.KeyModemPort).Length = 0 Then Log(StringTable.ModemSettingsMissing) : sendSms = False

                ' List mode only reports and sends the report under the list title. Every other
                ' mode sends through the grouped or per-invoice routine and then mails the report
                ' with a blank title.
                If Settings(StringTable.KeyMode) = StringTable.ModeList Then
                    ListInvoices(data)
                    Mailer.SendReport(StringTable.ListReportTitle)
                Else
                    If Settings(StringTable.KeyMode) = StringTable.ModeGroupedAll Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedEmail Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedSms Then
                        SendGrouped(data, sendEmails, sendSms)
                    Else
                        SendPerInvoice(data, sendEmails, sendSms)
                    End If

                    Mailer.SendReport(StringTable.Blank)
                End If
                Log(StringTable.LogEnd)

                ' Trimming runs after the final log line, so the kept tail includes this run's end
                ' marker.
                TrimLog()

                ' A file named by the third argument is deleted once the run finishes, so an input
                ' file is used only once. Inline data names no existing file, so nothing is
                ' deleted. This check also runs when more than three arguments were given.
                If args.Length >= 3 Then
                    If IO.File.Exists(args(2).ToString) Then IO.File.Delete(args(2))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one report line per row, giving the row's due state and the last email and SMS dates,
    ''' and ends with the rounded sum of the amount column. It sends nothing and changes no records.
    ''' </summary>
    Public Sub ListInvoices(table As DataTable)
        Dim total As Decimal = 0
        For Each row As DataRow In table.Rows
            Dim age As TimeSpan, customer As Object, email As Object, phone As Object
            ' TimeSpan.Days is the whole-day part and truncates toward zero. A due date of today
            ' at midnight, seen in the afternoon, gives about 0.6 days, so Days is 0. A due date
            ' 0.5 days ahead also gives 0, and 1.5 days ahead gives -1.
            age = Now - DateTime.Parse(CStr(row(StringTable.ColDueDate)))
            customer = row(StringTable.ColCustomer)
            ' IIf evaluates both arms, so ToString runs on the cell even when it holds DBNull.
            email = IIf(IsDBNull(row(StringTable.Email)), StringTable.Blank, row(StringTable.Email).ToString())
            phone = IIf(IsDBNull(row(StringTable.ColPhone)), StringTable.Blank, row(StringTable.ColPhone).ToString())
            Dim attachment As Object = IIf(IsDBNull(row(StringTable.ColAttachment)), StringTable.Blank, row(StringTable.ColAttachment).ToString())
            Dim state As String = StringTable.Blank, lastSent As String = StringTable.Blank
            ' All comparisons are in whole days.
            If age.Days = 0 Then
                state = StringTable.DueToday
            ElseIf age.Days < 0 Then
                state = StringTable.NotYetDue
            ElseIf age.Days >= Integer.Parse(Settings(StringTable.KeyOverdueDays)) Then
                state = StringTable.Overdue
            Else
                state = StringTable.Overdue
            End If
            Dim lastMail As Object,
                lastSms As Object

            ' Email history is looked up under the email kind constant, and SMS history under the
            ' Sms constant. A Nothing result is shown as the "never" text.
            lastMail = InvoiceData.LastSent(CStr(row(StringTable.ColInvoiceNumber)), StringTable.EmailKind)
            lastSms = InvoiceData.LastSent(CStr(row(StringTable.ColInvoiceNumber)), StringTable.Sms)
            lastSent = StringTable.LastSentPrefix &
                     If(lastMail = Nothing, StringTable.Never, lastMail) &
                     StringTable.LastSentSmsPrefix &
                     If(lastSms = Nothing, StringTable.Never, lastSms)
            Mailer.Report.Add(Templates.Fill(StringTable.ListLinePrefix & state & StringTable.ListLineMiddle & lastSent & StringTable.LineSuffix, row, Nothing))
            ' The amount cell is added by late binding, so it must convert to a number. A DBNull
            ' cell would fail here.
            total += row(StringTable.ColAmount)
        Next
        ' The total is rounded to two decimals only for display; it keeps full precision while
        ' summing.
        Mailer.Report.Add(StringTable.TotalPrefix + Math.Round(total, 2).ToString() + StringTable.TotalSuffix)
    End Sub
    ''' <summary>
    ''' Sends one combined message per customer covering all of that customer's qualifying invoices.
    ''' The first row seen for each customer ID supplies the name, email, phone and attachment. For
    ''' each customer, the rows that pass the day filter are collected into text lists and totals,
    ''' turned into placeholder values, and used to fill the subject, mail body and SMS text.
    ''' </summary>
    Public Sub SendGrouped(table As DataTable, withEmail As Boolean, withSms As Boolean)
        ' The key is the customer ID. Because a key is added only once, the first row in table
        ' order is the one that represents the customer.
        Dim customers As New Dictionary(Of Integer, DataRow)
        For Each row As DataRow In table.Rows
            If Not customers.ContainsKey(CInt(row(StringTable.ColCustomerId))) Then
                customers.Add(CInt(row(StringTable.ColCustomerId)), row)
            End If
        Next
        ' The progress total is the number of distinct customers, not the number of rows.
        Console.WriteLine(customers.Count)
        Dim counter As Integer = 1, sent As Integer = 0, total As Decimal = 0, interest As New InterestCalculator
        For Each customer As KeyValuePair(Of Integer, DataRow) In customers
            Console.WriteLine(counter)
            ' The sent counter grows only on email attempts, so the limit counts emails. The check
            ' runs before the throttle sleep. Once sent equals the limit, no further customer is
            ' processed.
            If Settings(StringTable.KeyLimitSends) AndAlso sent = Settings(StringTable.KeySendLimit) Then Log(StringTable.SendLimitReached) : Exit For
            ' The pause runs before every customer, including the first. A setting of 3 waits 3000
            ' ms each time.
            If Settings(StringTable.KeyThrottle) Then Thread.Sleep(CInt(Settings(StringTable.KeyThrottleSeconds)) * 1000)
            ' The counter is printed before it is incremented, so the console shows the 1-based
            ' index of the current customer.
            counter += 1
            Dim labelItems As New List(Of String),
                text2Items As New List(Of String),
                text3Items As New List(Of String),
                text4Items As New List(Of String),
                labelShortItems As New List(Of String),
                text2ShortItems As New List(Of String),
                text3ShortItems As New List(Of String),
                text4ShortItems As New List(Of String),
                invoiceNumbers As New List(Of String),
                invoiceIds As New List(Of Integer),
                amount As Double = 0,
                balance As Double = 0,
                currencyTotals As New Dictionary(Of String, Double),
                interestTotal As Decimal = 0,
                values As New Dictionary(Of String, String)
            Dim subject, body, smsText As String, result As String() = {}
            Dim customerName As Object = customer.Value(StringTable.ColCustomer),
                email As Object = IIf(IsDBNull(customer.Value(StringTable.Email)), StringTable.Blank, customer.Value(StringTable.Email).ToString()),
                phone As Object = IIf(IsDBNull(customer.Value(StringTable.ColPhone)), StringTable.Blank, customer.Value(StringTable.ColPhone).ToString()),
                attachment As Object = IIf(CBool(Settings(StringTable.KeyUseAttachments)) AndAlso Not IsDBNull(customer.Value(StringTable.ColAttachment)), customer.Value(StringTable.ColAttachment).ToString(), StringTable.Blank)

            ' The whole table is scanned once per customer and filtered by customer ID, so the
            ' work grows with customers times rows.
            For Each invoice As DataRow In table.Rows
                If invoice(StringTable.ColCustomerId) = customer.Key Then
                    Dim age As TimeSpan = Now - DateTime.Parse(CStr(invoice(StringTable.ColDueDate)))
                    ' An invoice is included when the per-customer-days setting is off, when the
                    ' run is manual, or when its age is strictly greater than its own reminder
                    ' days. With reminder days 7, an age of 7 is skipped and an age of 8 is
                    ' included.
                    If (CBool(Settings(StringTable.KeyPerCustomerDays)) And Not ManualRun) = False OrElse Not (age.Days <= invoice(StringTable.ColReminderDays)) Then

                        Dim label As String,
                            text3 As String,
                            text2 As String,
                            text4 As String
                        ' Only overdue invoices, with an age of one day or more, add their ID to
                        ' invoiceIds. Invoices due today or not yet due appear in the texts but
                        ' are never marked as reminded.
                        If age.Days = 0 Then
                            label = StringTable.DueToday
                            text2 = StringTable.DueTodayText2
                            text3 = StringTable.DueTodayText3
                            text4 = StringTable.DueTodayText4
                        ElseIf age.Days < 0 Then
                            label = StringTable.NotYetDue
                            text2 = StringTable.NotYetDueText2
                            text3 = StringTable.NotYetDueText3
                            text4 = StringTable.NotYetDueText4
                        Else
                            label = StringTable.Overdue
                            text2 = StringTable.OverdueText2
                            text3 = StringTable.OverdueText3
                            text4 = StringTable.OverdueText4
                            invoiceIds.Add(CInt(invoice(StringTable.ColInvoiceId)))
                        End If
                        ' Each included invoice adds one item to eight parallel lists: four texts
                        ' (label, text2, text3, text4) in a long form and a short form. The short
                        ' text2 uses its own suffix.
                        labelItems.Add(Templates.Fill(StringTable.ItemPrefix & label & StringTable.ItemSuffix, invoice, Nothing))
                        text2Items.Add(Templates.Fill(StringTable.ItemPrefix & text2 & StringTable.ItemSuffix, invoice, Nothing))
                        text3Items.Add(Templates.Fill(StringTable.ItemPrefix & text3 & StringTable.ItemSuffix, invoice, Nothing))
                        text4Items.Add(Templates.Fill(StringTable.ItemPrefix & text4 & StringTable.ItemSuffix, invoice, Nothing))
                        labelShortItems.Add(Templates.Fill(StringTable.ItemPrefix & label & StringTable.ItemSuffixShort, invoice, Nothing))
                        text2ShortItems.Add(Templates.Fill(StringTable.ItemPrefix & text2 & StringTable.ItemSuffixShort2, invoice, Nothing))
                        text3ShortItems.Add(Templates.Fill(StringTable.ItemPrefix & text3 & StringTable.ItemSuffixShort, invoice, Nothing))
                        text4ShortItems.Add(Templates.Fill(StringTable.ItemPrefix & text4 & StringTable.ItemSuffixShort, invoice, Nothing))
                        invoiceNumbers.Add(CStr(invoice(StringTable.ColInvoiceNumber)))
                        ' The amount and balance cells are parsed from their string form with the
                        ' current culture. Interest is computed per invoice from its due date and
                        ' amount, then summed.
                        amount += Double.Parse(CStr(invoice(StringTable.ColAmount)))
                        balance += Double.Parse(CStr(invoice(StringTable.ColBalance)))
                        interestTotal += interest.Calculate(DateTime.Parse(CStr(invoice(StringTable.ColDueDate))), CDec(Double.Parse(CStr(invoice(StringTable.ColAmount)))))
                        ' Sums per currency code feed the summary rows and the currency-totals
                        ' placeholder.
                        Common.AddToTotals(currencyTotals, CStr(invoice(StringTable.ColCurrency)), CDbl(invoice(StringTable.ColCurrencyAmount)))
                    End If
                End If
            Next
            ' The summary rows are added even when no invoice qualified. In that case the lists
            ' are built, but the check on invoiceNumbers stops any sending.
            labelItems.Add(StringTable.SummaryRow1 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            text2Items.Add(StringTable.SummaryRow2 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            text3Items.Add(StringTable.SummaryRow3 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            text4Items.Add(StringTable.SummaryRow4 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            labelShortItems.Add(StringTable.SummaryRow5 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            text2ShortItems.Add(StringTable.SummaryRow6 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            text3ShortItems.Add(StringTable.SummaryRow7 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            text4ShortItems.Add(StringTable.SummaryRow8 & Common.FormatTotals(currencyTotals) & StringTable.SummaryRowSuffix)
            values.Add(StringTable.TplList1, StringTable.ListOpen1 & String.Join(StringTable.ItemSeparator, labelItems) & StringTable.ListClose)
            ' TplList2 gets the text3 items and TplList3 gets the text2 items. The short lists
            ' follow the same mapping.
            values.Add(StringTable.TplList2, StringTable.ListOpen2 & String.Join(StringTable.ItemSeparator, text3Items) & StringTable.ListClose)
            values.Add(StringTable.TplList3, StringTable.ListOpen3 & String.Join(StringTable.ItemSeparator, text2Items) & StringTable.ListClose)
            values.Add(StringTable.TplList4, StringTable.ListOpen4 & String.Join(StringTable.ItemSeparator, text4Items) & StringTable.ListClose)
            values.Add(StringTable.TplList5, StringTable.ListOpen5 & String.Join(StringTable.ItemSeparator, labelShortItems) & StringTable.ListClose)
            values.Add(StringTable.TplList6, StringTable.ListOpen6 & String.Join(StringTable.ItemSeparator, text3ShortItems) & StringTable.ListClose)
            values.Add(StringTable.TplList7, StringTable.ListOpen7 & String.Join(StringTable.ItemSeparator, text2ShortItems) & StringTable.ListClose)
            values.Add(StringTable.TplList8, StringTable.ListOpen8 & String.Join(StringTable.ItemSeparator, text4ShortItems) & StringTable.ListClose)
            ' The invoice numbers are joined with the same list separator constant that Main uses
            ' to tell inline input from a file path.
            values.Add(StringTable.TplInvoiceNumbers, String.Join(StringTable.ListSeparator, invoiceNumbers))
            values.Add(StringTable.TplTotalAmount, amount.ToString)
            values.Add(StringTable.TplInterest, interestTotal.ToString)
            values.Add(StringTable.TplCurrencyTotals, Common.FormatTotals(currencyTotals))
            ' Union removes only pairs that match in both key and value. If templateValues has a
            ' key that also appears here with a different value, ToDictionary throws on the
            ' duplicate key.
            subject = Templates.Fill(Settings(StringTable.KeyGroupSubject), customer.Value, values.Union(templateValues).ToDictionary(Function(pair) pair.Key, Function(pair) pair.Value))
            body = Templates.FillFile(StringTable.GroupMailTemplate, customer.Value, values.Union(templateValues).ToDictionary(Function(pair) pair.Key, Function(pair) pair.Value))
            smsText = Templates.Fill(Settings(StringTable.KeyGroupSmsText), customer.Value, values.Union(templateValues).ToDictionary(Function(pair) pair.Key, Function(pair) pair.Value))
            ' A count of zero converts to False, so a customer with no qualifying invoice gets no
            ' message, no report line, and adds nothing to the total.
            If invoiceNumbers.Count Then
                If withEmail And (Settings(StringTable.KeyMode) = StringTable.ModeGroupedAll Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedEmail) Then
                    ' A customer without an email gets a report line and a log entry. No send is
                    ' attempted, and sent does not grow.
                    If email.ToString.Length > 0 Then
                        result = Mailer.Send(email.ToString, customerName.ToString, subject, body, attachment.ToString)
                        ' The attempt counts toward the send limit whether it succeeded or failed.
                        sent += 1
                        Dim status As String = StringTable.Blank
                        If result(0) = StringTable.ResultOk Then status = StringTable.StatusSent Else status = StringTable.StatusFailed
                        ' Only the overdue invoice IDs collected above are marked, and only when
                        ' the setting is on.
                        If Settings(StringTable.KeyMarkReminded) Then InvoiceData.MarkReminded(StringTable.ReminderKindEmail, customerName.ToString, invoiceIds)
                        Mailer.Report.Add(Templates.Fill(StringTable.GroupMailLogPrefix & result(0).ToLower & StringTable.ResultSeparator & status & StringTable.LineSuffix, customer.Value, values))
                        ' The representative row is overwritten with the joined invoice numbers
                        ' and the summed amount and balance, so the record that SaveSent stores
                        ' covers the whole group. The row belongs to the table passed in, so the
                        ' table changes as well.
                        customer.Value(StringTable.ColInvoiceNumber) = String.Join(StringTable.ListSeparator, invoiceNumbers)
                        customer.Value(StringTable.ColAmount) = amount.ToString
                        customer.Value(StringTable.ColBalance) = balance.ToString
                        Database.SaveSent(StringTable.EmailKind, customer.Value, result)
                    Else
                        Mailer.Report.Add(Templates.Fill(StringTable.GroupNoEmail, customer.Value, values))
                        Log(StringTable.NoEmailFor + customerName.ToString)
                    End If
                End If
                If withSms And (Settings(StringTable.KeyMode) = StringTable.ModeGroupedAll Or Settings(StringTable.KeyMode) = StringTable.ModeGroupedSms) Then
                    ' The number is normalized and validated through SmsGateway whichever provider
                    ' is configured.
                    If SmsGateway.IsValidNumber(SmsGateway.NormalizeNumber(CStr(phone))) Then
                        Dim smsStatus As String
                        smsStatus = StringTable.Blank
                        ' KeySmsProvider only decides that an API is used. The separate KeySmsApi
                        ' setting, lower-cased, chooses which gateway class sends.
                        If Settings(StringTable.KeySmsProvider) = StringTable.SmsApiA Or Settings(StringTable.KeySmsProvider) = StringTable.SmsApiB Then
                            Select Case Settings(StringTable.KeySmsApi).ToString.ToLower()
                                Case StringTable.SmsApiA
                                    result = SmsGateway.Send(SmsGateway.NormalizeNumber(CStr(phone)), smsText)
                                    If result(0) = StringTable.ResultOk Then
                                        smsStatus = StringTable.StatusSent
                                    Else
                                        ' On failure, the second element of the result carries the
                                        ' gateway's error code, which is turned into readable text
                                        ' for the report.
                                        smsStatus = StringTable.SmsErrorPrefix & SmsGateway.DescribeError(result(1)) & StringTable.SmsErrorSuffix
                                    End If
                                Case StringTable.SmsApiB
                                    result = SmsGatewayAlt.Send(SmsGatewayAlt.NormalizeNumber(CStr(phone)), smsText)
                                    If result(0) = StringTable.ResultOk Then
                                        smsStatus = StringTable.StatusSent
                                    Else
                                        smsStatus = StringTable.SmsErrorPrefix & SmsGatewayAlt.DescribeError(result(1)) & StringTable.SmsErrorSuffix
                                    End If
                            End Select
                        End If
                        If Settings(StringTable.KeySmsProvider) = StringTable.SmsModem Then
                            ' A modem connection is opened and closed for each message. The modem
                            ' receives the phone number as stored, not the normalized form.
                            Dim modem As New GsmModem(Settings(StringTable.KeyModemPort), Settings(StringTable.KeyModemOption1), Settings(StringTable.KeyModemOption2))
                            modem.Open()
                            Dim modemResult As Boolean = modem.Send(CStr(phone), smsText)
                            modem.Close()
                            If modemResult Then
                                smsStatus = StringTable.StatusSent
                                ' The modem's Boolean result is turned into the same two-element
                                ' shape the gateways return, so the report line and SaveSent can
                                ' treat all providers alike.
                                result = New String() {StringTable.ResultOk, StringTable.Blank}
                            Else
                                smsStatus = StringTable.StatusFailed
                                result = New String() {StringTable.ResultError, StringTable.Blank}
                            End If
                        End If
                        If Settings(StringTable.KeyMarkReminded) Then InvoiceData.MarkReminded(StringTable.ReminderKindSms, customerName.ToString, invoiceIds)
                        Mailer.Report.Add(Templates.Fill(StringTable.GroupSmsLogPrefix & result(0).ToLower & StringTable.ResultSeparator & smsStatus & StringTable.LineSuffix, customer.Value, values))
                        customer.Value(StringTable.ColInvoiceNumber) = String.Join(StringTable.ListSeparator, invoiceNumbers)
                        customer.Value(StringTable.ColAmount) = amount.ToString
                        customer.Value(StringTable.ColBalance) = balance.ToString
                        Database.SaveSent(StringTable.Sms, customer.Value, result)
                    Else
                        Mailer.Report.Add(Templates.Fill(StringTable.GroupNoPhone, customer.Value, values))
                        Log(StringTable.NoPhoneFor + customerName.ToString)
                    End If
                End If
                ' Only customers that had at least one qualifying invoice add their summed amount
                ' to the report total.
                total += amount
            End If
        Next
        Mailer.Report.Add(StringTable.TotalPrefix + Math.Round(total, 2).ToString() + StringTable.TotalSuffix)
    End Sub
    ''' <summary>
    ''' Sends one message per invoice row, chosen by the invoice's age. Each channel is skipped when
    ''' the invoice history shows that channel was already sent. When the table is Nothing, nothing
    ''' is printed or reported, not even the total.
    ''' </summary>
    Public Sub SendPerInvoice(table As DataTable, withEmail As Boolean, withSms As Boolean)
        If table Is Nothing = False Then
            Console.WriteLine(table.Rows.Count)
            Dim counter As Integer = 1, sent As Integer = 0, total As Decimal = 0
            For Each row As DataRow In table.Rows
                Console.WriteLine(counter)
                ' As in the grouped routine, only email attempts count toward the limit, and the
                ' check runs before the throttle pause.
                If Settings(StringTable.KeyLimitSends) AndAlso sent = Settings(StringTable.KeySendLimit) Then Log(StringTable.SendLimitReached) : Exit For
                If Settings(StringTable.KeyThrottle) Then Thread.Sleep(CInt(Settings(StringTable.KeyThrottleSeconds)) * 1000)
                counter += 1
                ' The global minimum-days setting is the default threshold for every row.
                Dim age As TimeSpan = Now - DateTime.Parse(CStr(row(StringTable.ColDueDate))),
                    customer As Object = row(StringTable.ColCustomer),
                    email As Object = IIf(IsDBNull(row(StringTable.Email)), StringTable.Blank, row(StringTable.Email).ToString()),
                    phone As Object = IIf(IsDBNull(row(StringTable.ColPhone)), StringTable.Blank, row(StringTable.ColPhone).ToString()),
                    attachment As Object = IIf(CBool(Settings(StringTable.KeyUseAttachments)) AndAlso Not IsDBNull(row(StringTable.ColAttachment)), row(StringTable.ColAttachment).ToString(), StringTable.Blank),
                    threshold As String = Settings(StringTable.KeyMinDays)
                ' With per-customer days on, the row's own reminder-days value replaces the global
                ' minimum for this invoice.
                If Settings(StringTable.KeyPerCustomerDays) Then threshold = Integer.Parse(CStr(row(StringTable.ColReminderDays)))
                ' threshold holds a String, which this comparison converts to a number.
                ' ManualRun bypasses the age check entirely, so a manual run handles upcoming
                ' invoices too. With threshold 5, an automatic run handles invoices 5 or more days
                ' past due.
                If age.Days >= threshold Or ManualRun Then
                    Dim body, subject, smsText, label As String, result As String() = {}
                    ' There are four cases. Age 0 is due today and a negative age is not yet due.
                    ' An age at or above KeyOverdueDays uses the overdue templates, and an age
                    ' below that uses the recently-overdue templates under the same label. With
                    ' KeyOverdueDays 30, an age of 12 is recently overdue and an age of 30 is
                    ' overdue. With a threshold of 1 or more, only manual runs reach the first two
                    ' cases.
                    If age.Days = 0 Then
                        subject = Templates.Fill(Settings(StringTable.KeySubjectDueToday), row, templateValues)
                        body = Templates.FillFile(StringTable.MailTemplateDueToday, row, templateValues)
                        smsText = Templates.Fill(Settings(StringTable.KeySmsDueToday), row, templateValues)
                        label = StringTable.DueToday
                    ElseIf age.Days < 0 Then
                        subject = Templates.Fill(Settings(StringTable.KeySubjectNotYetDue), row, templateValues)
                        body = Templates.FillFile(StringTable.MailTemplateNotYetDue, row, templateValues)
                        smsText = Templates.Fill(Settings(StringTable.KeySmsNotYetDue), row, templateValues)
                        label = StringTable.NotYetDue
                    ElseIf age.Days >= Integer.Parse(Settings(StringTable.KeyOverdueDays)) Then
                        subject = Templates.Fill(Settings(StringTable.KeySubjectOverdue), row, templateValues)
                        body = Templates.FillFile(StringTable.MailTemplateOverdue, row, templateValues)
                        smsText = Templates.Fill(Settings(StringTable.KeySmsOverdue), row, templateValues)
                        label = StringTable.Overdue
                    Else
                        subject = Templates.Fill(Settings(StringTable.KeySubjectRecentlyOverdue), row, templateValues)
                        body = Templates.FillFile(StringTable.MailTemplateRecentlyOverdue, row, templateValues)
                        smsText = Templates.Fill(Settings(StringTable.KeySmsRecentlyOverdue), row, templateValues)
                        label = StringTable.Overdue
                    End If
                    If withEmail And (Settings(StringTable.KeyMode) = StringTable.ModeAll Or Settings(StringTable.KeyMode) = StringTable.Email) Then
                        ' WasSent decides whether this invoice already had an email. The
                        ' resend-days setting appears here only in the log message.
                        If Not InvoiceData.WasSent(CStr(row(StringTable.ColInvoiceNumber)), StringTable.EmailKind) Then
                            If email.ToString.Length > 0 Then
                                result = Mailer.Send(email.ToString, customer.ToString, subject, body, CStr(attachment))
                                ' Every attempt counts toward the send limit, whatever its result.
                                sent += 1
                                Dim status As String
                                If result(0) = StringTable.ResultOk Then status = StringTable.StatusSent Else status = StringTable.StatusFailed
                                ' Unlike the grouped routine, this marks the invoice whatever its
                                ' age category.
                                If Settings(StringTable.KeyMarkReminded) Then InvoiceData.MarkReminded(StringTable.ReminderKindEmail, customer.ToString, New List(Of Integer) From {CInt(row(StringTable.ColInvoiceId))})
                                Mailer.Report.Add(Templates.Fill(StringTable.MailLogPrefix & label & StringTable.MailLogMiddle & result(0).ToLower & StringTable.ResultSeparator & status & StringTable.LineSuffix, row, Nothing))
                                ' The unchanged row and the two-element result are stored as the
                                ' email record for this invoice.
                                Database.SaveSent(StringTable.EmailKind, row, result)
                            Else
                                Mailer.Report.Add(Templates.Fill(StringTable.MailLogPrefix & label & StringTable.MailLogNoEmail, row, Nothing))
                                Log(StringTable.NoEmailFor & customer.ToString)
                            End If
                        Else
                            Log(String.Format(StringTable.AlreadySentFormat, row(StringTable.ColInvoiceNumber), Settings(StringTable.KeyResendDays)))
                        End If
                    End If
                    If withSms And (Settings(StringTable.KeyMode) = StringTable.ModeAll Or Settings(StringTable.KeyMode) = StringTable.Sms) Then
                        ' The SMS check is independent of the email check, so an invoice can get
                        ' an SMS while its email is skipped as already sent, and the reverse.
                        If Not InvoiceData.WasSent(CStr(row(StringTable.ColInvoiceNumber)), StringTable.Sms) Then
                            If SmsGateway.IsValidNumber(SmsGateway.NormalizeNumber(CStr(phone))) Then
                                Dim smsStatus As String = StringTable.Blank
                                If Settings(StringTable.KeySmsProvider) = StringTable.SmsApiA Or Settings(StringTable.KeySmsProvider) = StringTable.SmsApiB Then
                                    Select Case Settings(StringTable.KeySmsApi).ToString.ToLower()
                                        Case StringTable.SmsApiA
                                            result = SmsGateway.Send(SmsGateway.NormalizeNumber(CStr(phone)), smsText)
                                            If result(0) = StringTable.ResultOk Then
                                                smsStatus = StringTable.StatusSent
                                            Else
                                                smsStatus = StringTable.SmsErrorPrefix & SmsGateway.DescribeError(result(1)) & StringTable.SmsErrorSuffix
                                            End If
                                        Case StringTable.SmsApiB
                                            result = SmsGatewayAlt.Send(SmsGatewayAlt.NormalizeNumber(CStr(phone)), smsText)
                                            If result(0) = StringTable.ResultOk Then
                                                smsStatus = StringTable.StatusSent
                                            Else
                                                smsStatus = StringTable.SmsErrorPrefix & SmsGatewayAlt.DescribeError(result(1)) & StringTable.SmsErrorSuffix
                                            End If
                                    End Select
                                End If
                                ' As in the grouped routine, the modem is opened and closed for
                                ' each message, and its Boolean result is turned into the gateway
                                ' result shape.
                                If Settings(StringTable.KeySmsProvider) = StringTable.SmsModem Then
                                    Dim modem As New GsmModem(Settings(StringTable.KeyModemPort), Settings(StringTable.KeyModemOption1), Settings(StringTable.KeyModemOption2))
                                    modem.Open()
                                    Dim modemResult As Boolean = modem.Send(CStr(phone), smsText)
                                    modem.Close()
                                    If modemResult Then
                                        smsStatus = StringTable.StatusSent
                                        result = New String() {StringTable.ResultOk, StringTable.Blank}
                                    Else
                                        smsStatus = StringTable.StatusFailed
                                        result = New String() {StringTable.ResultError, StringTable.Blank}
                                    End If
                                End If
                                If Settings(StringTable.KeyMarkReminded) Then InvoiceData.MarkReminded(StringTable.ReminderKindSms, customer.ToString, New List(Of Integer) From {CInt(row(StringTable.ColInvoiceId))})
                                Mailer.Report.Add(Templates.Fill(StringTable.SmsLogPrefix & label & StringTable.SmsLogMiddle & result(0).ToLower & StringTable.ResultSeparator & smsStatus & StringTable.LineSuffix, row, Nothing))
                                Database.SaveSent(StringTable.Sms, row, result)
                            Else
                                Mailer.Report.Add(Templates.Fill(StringTable.SmsLogPrefix & label & StringTable.SmsLogNoPhone, row, Nothing))
                                Log(StringTable.NoPhoneFor + customer.ToString)
                            End If
                        Else
                            Log(String.Format(StringTable.AlreadySentFormat, row(StringTable.ColInvoiceNumber), Settings(StringTable.KeyResendDays)))
                        End If
                    End If
                End If
                ' Every processed row adds its amount, including rows below the threshold and rows
                ' where nothing was sent. Rows after a reached send limit are not counted.
                total += row(StringTable.ColAmount)
            Next
            Mailer.Report.Add(StringTable.TotalPrefix + Math.Round(total, 2).ToString() + StringTable.TotalSuffix)
        End If
    End Sub

    ''' <summary>
    ''' The file is opened, appended and closed on every call, so each line is on disk before a
    ''' later Environment.Exit. The path is a plain concatenation, so PluginPath must already end
    ''' with a directory separator.
    ''' </summary>
    Public Sub Log(message As String)
        Using writer As StreamWriter = IO.File.AppendText(Config.PluginPath & StringTable.LogFileName)
            writer.WriteLine(StringTable.LogLineFormat, Now.ToLongTimeString, Now.ToLongDateString, message)
        End Using
    End Sub

    ''' <summary>
    ''' Keeps only the newest 1000 lines of the log. With 1250 lines, the first 250 are removed and
    ''' the file is rewritten. A file of 1000 lines or fewer is left as it is.
    ''' </summary>
    Public Sub TrimLog()
        Dim path As String = Config.PluginPath & StringTable.LogFileName
        Dim lineCount As Integer = IO.File.ReadAllLines(path).Length
        If lineCount > 1000 Then
            Dim excess As Integer = lineCount - 1000
            Dim lines As New List(Of String)(IO.File.ReadAllLines(path))
            lines.RemoveRange(0, excess)
            IO.File.WriteAllLines(path, lines.ToArray)
        End If
    End Sub

End Module

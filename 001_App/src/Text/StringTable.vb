Namespace Text
    ''' <summary>
    ''' The program's named strings. A settings key that Program reads returns the hidden key that
    ''' PluginSettings.LoadSettings fills for that use.
    ''' </summary>
    Partial Public Class StringTable
        ' Usage, commands and console output
        Public Const VersionLabel As String = "Version "
        Public Const Description As String = "Sends payment reminders for receivables by e-mail and SMS."
        Public Const Blank As String = ""
        Public Const UsagePrefix As String = "Usage: "
        ''' <summary>
        ''' The leading space lets this text follow directly after another word. It lists the five
        ''' commands below: encrypt takes TEXT, status takes PROFILE, and run, email and sms take
        ''' PROFILE plus an optional id list or file.
        ''' </summary>
        Public Const UsageArgs As String = " encrypt TEXT | status PROFILE | run|email|sms PROFILE [IDS|FILE]"
        Public Const UnlicensedNotice As String = "Unlicensed copy: runs in test mode."
        ''' <summary>
        ''' These command words are compared with the first argument. CmdEmail has the same text
        ''' "email" as Email and EmailKind, so code comparing against any of the three sees the same
        ''' value.
        ''' </summary>
        Public Const CmdEncrypt As String = "encrypt"
        Public Const CmdStatus As String = "status"
        Public Const CmdRun As String = "run"
        Public Const CmdEmail As String = "email"
        Public Const CmdSms As String = "sms"
        Public Const CheckingStatuses As String = "Checking SMS statuses..."
        Public Const SavingStatuses As String = "Saving SMS statuses..."

        ' Log
        Public Const LogFileName As String = "/log.txt"
        ''' <summary>
        ''' A three-slot pattern for String.Format. For example, String.Format(LogLineFormat, "a",
        ''' "b", "c") gives "a b: c".
        ''' </summary>
        Public Const LogLineFormat As String = "{0} {1}: {2}"
        Public Const LogStart As String = "Start, profile "
        Public Const LogEnd As String = "End"
        Public Const LogStatusCheck As String = "SMS status check, profile "
        Public Const LogMode As String = "Mode: "
        Public Const LogManualRun As String = "Manual run, invoices: "
        Public Const CancelledByUser As String = "Cancelled by the user"
        Public Const TestModeNotice As String = "Test mode"
        Public Const OldServerVersion As String = "The database server is older than version 11"
        Public Const MailSettingsMissing As String = "E-mail settings are incomplete: no e-mails are sent"
        Public Const SmsProviderMissing As String = "No SMS provider is set: no SMS are sent"
        Public Const SmsApiSettingsMissing As String = "SMS gateway settings are incomplete: no SMS are sent"
        Public Const ModemSettingsMissing As String = "No modem port is set: no SMS are sent"
        Public Const SendLimitReached As String = "The send limit is reached"
        Public Const NoEmailFor As String = "No e-mail address for "
        Public Const NoPhoneFor As String = "No valid phone number for "
        ''' <summary>
        ''' Slot {0} takes the invoice and {1} the day count. For example,
        ''' String.Format(AlreadySentFormat, "F/12", 7) gives "Invoice F/12 was already reminded
        ''' within 7 days".
        ''' </summary>
        Public Const AlreadySentFormat As String = "Invoice {0} was already reminded within {1} days"
        Public Const ErrorPrefix As String = "Error: "
        Public Const DefaultProfileFolder As String = "Profile"
        Public Const DefaultSettingsFile As String = "settings.xml"
        ''' <summary>
        ''' A .NET custom date format: a date of 5 March 2024 prints as "2024-03-05". DateTimeFormat
        ''' adds the 24-hour time, so 14:07 on that day prints as "2024-03-05 14:07".
        ''' </summary>
        Public Const DateFormat As String = "yyyy-MM-dd"
        ''' <summary>
        ''' Always two decimals. 1234.5 prints as "1234.50" and 3 as "3.00". The decimal mark comes
        ''' from the culture used for formatting.
        ''' </summary>
        Public Const AmountFormat As String = "0.00"
        Public Const DateTimeFormat As String = "yyyy-MM-dd HH:mm"

        ' Settings keys (the keys LoadSettings fills)
        Public Shared ReadOnly KeyTestMode As String = 됈()
        ''' <summary>
        ''' These keys are Shared ReadOnly rather than Const because their values come from the
        ''' method calls in StringTable.Tokens, which are not constant expressions. They are set
        ''' once when the class is first used.
        ''' </summary>
        Public Shared ReadOnly KeyDbServer As String = 뎦()
        Public Shared ReadOnly KeyDbName As String = 돰()
        Public Shared ReadOnly KeyDbUser As String = 됙()
        Public Shared ReadOnly KeyDbPassword As String = 뎨()
        Public Shared ReadOnly KeyMailServer As String = 됙뎩()
        Public Shared ReadOnly KeyMailPort As String = 됙돴()
        Public Shared ReadOnly KeyMailUser As String = 됙뎲()
        Public Shared ReadOnly KeyMailPassword As String = 됙돆()
        Public Shared ReadOnly KeyMailFrom As String = 됙뎟()
        Public Shared ReadOnly KeyMailFromName As String = 됙돫()
        Public Shared ReadOnly KeyMailSecure As String = 됙돦()
        ''' <summary>
        ''' This holds a value, not a key; it comes from 됈돔 like the keys around it.
        ''' </summary>
        Public Shared ReadOnly MailSecureOn As String = 됈돔()
        Public Shared ReadOnly KeyReportRecipient As String = 됙돘()
        Public Shared ReadOnly KeyLimitSends As String = 됙돠()
        Public Shared ReadOnly KeyThrottle As String = 됙돒()
        Public Shared ReadOnly KeySendLimit As String = 돰뎨()
        Public Shared ReadOnly KeyThrottleSeconds As String = 돰돰()
        Public Shared ReadOnly KeySmsProvider As String = 돰됍()
        Public Shared ReadOnly KeySmsLogin As String = 됈됄()
        Public Shared ReadOnly KeySmsPassword As String = 됈돖()
        Public Shared ReadOnly KeySmsSender As String = 됈돈()
        Public Shared ReadOnly KeySmsApi As String = 됈돴()
        Public Shared ReadOnly KeySmsApiUrl As String = 돰뎻()
        Public Shared ReadOnly KeySmsApiUrlB As String = 도()
        Public Shared ReadOnly KeyModemPort As String = 돰돗()
        Public Shared ReadOnly KeyModemOption1 As String = 돰돯()
        Public Shared ReadOnly KeyModemOption2 As String = 돰됇()
        Public Shared ReadOnly KeyMode As String = 뎨뎳()
        Public Shared ReadOnly KeyMarkReminded As String = 됈돾()
        Public Shared ReadOnly KeyOverdueFrom As String = 됙돎()
        Public Shared ReadOnly KeyOverdueTo As String = 됙됕()
        Public Shared ReadOnly KeyMinDays As String = 됙돋()
        Public Shared ReadOnly KeyOverdueDays As String = 돰돸()
        Public Shared ReadOnly KeyPerCustomerDays As String = 뎨뎪()
        Public Shared ReadOnly KeyResendDays As String = 뎨돱()
        Public Shared ReadOnly KeyUseAttachments As String = 돰됉()
        Public Shared ReadOnly KeySubjectDueToday As String = 돰돊()
        Public Shared ReadOnly KeySubjectNotYetDue As String = 돰된()
        Public Shared ReadOnly KeySubjectOverdue As String = 돰뎮()
        Public Shared ReadOnly KeySubjectRecentlyOverdue As String = 돰됊()
        Public Shared ReadOnly KeySmsDueToday As String = 돰뎿()
        Public Shared ReadOnly KeySmsNotYetDue As String = 돰뎞()
        Public Shared ReadOnly KeySmsOverdue As String = 돰뎣()
        Public Shared ReadOnly KeySmsRecentlyOverdue As String = 돰돲()
        Public Shared ReadOnly KeyGroupSubject As String = 돰뎬()
        Public Shared ReadOnly KeyGroupSmsText As String = 돰돇()

        ' Modes, channels and providers
        Public Const ModeAll As String = "all"
        Public Const Email As String = "email"
        Public Const Sms As String = "sms"
        Public Const EmailKind As String = "email"
        Public Const ModeList As String = "list"
        ''' <summary>
        ''' All three grouped mode texts start with this marker, and ModeGroupedAll is the marker
        ''' itself. A StartsWith(GroupMarker) test therefore matches "축합", "축합-email" and "축합-sms"
        ''' alike.
        ''' </summary>
        Public Const GroupMarker As String = "축합"
        Public Const ModeGroupedAll As String = "축합"
        Public Const ModeGroupedEmail As String = "축합-email"
        Public Const ModeGroupedSms As String = "축합-sms"
        ''' <summary>
        ''' The provider names a KeySmsProvider setting is matched against: two HTTP gateways and a
        ''' serial modem.
        ''' </summary>
        Public Const SmsApiA As String = "apia"
        Public Const SmsApiB As String = "apib"
        Public Const SmsModem As String = "modem"
        Public Const ReminderKindEmail As String = "RemindedEmail"
        Public Const ReminderKindSms As String = "RemindedSms"

        ' Receivable columns
        Public Const ColInvoiceId As String = "InvoiceId"
        Public Const ColInvoiceNumber As String = "InvoiceNumber"
        Public Const ColCustomerId As String = "CustomerId"
        Public Const ColCustomer As String = "Customer"
        Public Const ColPhone As String = "Phone"
        Public Const ColDueDate As String = "DueDate"
        Public Const ColAmount As String = "Amount"
        Public Const ColBalance As String = "Balance"
        Public Const ColCurrency As String = "Currency"
        Public Const ColCurrencyAmount As String = "CurrencyAmount"
        Public Const ColReminderDays As String = "ReminderDays"
        Public Const ColAttachment As String = "Attachment"
        ''' <summary>
        ''' A one-character separator for lists of values, such as invoice ids written as
        ''' "12,15,20".
        ''' </summary>
        Public Const ListSeparator As String = ","

        ' Type and member names of the Mono runtime
        Public Const MonoRuntimeType As String = "Mono.Runtime"
        ''' <summary>
        ''' Mono types are named here as text so they can be looked up by name at run time, without
        ''' a compile-time reference to Mono.Posix.
        ''' </summary>
        Public Const UnixSignalType As String = "Mono.Unix.UnixSignal"
        Public Const SignumType As String = "Mono.Unix.Native.Signum"
        Public Const MonoPosixAssembly As String = ", Mono.Posix, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756"
        ''' <summary>
        ''' The name of the Signum enum member for the interrupt signal.
        ''' </summary>
        Public Const SigInt As String = "SIGINT"
        Public Const CancelEventMethod As String = "DoConsoleCancelEvent"

        ' Results and states
        Public Const ResultOk As String = "OK"
        Public Const ResultError As String = "ERROR"
        Public Const ResultSeparator As String = ", "
        Public Const Space As String = " "
        Public Const StatusSent As String = "sent"
        Public Const StatusFailed As String = "failed"
        Public Const DueToday As String = "due today"
        Public Const NotYetDue As String = "not yet due"
        Public Const Overdue As String = "overdue"
        Public Const Never As String = "never"
        ''' <summary>
        ''' Wraps a gateway error code: SmsErrorPrefix + "102" + SmsErrorSuffix gives "error (102)".
        ''' </summary>
        Public Const SmsErrorPrefix As String = "error ("
        Public Const SmsErrorSuffix As String = ")"

        ' E-mail addresses and the report's line break
        Public Const AddressSeparators As String = " ;,"
        Public Const ReportLineBreak As String = "<br>"

        ' SMS gateways: form fields, paths, header, answers, error codes and texts, phone numbers
        Public Const SmsFieldLogin As String = "login"
        Public Const SmsFieldPassword As String = "password"
        Public Const SmsFieldFrom As String = "from"
        Public Const SmsFieldTo As String = "to"
        Public Const SmsFieldText As String = "text"
        Public Const SmsSendPath As String = "/send"
        ''' <summary>
        ''' The status query is built by concatenation: SmsStatusPath + login + SmsStatusPassword +
        ''' password + SmsStatusIds + ids gives "/status?login=L&amp;password=P&amp;ids=1,2".
        ''' </summary>
        Public Const SmsStatusPath As String = "/status?login="
        Public Const SmsStatusPassword As String = "&password="
        Public Const SmsStatusIds As String = "&ids="
        ''' <summary>
        ''' The trailing space is required so the token follows "Bearer" as the HTTP Authorization
        ''' header scheme expects.
        ''' </summary>
        Public Const BearerPrefix As String = "Bearer "
        Public Const SmsAnswerSeparator As String = ":"
        ''' <summary>
        ''' Gateway A uses codes in the 100s and gateway B in the 200s. Each pair of codes maps to
        ''' one of the shared error texts below, except 101 and 201, which have their own texts.
        ''' </summary>
        Public Const ApiAErrorWrongLogin As String = "101"
        Public Const ApiAErrorWrongNumber As String = "102"
        Public Const ApiAErrorEmptyMessage As String = "103"
        Public Const ApiBErrorWrongToken As String = "201"
        Public Const ApiBErrorWrongNumber As String = "202"
        Public Const ApiBErrorEmptyMessage As String = "203"
        Public Const ErrorTextWrongLogin As String = "wrong login or password"
        Public Const ErrorTextWrongToken As String = "wrong token"
        Public Const ErrorTextWrongNumber As String = "wrong phone number"
        Public Const ErrorTextEmptyMessage As String = "empty message"
        ''' <summary>
        ''' Accepts an optional leading "+" followed by 9 to 15 digits and nothing else.
        ''' "+48123456789" passes with 11 digits, "12345678" fails with 8, and "0048123456789"
        ''' passes with 13, since "00" counts as two digits.
        ''' </summary>
        Public Const PhonePattern As String = "^\+?\d{9,15}$"
        ''' <summary>
        ''' Matches whitespace, hyphens, dots and parentheses one at a time. Replacing each match
        ''' with nothing turns "(12) 345-678.90" into "1234567890".
        ''' </summary>
        Public Const PhoneDropPattern As String = "[\s\-\.\(\)]"
        Public Const PhoneIntlPrefix As String = "00"
        Public Const PhonePlus As String = "+"

        ' GSM modem: AT commands and answers
        Public Const AtAttention As String = "AT"
        ''' <summary>
        ''' A query whose answer contains "SIM PIN" when the card is waiting for its PIN.
        ''' </summary>
        Public Const AtPinQuery As String = "AT+CPIN?"
        Public Const AtPinNeeded As String = "SIM PIN"
        ''' <summary>
        ''' Ends with an opening quote, and AtQuote closes it after the value. AtSendTo works the
        ''' same way: AtSendTo + "+48123456789" + AtQuote gives AT+CMGS="+48123456789".
        ''' </summary>
        Public Const AtPinSet As String = "AT+CPIN="""
        ''' <summary>
        ''' Text mode (CMGF=1) is what lets the message body be sent as plain characters after the
        ''' "&gt;" prompt.
        ''' </summary>
        Public Const AtTextMode As String = "AT+CMGF=1"
        Public Const AtSendTo As String = "AT+CMGS="""
        Public Const AtQuote As String = """"
        Public Const AtPrompt As String = ">"
        Public Const AtOk As String = "OK"
        Public Const AtError As String = "ERROR"

        ' SQL (values go in as parameters @p0, @p1, ...)
        Public Const ParamPrefix As String = "@p"
        Public Const SqlSelectTemplateValues As String = "SELECT Name, Value FROM TemplateValues"
        Public Const SqlSelectPendingSms As String = "SELECT SmsId FROM SentLog WHERE Kind = @p0 AND Status = @p1 AND SmsId IS NOT NULL"
        Public Const SqlUpdateSmsStatus As String = "UPDATE SentLog SET Status = @p0 WHERE SmsId = @p1"
        Public Const SqlInsertSent As String = "INSERT INTO SentLog (Id, SentAt, Kind, Status, InvoiceId, InvoiceNumber, Customer, Recipient, DueDate, Delay, Amount, OriginalAmount, SmsId, Workstation) SELECT COALESCE(MAX(Id), 0) + 1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12 FROM SentLog"
        Public Const SqlSelectInvoices As String = "SELECT InvoiceId, InvoiceNumber, CustomerId, Customer, Email, Phone, IssueDate, DueDate, ReminderDays, Balance, Amount, CurrencyBalance, CurrencyAmount, Currency, Attachment FROM Receivables"
        ''' <summary>
        ''' Both ends of the due-date range are inclusive. Ordering by CustomerId, then DueDate,
        ''' places all rows of one customer next to each other, oldest due date first.
        ''' </summary>
        Public Const SqlWhereOverdueRange As String = " WHERE Balance > 0 AND DueDate >= @p0 AND DueDate <= @p1 ORDER BY CustomerId, DueDate"
        ''' <summary>
        ''' This condition is never true, so the query returns no rows but keeps the same columns.
        ''' </summary>
        Public Const SqlWhereNone As String = " WHERE 1 = 0"
        ''' <summary>
        ''' The id list goes between this text and SqlWhereIdsClose. The closing text also keeps
        ''' only rows with a positive balance and uses the same ordering as the range query.
        ''' </summary>
        Public Const SqlWhereIdsOpen As String = " WHERE InvoiceId IN ("
        Public Const SqlWhereIdsClose As String = ") AND Balance > 0 ORDER BY CustomerId, DueDate"
        Public Const SqlSelectLastSent As String = "SELECT MAX(SentAt) FROM SentLog WHERE InvoiceNumber = @p0 AND Kind = @p1 AND Status <> @p2"
        Public Const SqlCountRecentSent As String = "SELECT COUNT(*) FROM SentLog WHERE InvoiceNumber = @p0 AND Kind = @p1 AND Status <> @p2 AND SentAt > @p3"
        Public Const SqlMarkRemindedOpen As String = "UPDATE Receivables SET "
        ''' <summary>
        ''' The column name sits between SqlMarkRemindedOpen and this text as literal SQL, because
        ''' SQL parameters can carry values but not column names.
        ''' </summary>
        Public Const SqlMarkRemindedClose As String = " = @p0 WHERE InvoiceId = @p1"
        ''' <summary>
        ''' "order by 1" sorts on the first selected column.
        ''' </summary>
        Public Const SqlSelectInterestRates As String = "select [DataObowiazywania], [SpadekOdpisuWartosci] from [dbo].[SlownikiSpadkuOdpisuWartosci] order by 1"

        ' Templates (files in the profile folder) and placeholders
        Public Const MailTemplateDueToday As String = "due_today.html"
        Public Const MailTemplateNotYetDue As String = "not_yet_due.html"
        Public Const MailTemplateOverdue As String = "overdue.html"
        Public Const MailTemplateRecentlyOverdue As String = "recently_overdue.html"
        Public Const GroupMailTemplate As String = "group.html"
        ''' <summary>
        ''' A placeholder is a name in braces: PlaceholderOpen + TplTotalAmount + PlaceholderClose
        ''' gives "{TotalAmount}".
        ''' </summary>
        Public Const PlaceholderOpen As String = "{"
        Public Const PlaceholderClose As String = "}"
        Public Const TplList1 As String = "List1"
        Public Const TplList2 As String = "List2"
        Public Const TplList3 As String = "List3"
        Public Const TplList4 As String = "List4"
        Public Const TplList5 As String = "List5"
        Public Const TplList6 As String = "List6"
        Public Const TplList7 As String = "List7"
        Public Const TplList8 As String = "List8"
        Public Const TplInvoiceNumbers As String = "InvoiceNumbers"
        Public Const TplTotalAmount As String = "TotalAmount"
        Public Const TplInterest As String = "Interest"
        Public Const TplCurrencyTotals As String = "CurrencyTotals"

        ' Report lines ({Column} is filled from the row)
        Public Const ListReportTitle As String = "Receivables report"
        Public Const ReportSubject As String = "Reminder report"
        ''' <summary>
        ''' The braced names are filled from the row's columns. Some of them, such as
        ''' CurrencyBalance and Email, have no Col constant here but are selected by
        ''' SqlSelectInvoices.
        ''' </summary>
        Public Const ListLinePrefix As String = "{InvoiceNumber} {Customer}, due {DueDate}, {CurrencyBalance} {Currency}: "
        Public Const ListLineMiddle As String = "; "
        Public Const LastSentPrefix As String = "last e-mail: "
        Public Const LastSentSmsPrefix As String = ", last SMS: "
        ''' <summary>
        ''' LineSuffix and TotalSuffix are empty, so concatenations that use them add nothing.
        ''' </summary>
        Public Const LineSuffix As String = ""
        Public Const TotalPrefix As String = "Total: "
        Public Const TotalSuffix As String = ""
        Public Const MailLogPrefix As String = "E-mail {InvoiceNumber} {Customer} <{Email}> "
        Public Const MailLogMiddle As String = ": "
        Public Const MailLogNoEmail As String = ": no e-mail address"
        Public Const SmsLogPrefix As String = "SMS {InvoiceNumber} {Customer} {Phone} "
        Public Const SmsLogMiddle As String = ": "
        Public Const SmsLogNoPhone As String = ": no valid phone number"
        Public Const GroupMailLogPrefix As String = "E-mail {InvoiceNumbers} {Customer} <{Email}>: "
        Public Const GroupSmsLogPrefix As String = "SMS {InvoiceNumbers} {Customer} {Phone}: "
        Public Const GroupNoEmail As String = "E-mail {InvoiceNumbers} {Customer}: no e-mail address"
        Public Const GroupNoPhone As String = "SMS {InvoiceNumbers} {Customer}: no valid phone number"

        ' Grouped message lists
        Public Const DueTodayText2 As String = "is due today"
        Public Const DueTodayText3 As String = "please pay today"
        Public Const DueTodayText4 As String = "payable today"
        Public Const NotYetDueText2 As String = "falls due soon"
        Public Const NotYetDueText3 As String = "please pay on time"
        Public Const NotYetDueText4 As String = "payable on the due date"
        Public Const OverdueText2 As String = "is overdue"
        Public Const OverdueText3 As String = "please pay at once"
        Public Const OverdueText4 As String = "payable now"
        ''' <summary>
        ''' A grouped list item is ItemPrefix, one of the texts such as OverdueText2, then one of
        ''' the three suffixes. The shorter suffixes leave out the due date, or both the balance and
        ''' the due date.
        ''' </summary>
        Public Const ItemPrefix As String = "<li>{InvoiceNumber}, "
        Public Const ItemSuffix As String = ": {CurrencyBalance} {Currency}, due {DueDate}</li>"
        Public Const ItemSuffixShort As String = ": {CurrencyBalance} {Currency}</li>"
        Public Const ItemSuffixShort2 As String = "</li>"
        Public Const ItemSeparator As String = ""
        ''' <summary>
        ''' All eight list openers hold the same "&lt;ul&gt;", and ListClose closes each of them.
        ''' </summary>
        Public Const ListOpen1 As String = "<ul>"
        Public Const ListOpen2 As String = "<ul>"
        Public Const ListOpen3 As String = "<ul>"
        Public Const ListOpen4 As String = "<ul>"
        Public Const ListOpen5 As String = "<ul>"
        Public Const ListOpen6 As String = "<ul>"
        Public Const ListOpen7 As String = "<ul>"
        Public Const ListOpen8 As String = "<ul>"
        Public Const ListClose As String = "</ul>"
        ''' <summary>
        ''' Each summary row opens an HTML list item and needs SummaryRowSuffix to close it. Rows 1
        ''' and 5, 2 and 7, 3 and 6, and 4 and 8 have identical texts.
        ''' </summary>
        Public Const SummaryRow1 As String = "<li>Total: "
        Public Const SummaryRow2 As String = "<li>Total overdue: "
        Public Const SummaryRow3 As String = "<li>Total to pay: "
        Public Const SummaryRow4 As String = "<li>Total payable: "
        Public Const SummaryRow5 As String = "<li>Total: "
        Public Const SummaryRow6 As String = "<li>Total to pay: "
        Public Const SummaryRow7 As String = "<li>Total overdue: "
        Public Const SummaryRow8 As String = "<li>Total payable: "
        Public Const SummaryRowSuffix As String = "</li>"
    End Class
End Namespace

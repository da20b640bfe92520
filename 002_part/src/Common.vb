Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' The front end's settings store: the plain keys of the current profile, in the profile's INI file.
''' Changed values are kept until Save writes them. Profiles are PluginSettings' folders.
''' </summary>
Public Class SettingsStore
    Private ReadOnly changes As New Dictionary(Of String, String)

    ''' <summary>
    ''' The profile's INI file that holds the store.
    ''' </summary>
    Public ReadOnly Property IniPath As String
        Get
            Return Program.Config.PluginPath & Strings2.IniFileName
        End Get
    End Property

    ''' <summary>
    ''' The sender's log in the profile folder.
    ''' </summary>
    Public ReadOnly Property LogFile As String
        Get
            Return Program.Config.PluginPath & StringTable.LogFileName
        End Get
    End Property

    Public Function GetValue(key As String) As String
        If changes.ContainsKey(key) Then Return changes(key)
        Return IniFile.ReadValue(Strings2.IniSection, key)
    End Function

    Public Sub SetValue(key As String, value As String)
        changes(key) = If(value, Strings2.EmptyText)
    End Sub

    Default Public Property Item(key As String) As String
        Get
            Return GetValue(key)
        End Get
        Set(value As String)
            SetValue(key, value)
        End Set
    End Property

    ''' <summary>
    ''' An empty value counts as missing.
    ''' </summary>
    Public Function ContainsKey(key As String) As Boolean
        Return GetValue(key).Length > 0
    End Function

    ''' <summary>
    ''' Writes the changed values; reloadSender also reloads the sender's settings of the profile.
    ''' </summary>
    Public Sub Save(reloadSender As Boolean)
        For Each change As KeyValuePair(Of String, String) In changes
            IniFile.WriteValue(Strings2.IniSection, change.Key, change.Value)
        Next
        changes.Clear()
        If reloadSender Then Program.Config.LoadSettings()
    End Sub

    ''' <summary>
    ''' Carries the reminder settings of this store over to the sender's settings file.
    ''' </summary>
    Public ReadOnly Property syncSettings As New SettingsSync(Me)

    Private ReadOnly Property ProfilePrefix As String
        Get
            Return Program.Config.pluginRoot & StringTable.뎨됐()
        End Get
    End Property

    ''' <summary>
    ''' Makes the profile folder with the default profile's files shipped beside the sender.
    ''' </summary>
    Public Sub CreateProfile(name As String)
        Dim folder As String = ProfilePrefix & name
        Directory.CreateDirectory(folder)
        For Each source As String In Directory.GetFiles(Path.Combine(New Uri(Common.ExecutableUri).LocalPath, StringTable.DefaultProfileFolder))
            If Path.GetFileName(source) = StringTable.DefaultSettingsFile Then
                File.Copy(source, folder & StringTable.뎨돳(), True)
            Else
                File.Copy(source, Path.Combine(folder, Path.GetFileName(source)), True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The profile names, or with fullPaths their folders.
    ''' </summary>
    Public Function GetProfiles(fullPaths As Boolean) As List(Of String)
        Dim folders As String() = Directory.GetDirectories(Path.GetDirectoryName(ProfilePrefix), Path.GetFileName(ProfilePrefix) & Strings2.FolderWildcard)
        Return folders.Select(Function(folder) If(fullPaths, folder, folder.Substring(ProfilePrefix.Length))).OrderBy(Function(name) name).ToList()
    End Function

    ''' <summary>
    ''' Drops unsaved changes and selects the profile; when that succeeds, loads its sender settings.
    ''' </summary>
    Public Sub SetProfile(name As String)
        changes.Clear()
        If Program.Config.SelectPlugin(name) Then Program.Config.LoadSettings()
    End Sub
End Class

''' <summary>
''' The reminder dialog's values that the sender reads, written to the profile's settings file
''' under the keys LoadSettings fills for them.
''' </summary>
Public Class SettingsSync
    Private ReadOnly store As SettingsStore

    Public Sub New(store As SettingsStore)
        Me.store = store
    End Sub

    ''' <summary>
    ''' With toSender, writes the mode, the overdue range, the test mode and the flood days (as the
    ''' resend days, 0 when flood prevention is off) into the sender's settings file.
    ''' </summary>
    Public Sub OverdueSettings(toSender As Boolean)
        If Not toSender Then Return
        Common.SaveSenderSetting(StringTable.돰돈(), StringTable.KeyMode, store(Strings2.ModeKey))
        Common.SaveSenderSetting(StringTable.돰돈(), StringTable.KeyOverdueFrom, store(Strings2.MinOverdueKey))
        Common.SaveSenderSetting(StringTable.돰돈(), StringTable.KeyOverdueTo, store(Strings2.MaxOverdueKey))
        Common.SaveSenderSetting(StringTable.돰돈(), StringTable.KeyResendDays, If(CBool(store(Strings2.FloodEnabledKey)), store(Strings2.FloodIntervalKey), Strings2.NoResendDays))
        Common.SaveSenderSetting(StringTable.돰돵(), StringTable.돰됃(), store(Strings2.TestModeKey))
    End Sub

    ''' <summary>
    ''' Writes the store and reloads the sender's settings.
    ''' </summary>
    Public Sub saveSettings()
        store.Save(True)
    End Sub
End Class

''' <summary>
''' The front end's shared store, profile, log, grid and database helpers.
''' </summary>
Public Module Common
    Public Settings As New SettingsStore

    Public ReadOnly Property CurrentProfile As App.Settings.PluginSettings
        Get
            Return Program.Config
        End Get
    End Property

    ''' <summary>
    ''' The folder of the running program as a file URI ending with a separator.
    ''' </summary>
    Public ReadOnly Property ExecutableUri As String
        Get
            Return New Uri(Path.GetDirectoryName(GetType(Common).Assembly.Location) & Path.DirectorySeparatorChar).AbsoluteUri
        End Get
    End Property

    ''' <summary>
    ''' The last lines of a log file; a missing file reads as empty.
    ''' </summary>
    Public Function ReadLog(path As String, lines As Integer) As String
        If Not File.Exists(path) Then Return Strings2.EmptyText
        Dim all As String() = File.ReadAllLines(path)
        Return String.Join(Environment.NewLine, all.Skip(Math.Max(0, all.Length - lines)))
    End Function

    Public Sub ClearLog(path As String)
        File.WriteAllText(path, Strings2.EmptyText)
    End Sub

    ''' <summary>
    ''' A licensed copy makes any number of profiles, an unlicensed one up to UnlicensedProfiles.
    ''' </summary>
    Public Function IsProfileCreationAllowed() As Boolean
        Return Program.License.IsValid() OrElse Settings.GetProfiles(False).Count < Strings2.UnlicensedProfiles
    End Function

    Public Sub ShowStatus(text As String)
        MsgBox(text, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The ids (hidden column 1) of the rows checked in column, or with count their number.
    ''' </summary>
    Public Function GetSelected(grid As DataGridView, column As Integer, Optional count As Boolean = False) As Object
        Dim ids As New List(Of String)
        For Each row As DataGridViewRow In grid.Rows
            If CBool(If(row.Cells(column).EditedFormattedValue, False)) Then ids.Add(row.Cells(1).Value.ToString())
        Next
        If count Then Return ids.Count
        Return ids
    End Function

    ''' <summary>
    ''' Sets the column widths stored as "w1;w2;...".
    ''' </summary>
    Public Sub RestoreColumnLayout(grid As DataGridView, layout As String)
        Dim widths As String() = layout.Split(Strings2.ColumnWidthSeparator.ToCharArray())
        For index As Integer = 0 To Math.Min(widths.Length, grid.Columns.Count) - 1
            Dim width As Integer
            If Integer.TryParse(widths(index), width) AndAlso width > 0 Then grid.Columns(index).Width = width
        Next
    End Sub

    ''' <summary>
    ''' Writes the grid's visible columns after index skipUpTo as a CSV file that Excel opens.
    ''' </summary>
    Public Sub ExportToExcel(grid As DataGridView, fileName As String, skipUpTo As Integer)
        Dim columns = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(column) column.Index > skipUpTo AndAlso column.Visible).OrderBy(Function(column) column.DisplayIndex).ToList()
        Dim quote As Func(Of Object, String) = Function(value) Strings2.Quote & If(value, Strings2.EmptyText).ToString().Replace(Strings2.Quote, Strings2.Quote & Strings2.Quote) & Strings2.Quote
        Dim lines As New List(Of String) From {String.Join(Strings2.CsvSeparator, columns.Select(Function(column) quote(column.HeaderText)))}
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow Then lines.Add(String.Join(Strings2.CsvSeparator, columns.Select(Function(column) quote(row.Cells(column.Index).FormattedValue))))
        Next
        File.WriteAllLines(fileName, lines, New Text.UTF8Encoding(True))
    End Sub

    ''' <summary>
    ''' Writes one of the sender's settings into the profile's settings file and reloads them.
    ''' </summary>
    Public Sub SaveSenderSetting(table As String, column As String, value As String)
        Dim document As New XmlDocument
        document.Load(Program.Config.SettingsFile)
        document.DocumentElement(table)(column).InnerText = value
        document.Save(Program.Config.SettingsFile)
        Program.Config.LoadSettings()
    End Sub

    ''' <summary>
    ''' The one e-mail address check of the front end.
    ''' </summary>
    Public Class EmailValidator
        Public Shared Function IsValid(address As String) As Boolean
            Return Regex.IsMatch(address, Strings2.EmailPattern)
        End Function
    End Class

    ''' <summary>
    ''' The receivables of the grid, under the grid's DataPropertyNames, and their edits.
    ''' </summary>
    Public Class MailDb
        ''' <summary>
        ''' filterIndex: 0 all, 1 not yet due, 2 overdue, 3 not reminded. filter (or Nothing) has
        ''' DateFrom and DateTo (issue dates), OverdueFrom, OverdueTo (days) and Text.
        ''' </summary>
        Public Shared Function LoadReceivables(filterIndex As Integer, filter As Object) As DataTable
            Dim sql As String = Strings2.ReceivablesSql & {Strings2.EmptyText, Strings2.NotDueSql, Strings2.OverdueSql, Strings2.NotRemindedSql}(Math.Max(0, filterIndex))
            Dim values As New List(Of Object) From {Today}
            If filter IsNot Nothing Then
                sql &= Strings2.ReceivablesFilterSql
                values.AddRange({Date.ParseExact(filter.DateFrom, Strings2.DateFilterFormat, Nothing), Date.ParseExact(filter.DateTo, Strings2.DateFilterFormat, Nothing).AddDays(1),
                                 Today.AddDays(-CInt(filter.OverdueTo)), Today.AddDays(-CInt(filter.OverdueFrom)), Strings2.LikeWildcard & filter.Text & Strings2.LikeWildcard})
            End If
            Dim table As DataTable = Database.Query(sql & Strings2.ReceivablesOrderSql, values.ToArray())
            Dim interest As New OdpisWartosci
            For Each row As DataRow In table.Rows
                row(7) = (Today - CDate(row(2)).Date).Days
                row(13) = interest.WyliczOdpis(CDate(row(2)), CDec(row(9)))
            Next
            Return table
        End Function

        Public Shared Sub SetEmail(id As String, value As String)
            Database.Execute(Strings2.SetEmailSql, value, CInt(id))
        End Sub

        ''' <summary>
        ''' The queue setters change the contact of every receivable of the customer.
        ''' </summary>
        Public Shared Sub SetCustomerEmail(id As String, value As String)
            Database.Execute(Strings2.SetCustomerEmailSql, value, CInt(id))
        End Sub

        Public Shared Sub SetPhone(id As String, value As String)
            Database.Execute(Strings2.SetPhoneSql, value, CInt(id))
        End Sub

        Public Shared Sub SetCustomerPhone(id As String, value As String)
            Database.Execute(Strings2.SetCustomerPhoneSql, value, CInt(id))
        End Sub

        ''' <summary>
        ''' Sets the days a receivable may be overdue before it is reminded.
        ''' </summary>
        Public Shared Sub SetReminderDays(id As String, value As String)
            Database.Execute(Strings2.SetReminderDaysSql, CInt(value), CInt(id))
        End Sub

        ''' <summary>
        ''' The company's active bank accounts (with includeDecommissioned also the closed ones),
        ''' and its cash accounts when a cash account is chosen.
        ''' </summary>
        Public Shared Function GetActiveBankAccounts(company As String, mode As String, bankAccount As String, cashAccount As String, includeDecommissioned As Boolean) As List(Of String)
            Return Database.Query(Strings2.BankAccountsSql, company, If(includeDecommissioned, 1, 0), cashAccount).Rows.Cast(Of DataRow).Select(Function(row) row(0).ToString()).ToList()
        End Function
    End Class

    ''' <summary>
    ''' The sent history, under the history grids' DataPropertyNames.
    ''' </summary>
    Public Class SentLog
        Public Shared Function Search(dateFrom As Date, dateTo As Date, text As String, kind As String) As DataTable
            Return Database.Query(Strings2.HistorySql, dateFrom.Date, dateTo.Date.AddDays(1), Strings2.LikeWildcard & text & Strings2.LikeWildcard, Strings2.LikeWildcard & kind & Strings2.LikeWildcard)
        End Function

        Public Shared Function ForInvoice(invoiceId As Integer) As DataTable
            Return Database.Query(Strings2.InvoiceHistorySql, invoiceId)
        End Function

        Public Shared Sub Clear()
            Database.Execute(Strings2.ClearHistorySql)
        End Sub
    End Class
End Module

''' <summary>
''' Shows OdpisWartosci's information and error messages.
''' </summary>
Public Module Globals
    Public Sub KomunikatInfo(text As String)
        Common.ShowStatus(text)
    End Sub
End Module

Namespace ConfigTool
    ''' <summary>
    ''' An SMTP client that asks the server for delivery status notifications of success, failure
    ''' and delay for every recipient.
    ''' </summary>
    Public Class DsnSmtpClient
        Inherits MailKit.Net.Smtp.SmtpClient

        Protected Overrides Function GetDeliveryStatusNotifications(message As MimeKit.MimeMessage, mailbox As MimeKit.MailboxAddress) As MailKit.DeliveryStatusNotification?
            Return MailKit.DeliveryStatusNotification.Success Or MailKit.DeliveryStatusNotification.Failure Or MailKit.DeliveryStatusNotification.Delay
        End Function
    End Class
End Namespace

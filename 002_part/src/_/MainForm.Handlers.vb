' These handlers drive the main form's grids and the external sender runs. The receivables grid
' dgNaleznosci is loaded from Common.MailDb using the filter controls, and edits to its address,
' phone and reminder-days cells are checked and written back. The history grid dgHistoria is
' searched, exported and cleared through Common.SentLog. Sending and status checks run on
' BackgroundWorkers: each DoWork starts the sender executable with redirected standard output,
' reads a first line as the total and each later line as a running count, and reports the ratio as
' a percentage to the shared progressWindow. The RunWorkerCompleted handlers dispose that window
' and reload the grids, and closing the form sends Ctrl+C to whatever process senderProcess still
' refers to.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices

Namespace ConfigTool
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the last sender started by either send worker, so StopSenderProcess can stop it on
    ''' close; the status check uses its own local process and is not covered.
    ''' </summary>
    Public senderProcess As Process
    ''' <summary>
    ''' The three send menu handlers set this just before calling btnSend_Click, and
    ''' sendWorker_DoWork maps it to the sender's argument prefix; Nothing falls to the Case Else
    ''' arguments.
    ''' </summary>
    Public mailType As String
    ''' <summary>
    ''' Each click that starts a worker creates a new window here before RunWorkerAsync, because the
    ''' ProgressChanged handlers write into its ProgressBar1 and the RunWorkerCompleted handlers
    ''' dispose it.
    ''' </summary>
    Public progressWindow As ConfigTool.ProgressForm

    ''' <summary>
    ''' Also reruns after each send run completes, so the totals and counter reflect what was sent.
    ''' The filter object is passed only while TabPage1 is enabled; otherwise LoadReceivables gets
    ''' Nothing plus the combo index.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFilter.Click, btnRefreshSettlements.Click  'LOAD OUTBOX Button
        Dim filterText As Object = New Object
        ' Dates are formatted with the invariant culture so the filter string does not change with
        ' the user's regional date separators.
        If TabPage1.Enabled Then filterText = New With {.DateFrom = dtFilterFrom.Value.ToString(Strings2.DateFilterFormat, System.Globalization.CultureInfo.InvariantCulture), .DateTo = dtFilterTo.Value.ToString(Strings2.DateFilterFormat, System.Globalization.CultureInfo.InvariantCulture), .OverdueFrom = numFilterOverdueFrom.Value, .OverdueTo = numFilterOverdueTo.Value, .Text = txtFilter.Text}
        Try
            ' Unbinding first means an empty result leaves the grid blank instead of showing the
            ' previous load.
            dgNaleznosci.DataSource = Nothing
            Dim receivables As DataTable = Common.MailDb.LoadReceivables(cbNaleznosciFilter.SelectedIndex, If(TabPage1.Enabled, filterText, Nothing))
            If receivables.Rows.Count > 0 Then
                dgNaleznosci.DataSource = receivables
                ' These indexes assume the column layout returned by LoadReceivables. Hidden column 1
                ' holds the id that the edit handlers read.
                dgNaleznosci.Columns(1).Visible = False
                dgNaleznosci.Columns(4).FillWeight = 150
                dgNaleznosci.Columns(5).FillWeight = 250
                dgNaleznosci.Columns(6).FillWeight = 130
                dgNaleznosci.Columns(7).FillWeight = 100
                ' CBool throws if the stored setting is not boolean text; the Catch below then
                ' reports the load as failed even though the grid is already bound.
                dgNaleznosci.Columns(9).Visible = CBool(Common.Settings.GetValue(Strings2.ShowStatusColumnKey))
                dgNaleznosci.Columns(10).FillWeight = 95
                dgNaleznosci.Columns(11).FillWeight = 95
                ' Counter reads "selected, separator, total", matching the text that
                ' dgNaleznosci_SelectionChanged keeps up to date.
                lblNaleznosciCount.Text = Common.GetSelected(dgNaleznosci, 0, True) & Strings2.CounterSeparator & dgNaleznosci.RowCount
                Common.RestoreColumnLayout(dgNaleznosci, Common.Settings.GetValue(Strings2.MailsColumnWidthsKey))
                ' The saved sort column index must still exist in the current layout, or Columns()
                ' throws into the Catch below.
                Dim column As DataGridViewColumn = dgNaleznosci.Columns(CInt(Common.Settings.GetValue(Strings2.MailsSortColumnKey)))
                Dim order As SortOrder = CType(Common.Settings.GetValue(Strings2.MailsSortOrderKey), SortOrder)
                ' Subtracting 1 turns the stored SortOrder into a ListSortDirection: Ascending (1)
                ' becomes 0, Ascending; Descending (2) becomes 1, Descending.
                dgNaleznosci.Sort(column, order - 1)

                Dim sumToPay As Decimal = 0
                Dim sumTotal As Decimal = 0
                Dim sumToPayCurrency As Decimal = 0
                Dim sumTotalCurrency As Decimal = 0

                ' Sums read DataRow positions 9 to 12 of the table, not grid columns. Each value
                ' is implicitly converted to Decimal, so a DBNull or non-numeric cell throws and
                ' lands in the Catch.
                For Each dr As DataRow In receivables.Rows
                    sumToPay += dr(9)
                    sumTotal += dr(10)
                    sumToPayCurrency += dr(11)
                    sumTotalCurrency += dr(12)
                Next

                ' The Decimal totals are turned into text using the current culture's number
                ' format.
                txtSumToPay.Text = sumToPay
                txtSumTotal.Text = sumTotal
                txtSumToPayCurrency.Text = sumToPayCurrency
                txtSumTotalCurrency.Text = sumTotalCurrency

                UpdateTotals(Nothing, Nothing)
            Else
                MsgBox(Strings2.NoMailsMessage, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Three separate boxes: the generic load error, then the exception message, then its
            ' stack trace.
            MsgBox(Strings2.LoadErrorMessage, MsgBoxStyle.Exclamation)
            MsgBox(ex.Message)
            MsgBox(ex.StackTrace)
        End Try
    End Sub

    Private Sub btnSettlementsExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettlementsExport.Click  'EXPORT EXCEL button
        Dim sfD As New SaveFileDialog
        sfD.Filter = Strings2.ExcelFilter
        sfD.Title = Strings2.ExportDialogTitle
        ' The default file name is the current date in the export format, then the outbox name,
        ' the profile name and the Excel extension.
        sfD.FileName = Format(DateTime.Now, Strings2.ExportDateFormat) + Strings2.OutboxExportName + Common.CurrentProfile.PluginName + Strings2.ExcelExtension
        ' And evaluates both sides, so the file name is compared even when the dialog was
        ' cancelled; export happens only on OK with a non-empty name.
        If sfD.ShowDialog() = DialogResult.OK And sfD.FileName <> Strings2.EmptyText Then
            Common.ExportToExcel(dgNaleznosci, sfD.FileName, 0)
            MsgBox(Strings2.ExportDoneMessage, MsgBoxStyle.Information)
        End If
        ' Disposed on both paths, whether or not anything was exported.
        sfD.Dispose()
    End Sub

    Private Sub dgNaleznosci_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgNaleznosci.SelectionChanged  'COUNTER current
        lblNaleznosciCount.Text = Common.GetSelected(dgNaleznosci, 0, True) & Strings2.CounterSeparator & dgNaleznosci.RowCount
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached through the three menu handlers below, which set
    ''' mailType first. It refuses to start while either send worker runs, when any of the four SMTP
    ''' settings is empty, or when the user answers No.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As EventArgs) 'SEND EMAILS Button
        If bgSendNow.IsBusy Or bgSendSelected.IsBusy Then
            Common.ShowStatus(Strings2.WorkerBusyMessage)
            Exit Sub
        End If
        ' Or evaluates all four settings lookups; a single empty value is enough to stop.
        If Common.Settings.GetValue(Strings2.SmtpServerKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpPortKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpUserKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpPasswordKey).Length = 0 Then
            MsgBox(Strings2.MissingAccountMessage, MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If MessageBox.Show(Strings2.SendOutboxQuestion + Common.CurrentProfile.PluginName, Strings2.SendOutboxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The window must exist before RunWorkerAsync, because the first progress report writes
        ' into it.
        progressWindow = New ConfigTool.ProgressForm
        progressWindow.ActiveWorker = Strings2.SendSelectedWorkerName
        progressWindow.Show()
        progressWindow.TopMost = True
        bgSendSelected.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Clearing mailType makes sendWorker_DoWork pick the Case Else arguments.
    ''' </summary>
    Private Sub menuSendSelectedOnly_Click(sender As Object, e As EventArgs) Handles menuSendSelectedOnly.Click, menuSendSelected.Click
        mailType = Nothing
        btnSend_Click(sender, e)
    End Sub

    Private Sub menuSendSelectedEmail_Click(sender As Object, e As EventArgs) Handles menuSendSelectedEmail.Click, menuSendEmail.Click
        mailType = Strings2.ModeOutbox
        btnSend_Click(sender, e)
    End Sub

    Private Sub menuSendSelectedSMS_Click(sender As Object, e As EventArgs) Handles menuSendSelectedSMS.Click, menuSendSms.Click
        mailType = Strings2.ModeQueue
        btnSend_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Column 4 holds the record type and hidden column 1 its id. Column 6 takes e-mail addresses,
    ''' column 7 a phone number and column 9 reminder days; each is validated and then stored. An
    ''' empty trimmed value exits first, so clearing a cell never erases the stored value.
    ''' </summary>
    Private Sub dgNaleznosci_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgNaleznosci.CellEndEdit 'editing results
        If e.RowIndex = -1 Then Exit Sub 'click on column header
        Dim typMaila As String = dgNaleznosci.Rows(e.RowIndex).Cells(4).Value.ToString
        Dim nowaWartosc As String = dgNaleznosci.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue.ToString.Trim
        Dim idMaila As String = dgNaleznosci.Rows(e.RowIndex).Cells(1).EditedFormattedValue.ToString
        If nowaWartosc = Strings2.EmptyText Then Exit Sub
        If e.ColumnIndex = 6 Then
            If CheckContainsAny(nowaWartosc, {Strings2.AddressSeparator1, Strings2.AddressSeparator2, Strings2.AddressSeparator3}) Then
                For Each a As String In nowaWartosc.Split(" "c, ";"c, ","c)
                    If Not Common.EmailValidator.IsValid(a.Trim) Then
                        ' A rejected address only blanks the cell; nothing is written to the
                        ' database.
                        dgNaleznosci.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Strings2.EmptyText
                        Exit Sub
                    End If
                Next
            ElseIf Not Common.EmailValidator.IsValid(nowaWartosc) Then
                dgNaleznosci.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Strings2.EmptyText
                Exit Sub
            End If
            ' The type prefix decides whether the outbox record or the customer record is updated;
            ' the whole edited text is stored, not the split pieces.
            If typMaila.StartsWith(Strings2.OutboxPrefix) Then Common.MailDb.SetEmail(idMaila, nowaWartosc) Else Common.MailDb.SetCustomerEmail(idMaila, nowaWartosc)
        End If
        If e.ColumnIndex = 7 Then
            ' Validation runs on the normalized number, but the trimmed text as typed is what gets
            ' saved; an invalid number is not saved and stays in the cell.
            If SmsGateway.IsValidNumber(SmsGateway.NormalizeNumber(nowaWartosc)) Then
                If typMaila.StartsWith(Strings2.OutboxPrefix) Then Common.MailDb.SetPhone(idMaila, nowaWartosc) Else Common.MailDb.SetCustomerPhone(idMaila, nowaWartosc)
            End If
        End If
        Try
            ' CInt throws on non-numeric text and the empty Catch swallows it, so "abc" is dropped
            ' silently, "-3" is skipped by the check and "14" is saved.
            If e.ColumnIndex = 9 AndAlso CInt(nowaWartosc) >= 0 Then
                Common.MailDb.SetReminderDays(idMaila, nowaWartosc)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the e-mail and phone part of dgNaleznosci_CellEndEdit but has no header-row guard,
    ''' so e.RowIndex must be a data row, and it ignores column 9.
    ''' </summary>
    Private Sub dgNaleznosci_CellEditSm(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) 'editing SM results
        Dim typMaila As String = dgNaleznosci.Rows(e.RowIndex).Cells(4).Value.ToString
        Dim nowaWartosc As String = dgNaleznosci.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue.ToString.Trim
        Dim idMaila As String = dgNaleznosci.Rows(e.RowIndex).Cells(1).EditedFormattedValue.ToString
        If nowaWartosc = Strings2.EmptyText Then Exit Sub
        If e.ColumnIndex = 6 Then
            If CheckContainsAny(nowaWartosc, {Strings2.AddressSeparator1, Strings2.AddressSeparator2, Strings2.AddressSeparator3}) Then
                For Each a As String In nowaWartosc.Split(" "c, ";"c, ","c)
                    If Not Common.EmailValidator.IsValid(a.Trim) Then
                        dgNaleznosci.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Strings2.EmptyText
                        Exit Sub
                    End If
                Next
            ElseIf Not Common.EmailValidator.IsValid(nowaWartosc) Then
                dgNaleznosci.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Strings2.EmptyText
                Exit Sub
            End If
            If typMaila.StartsWith(Strings2.OutboxPrefix) Then Common.MailDb.SetEmail(idMaila, nowaWartosc) Else Common.MailDb.SetCustomerEmail(idMaila, nowaWartosc)
        End If
        If e.ColumnIndex = 7 Then
            If SmsGateway.IsValidNumber(SmsGateway.NormalizeNumber(nowaWartosc)) Then
                If typMaila.StartsWith(Strings2.OutboxPrefix) Then
                    Common.MailDb.SetPhone(idMaila, nowaWartosc)
                Else
                    Common.MailDb.SetCustomerPhone(idMaila, nowaWartosc)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses SelectedRows, unlike the receivables counter, which goes through Common.GetSelected.
    ''' </summary>
    Private Sub dgHistoria_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgHistoria.SelectionChanged 'counter search
        lblHistoryCount.Text = dgHistoria.SelectedRows.Count & Strings2.CounterSeparator & dgHistoria.Rows.Count
    End Sub

    ''' <summary>
    ''' Runs after each binding of dgHistoria and styles it by column position. Column 2's status is
    ''' lower-cased and compared with two status strings to choose one colour pair or the other.
    ''' </summary>
    Private Sub dgHistoria_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgHistoria.DataBindingComplete  'SEARCH Button
        lblHistoryCount.Text = dgHistoria.SelectedRows.Count & Strings2.CounterSeparator & dgHistoria.Rows.Count
        dgHistoria.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgHistoria.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        For i As Integer = 0 To dgHistoria.Rows.Count - 1
            ' Or evaluates both comparisons; any other status, including empty text, gets the
            ' second colour pair.
            If dgHistoria.Rows(i).Cells(2).Value.ToString.ToLower = Strings2.StatusOk Or dgHistoria.Rows(i).Cells(2).Value.ToString.ToLower = Strings2.StatusSent Then
                dgHistoria.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(223, 242, 191)
                dgHistoria.Rows(i).Cells(2).Style.ForeColor = Color.FromArgb(79, 138, 16)
            Else
                dgHistoria.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(255, 186, 186)
                dgHistoria.Rows(i).Cells(2).Style.ForeColor = Color.FromArgb(216, 0, 12)
            End If
            ' Integer.Parse gets the cell value converted to text, so a non-integer cell throws.
            ' For example, "3" turns red, "-2" turns green and "0" keeps the default colour.
            If Integer.Parse(dgHistoria.Rows(i).Cells(7).Value) > 0 Then
                dgHistoria.Rows(i).Cells(7).Style.ForeColor = Color.Red
            ElseIf Integer.Parse(dgHistoria.Rows(i).Cells(7).Value) < 0 Then
                dgHistoria.Rows(i).Cells(7).Style.ForeColor = Color.Green
            End If
        Next
    End Sub

    ''' <summary>
    ''' An empty search result leaves the previous DataSource bound, so the grid and counter keep
    ''' showing the last non-empty search.
    ''' </summary>
    Private Sub btnHistoryFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHistoryFilter.Click 'SEARCH Button 
        Dim history As DataTable = Common.SentLog.Search(datHistoryFrom.Value, datHistoryTo.Value, selHistoryFilter.Text, selHistoryType.Text)
        If history.Rows.Count > 0 Then
            dgHistoria.DataSource = history
            dgHistoria.Columns(1).FillWeight = 50
            dgHistoria.Columns(3).Visible = False
            dgHistoria.Columns(5).FillWeight = 250
            ' Newest first by column 0; hidden column 3 still stays in the bound table.
            dgHistoria.Sort(dgHistoria.Columns(0), ListSortDirection.Descending)
        End If
        lblHistoryCount.Text = dgHistoria.SelectedRows.Count & Strings2.CounterSeparator & dgHistoria.RowCount
    End Sub

    ''' <summary>
    ''' Same checks and start sequence as tsbSendAll_Click, but without setting the progress
    ''' window's Message. It has no Handles clause here.
    ''' </summary>
    Private Sub btnSendAll_Click(sender As Object, e As EventArgs) 'SEND EMAILS Button  
        If bgSendNow.IsBusy Or bgSendSelected.IsBusy Then
            Common.ShowStatus(Strings2.WorkerBusyMessage)
            Exit Sub
        End If
        If Common.Settings.GetValue(Strings2.SmtpServerKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpPortKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpUserKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpPasswordKey).Length = 0 Then
            MsgBox(Strings2.MissingAccountMessage, MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If MessageBox.Show(Strings2.SendAllQuestion + Common.CurrentProfile.PluginName, Strings2.SendAllTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        progressWindow = New ConfigTool.ProgressForm
        progressWindow.ActiveWorker = Strings2.SendAllWorkerName
        progressWindow.Show()
        progressWindow.TopMost = True
        bgSendNow.RunWorkerAsync()
    End Sub

    Private Sub btnHistoryExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHistoryExport.Click  'EXPORT EXCEL button 
        Dim sfD As New SaveFileDialog
        sfD.Filter = Strings2.ExcelFilter
        sfD.Title = Strings2.ExportDialogTitle
        ' Unlike the outbox export, the default name has no date prefix.
        sfD.FileName = Common.CurrentProfile.PluginName + Strings2.HistoryExportName
        If sfD.ShowDialog() = DialogResult.OK And sfD.FileName <> Strings2.EmptyText Then
            ' Passes -1 where the outbox export passes 0; ExportToExcel decides what that argument
            ' means.
            Common.ExportToExcel(dgHistoria, sfD.FileName, -1)
            MsgBox(Strings2.ExportDoneMessage, MsgBoxStyle.Information)
        End If
        sfD.Dispose()
    End Sub

    Private Sub btnFlushHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFlushHistory.Click  'DELETE ALL button
        ' Nothing is deleted unless the user answers Yes.
        If MessageBox.Show(Strings2.DeleteHistoryQuestion, Strings2.DeleteHistoryTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        Common.SentLog.Clear()
        ' After clearing, the grid is unbound and the counter is set to fixed text instead of
        ' counting rows.
        dgHistoria.DataSource = Nothing
        lblHistoryCount.Text = Strings2.EmptyCounterText
    End Sub


    Private Sub mnuAccountSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EmailSettingsMenuItem.Click 'EMAIL Account Settings
        ' ShowDialog on the default form instance blocks this form until the settings dialog
        ' closes.
        My.Forms.MailSettingsForm.ShowDialog()
    End Sub

    Private Sub mnuUpdateSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AktualizacjaMenuItem.Click ' Update settings
        My.Forms.UpdateSettingsForm.ShowDialog()
    End Sub


    Private Sub sendAllWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgSendNow.DoWork
        senderProcess = New Process()
        Dim startInfo As ProcessStartInfo = New ProcessStartInfo()
        ' The executable's folder comes from Common.ExecutableUri turned into a local path, with
        ' the sender's file name appended.
        startInfo.FileName = New Uri(Common.ExecutableUri).LocalPath & Strings2.SenderExeName
        startInfo.Arguments = Strings2.SendAllArguments & Common.CurrentProfile.PluginName & Strings2.Quote
        ' UseShellExecute must be False for RedirectStandardOutput to be allowed.
        startInfo.UseShellExecute = False
        startInfo.RedirectStandardOutput = True
        startInfo.CreateNoWindow = True
        senderProcess.StartInfo = startInfo
        senderProcess.Start()

        ' ReadLine blocks until the sender writes or exits, so cancellation is noticed only when a
        ' new line arrives; the loop ends when the stream closes.
        Using reader As StreamReader = senderProcess.StandardOutput
            Dim total = Integer.Parse(reader.ReadLine())
            Dim line = reader.ReadLine
            While line IsNot Nothing
                If bgSendNow.CancellationPending Then
                    ' This process first ignores Ctrl+C, so the event sent to the shared console
                    ' does not end the tool itself.
                    SetConsoleCtrlHandler(Nothing, True)

                    ' Attaching joins the sender's console so the Ctrl+C below reaches it.
                    AttachConsole(senderProcess.Id)

                    Try
                        ' Process group 0 means every process attached to that console, which
                        ' includes the sender.
                        GenerateConsoleCtrlEvent(ConsoleCtrlEvent.CTRL_C, 0)
                        senderProcess.WaitForExit()
                        'ie mam pewności, czy proces się zabił - więc resetuję konsolę do stanu pierwotnego.
                    Finally
                        FreeConsole()
                    End Try
                    ' Ctrl+C handling is restored only after detaching, so the tool never receives
                    ' its own event.
                    SetConsoleCtrlHandler(Nothing, False)
                    Exit Sub
                End If
                bgSendNow.ReportProgress(Math.Round(Integer.Parse(line) / total * 100))
                line = reader.ReadLine
            End While
        End Using


    End Sub

    ''' <summary>
    ''' Runs on every form close and stops the sender that senderProcess refers to, if any.
    ''' </summary>
    Public Sub StopSenderProcess() Handles Me.Closing
        If senderProcess Is Nothing Then Return
        ' The id is read before detaching, because AttachConsole needs the sender's id.
        Dim id = senderProcess.Id
        ' A process can be attached to only one console, so any current one is released before
        ' attaching.
        FreeConsole()
        ' AttachConsole returns False when the sender has no console to join, for example after it
        ' has exited; then only the wait below runs.
        If AttachConsole(id) Then
            SetConsoleCtrlHandler(Nothing, True)
            GenerateConsoleCtrlEvent(ConsoleCtrlEvent.CTRL_C, 0)
            ' The sender gets two seconds to react to Ctrl+C while this process still shares its
            ' console.
            Threading.Thread.Sleep(2000)
            FreeConsole()
        End If
        ' No timeout: closing the form waits until the sender has ended.
        senderProcess.WaitForExit()
        senderProcess.Close()
    End Sub

    Private Sub sendAllWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgSendNow.ProgressChanged
        ' ProgressChanged runs on the UI thread, so the bar can be set directly.
        progressWindow.ProgressBar1.Value = e.ProgressPercentage
    End Sub


    Private Sub sendAllWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgSendNow.RunWorkerCompleted
        ' Blocks the UI thread for half a second, leaving the last progress value visible before
        ' the window goes.
        Threading.Thread.Sleep(500)
        progressWindow.Dispose()

        ' Setting the text raises txtLogFile_TextChanged, which scrolls to the newest lines.
        txtLogFile.Text = Common.ReadLog(Common.Settings.LogFile, 1000)

        ' History is refreshed first, then the receivables grid and its totals; the completion
        ' args pass as EventArgs because they derive from it.
        btnHistoryFilter_Click(sender, e)
        btnFilter_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Selected ids from column 0 are joined with the third address separator and written to a
    ''' random temp file. The file's path, not the ids, goes on the sender's command line.
    ''' </summary>
    Private Sub sendWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgSendSelected.DoWork
        Dim ids As New List(Of String)
        For Each item As Object In Common.GetSelected(dgNaleznosci, 0)
            ids.Add(CStr(item))
        Next
        Dim joined As String = String.Join(Strings2.AddressSeparator3, ids)

        ' Write the string to a file.
        Dim tempFile As String = System.IO.Path.GetTempPath & System.IO.Path.GetRandomFileName()
        ' The file is written before the selection is checked, so the empty case below deletes it
        ' again.
        System.IO.File.WriteAllText(tempFile, joined)

        ' With nothing selected the worker stops early; RunWorkerCompleted still runs, disposing
        ' the progress window and refreshing both grids.
        If ids.Count = 0 Then
            MsgBox(Strings2.NoSelectionMessage, MsgBoxStyle.Exclamation)
            System.IO.File.Delete(tempFile)
            bgSendSelected.CancelAsync()
            Exit Sub
        End If

        Dim typMailaText As String = Strings2.EmptyText
        ' mailType picks the argument prefix: outbox mode, queue mode, or anything else, including
        ' Nothing.
        Select Case mailType
            Case Strings2.ModeOutbox
                typMailaText = Strings2.OutboxArguments
            Case Strings2.ModeQueue
                typMailaText = Strings2.QueueArguments
            Case Else
                typMailaText = Strings2.OtherArguments
        End Select

        senderProcess = New Process()
        Dim startInfo As ProcessStartInfo = New ProcessStartInfo()
        startInfo.FileName = New Uri(Common.ExecutableUri).LocalPath & Strings2.SenderExeName
        ' Arguments are the mode prefix, the profile argument with the profile name, then the file
        ' argument with the temp path and a closing quote.
        startInfo.Arguments = typMailaText & Strings2.ProfileArgument & Common.CurrentProfile.PluginName & Strings2.FileArgument & tempFile & Strings2.Quote
        startInfo.UseShellExecute = False
        startInfo.RedirectStandardOutput = True
        startInfo.CreateNoWindow = True
        senderProcess.StartInfo = startInfo
        senderProcess.Start()

        Using reader As StreamReader = senderProcess.StandardOutput
            Dim total = Integer.Parse(reader.ReadLine())
            Dim line = reader.ReadLine
            While line IsNot Nothing
                ' Cancellation uses the same console sequence as the send-all worker: ignore
                ' Ctrl+C, attach, signal, wait, detach, restore.
                If bgSendSelected.CancellationPending Then
                    SetConsoleCtrlHandler(Nothing, True)

                    AttachConsole(senderProcess.Id)

                    Try
                        GenerateConsoleCtrlEvent(ConsoleCtrlEvent.CTRL_C, 0)
                        senderProcess.WaitForExit()

                    Finally
                        FreeConsole()
                    End Try
                    SetConsoleCtrlHandler(Nothing, False)
                    Exit Sub
                End If
                ' Same percentage rule as the send-all worker; for example a total of 4 with a
                ' line of 3 reports 75.
                bgSendSelected.ReportProgress(Math.Round(Integer.Parse(line) / total * 100))
                line = reader.ReadLine
            End While
        End Using


    End Sub

    Private Sub sendWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgSendSelected.ProgressChanged
        progressWindow.ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub sendWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgSendSelected.RunWorkerCompleted
        Threading.Thread.Sleep(500)
        ' Disposing the window that progressWindow now refers to closes it.
        progressWindow.Dispose()
        txtLogFile.Text = Common.ReadLog(Common.Settings.LogFile, 1000)
        btnHistoryFilter_Click(sender, e)
        btnFilter_Click(sender, e)
    End Sub

    Private Sub CloseProgressWindow(sender As Object, e As EventArgs)
        ' Has no Handles clause; it only disposes the current progress window.
        progressWindow.Dispose()
    End Sub

    Private Sub btnAddMail_Click(ByVal sender As Object, ByVal e As EventArgs) 'ADD NEW MAIL Button
        My.Forms.NewMailForm.ShowDialog()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click ' ABOUT
        ' Process.Start with a URL lets the shell open it in the default handler.
        Process.Start(Strings2.AboutUrl)
    End Sub


    ''' <summary>
    ''' Runs after each binding of the receivables grid. Column 8 is coloured by sign with the same
    ''' rule as the history grid's column 7: "5" red, "-1" green, "0" unchanged. A non-integer value
    ''' throws from Integer.Parse.
    ''' </summary>
    Private Sub dgNaleznosci_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgNaleznosci.DataBindingComplete
        dgNaleznosci.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgNaleznosci.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgNaleznosci.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgNaleznosci.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        For i As Integer = 0 To dgNaleznosci.Rows.Count - 1
            If Integer.Parse(dgNaleznosci.Rows(i).Cells(8).Value) > 0 Then
                dgNaleznosci.Rows(i).Cells(8).Style.ForeColor = Color.Red
            ElseIf Integer.Parse(dgNaleznosci.Rows(i).Cells(8).Value) < 0 Then
                dgNaleznosci.Rows(i).Cells(8).Style.ForeColor = Color.Green
            End If
        Next
    End Sub


    ''' <summary>
    ''' Unlike the send paths, this does not check whether a worker is busy and does not set
    ''' ActiveWorker on the window.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuRefresh.Click
        progressWindow = New ConfigTool.ProgressForm
        progressWindow.Show()
        progressWindow.TopMost = True

        bgGetSMSStatus.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Uses a local process, so StopSenderProcess does not stop it on close, and the read loop
    ''' never checks for cancellation. Any failure, from starting the sender to parsing a line,
    ''' shows one error box. CancelAsync then only flags the worker, and the completion handler
    ''' still runs.
    ''' </summary>
    Private Sub checkWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgGetSMSStatus.DoWork
        Try

            Dim statusProcess = New Process()
            Dim startInfo As New ProcessStartInfo()
            startInfo.FileName = New Uri(Common.ExecutableUri).LocalPath & Strings2.SenderExeName
            startInfo.Arguments = Strings2.CheckArguments & Common.CurrentProfile.PluginName & Strings2.Quote
            startInfo.UseShellExecute = False
            startInfo.RedirectStandardOutput = True
            startInfo.CreateNoWindow = True
            statusProcess.StartInfo = startInfo
            statusProcess.Start()

            Using reader As System.IO.StreamReader = statusProcess.StandardOutput
                Dim total = Integer.Parse(reader.ReadLine())
                Dim line = reader.ReadLine
                While line IsNot Nothing
                    ' Same percentage rule as the send workers; a first line of 0 makes the
                    ' conversion throw and lands in the Catch.
                    bgGetSMSStatus.ReportProgress(Math.Round(Integer.Parse(line) / total * 100))
                    line = reader.ReadLine
                End While
            End Using

        Catch
            MsgBox(Strings2.ErrorTryAgainMessage, MsgBoxStyle.Critical)
            bgGetSMSStatus.CancelAsync()
        End Try
    End Sub

    Private Sub checkWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgGetSMSStatus.ProgressChanged
        progressWindow.ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub checkWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgGetSMSStatus.RunWorkerCompleted
        ' Unlike the send completions, only the history grid is refreshed; the log box and
        ' receivables are left as they were.
        Threading.Thread.Sleep(500)
        progressWindow.Dispose()
        btnHistoryFilter_Click(sender, e)
    End Sub

    Private Sub btnHistoryRefresh_Click(sender As Object, e As EventArgs) Handles btnHistoryRefresh.Click
        btnHistoryFilter_Click(sender, e)
    End Sub

    Private Sub txtLogFile_TextChanged(sender As Object, e As EventArgs) Handles txtLogFile.TextChanged
        ' Putting the caret at the end of the text and scrolling to it keeps the newest log lines
        ' in view after each reload.
        txtLogFile.SelectionStart = txtLogFile.Text.Length
        txtLogFile.ScrollToCaret()
        txtLogFile.Refresh()

    End Sub

    ''' <summary>
    ''' Handles btnSend.Click as well as the menu item, so the toolbar button starts a send-all run,
    ''' not btnSend_Click. The same busy, SMTP and confirmation checks apply before the progress
    ''' window and worker start.
    ''' </summary>
    Private Sub tsbSendAll_Click(sender As Object, e As EventArgs) Handles btnSend.Click, menuSendAll.Click

        If bgSendNow.IsBusy Or bgSendSelected.IsBusy Then
            Common.ShowStatus(Strings2.WorkerBusyMessage)
            Exit Sub
        End If

        If Common.Settings.GetValue(Strings2.SmtpServerKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpPortKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpUserKey).Length = 0 Or Common.Settings.GetValue(Strings2.SmtpPasswordKey).Length = 0 Then
            MsgBox(Strings2.MissingAccountMessage, MsgBoxStyle.Exclamation) : Exit Sub
        End If

        If MessageBox.Show(Strings2.SendAllQuestion + Common.CurrentProfile.PluginName, Strings2.SendAllTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        progressWindow = New ConfigTool.ProgressForm
        progressWindow.ActiveWorker = Strings2.SendAllWorkerName
        ' Only this entry point sets the window's Message before showing it.
        progressWindow.Message = Strings2.ProgressTitle
        progressWindow.Show()
        progressWindow.TopMost = True
        bgSendNow.RunWorkerAsync()


    End Sub

End Class
End Namespace

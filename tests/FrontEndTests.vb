Imports System.Reflection

''' <summary>
''' The main window's jobs, through its controls and handlers as the program wires them (under Xvfb).
''' </summary>
Public Class FrontEndTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test, created fresh for each test because xUnit builds a new instance of this
    ''' class per test and calls Dispose afterwards.
    ''' </summary>
    Private ReadOnly window As ConfigTool.MainForm

    Public Sub New()
        ' The profile is reset before the form is fetched, so the form opens on the freshly seeded
        ' data.
        ResetProfile()
        window = MainWindow()
        window.ProfileName = Profile
        window.Show()
        ' Pumps the message loop until the receivables grid has rows, for up to 20 seconds. The
        ' result is not checked here, so a grid that stays empty surfaces as a failed assertion in
        ' the test itself.
        WaitFor(Function() window.dgNaleznosci.RowCount > 0, 20)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Close()
        ' Closing is not finished until the form is disposed. Waiting for that keeps the next
        ' test's MainWindow call from getting this same instance back.
        WaitFor(Function() window.IsDisposed, 20)
    End Sub

    <Fact>
    Public Sub OpensOnTheProfileWithReceivablesTotalsAndCounters()
        Assert.Equal(Profile, window.lblProfile.Text)
        Assert.Equal(3, window.dgNaleznosci.RowCount)
        ' Both totals are parsed and reformatted to two decimals, so the check does not depend on
        ' how the text box formats them. The 20 between amount to pay (500.50) and grand total
        ' (520.50) is what separates the two fields in the seed data.
        Assert.Equal("500.50", CDec(window.txtSumToPay.Text).ToString("0.00"))
        Assert.Equal("520.50", CDec(window.txtSumTotal.Text).ToString("0.00"))
        ' The counter reads checked rows over all rows, so ticking column 0 of one row moves it
        ' from "0 / 3" to "1 / 3".
        Assert.Equal("0 / 3", window.lblNaleznosciCount.Text)
        window.dgNaleznosci.Rows(0).Cells(0).Value = True
        Assert.Equal("1 / 3", window.lblNaleznosciCount.Text)
        ' Row 0 holds the invoice with id 1, the one the contact test stores its edits under. That
        ' invoice falls due 40 days back, so column 8 reads 40. Column 14 is only required to be
        ' positive for this overdue row.
        Assert.Equal(40, CInt(window.dgNaleznosci.Rows(0).Cells(8).Value))
        Assert.True(CDec(window.dgNaleznosci.Rows(0).Cells(14).Value) > 0)
    End Sub

    <Fact>
    Public Sub FilterNarrowsTheReceivables()
        ' Typing "Beta" and pressing the filter button leaves one row. The text is then cleared so
        ' that only the combo box choice narrows the second reload.
        window.txtFilter.Text = "Beta"
        window.btnFilter.PerformClick()
        Assert.Equal(1, window.dgNaleznosci.RowCount)
        window.txtFilter.Text = ""
        window.cbNaleznosciFilter.SelectedIndex = 2
        window.btnRefreshSettlements.PerformClick()
        Assert.Equal(2, window.dgNaleznosci.RowCount)
    End Sub

    <Fact>
    Public Sub EditedContactsAreCheckedBeforeTheyAreStored()
        ' The CellEndEdit handler is private, so it is fetched by reflection. It is then invoked
        ' with the same arguments the grid would pass after an edit.
        Dim edit As MethodInfo = GetType(ConfigTool.MainForm).GetMethod("dgNaleznosci_CellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim row As Integer = 0
        ' A list that has a space after its semicolon is rejected, and the handler empties the
        ' cell instead of storing it.
        window.dgNaleznosci.Rows(row).Cells(6).Value = "new@example.com; bad"
        edit.Invoke(window, {window.dgNaleznosci, New DataGridViewCellEventArgs(6, row)})
        Assert.Equal("", window.dgNaleznosci.Rows(row).Cells(6).Value.ToString())
        ' "12" is refused as a phone number. The stored Phone below still holds the seeded number.
        window.dgNaleznosci.Rows(row).Cells(7).Value = "12"
        edit.Invoke(window, {window.dgNaleznosci, New DataGridViewCellEventArgs(7, row)})
        ' A semicolon-separated list with no spaces passes the check and is stored exactly as
        ' typed.
        window.dgNaleznosci.Rows(row).Cells(6).Value = "new@example.com;other@example.com"
        edit.Invoke(window, {window.dgNaleznosci, New DataGridViewCellEventArgs(6, row)})
        window.dgNaleznosci.Rows(row).Cells(9).Value = "14"
        edit.Invoke(window, {window.dgNaleznosci, New DataGridViewCellEventArgs(9, row)})
        ' The database is read back to show which edits reached the Receivables row and which were
        ' refused.
        Dim stored As DataRow = Database.Query("SELECT Email, Phone, ReminderDays FROM Receivables WHERE InvoiceId = 1").Rows(0)
        Assert.Equal("new@example.com;other@example.com", stored(0).ToString())
        Assert.Equal("+48 600 100 200", stored(1).ToString())
        Assert.Equal(14, CInt(stored(2)))
    End Sub

    <Fact>
    Public Sub ExportsTheGridsToAFileExcelOpens()
        Dim file As String = Path.GetTempFileName()
        ' The third argument, 0, is passed as it stands. The file is read back line by line: one
        ' header line plus one line per grid row, with each cell in double quotes.
        Common.ExportToExcel(window.dgNaleznosci, file, 0)
        Dim lines As String() = IO.File.ReadAllLines(file)
        Assert.Equal(4, lines.Length)
        Assert.StartsWith("""Nazwa""", lines(0))
        ' lines(3) is the last data row, the third invoice.
        Assert.Contains("""FV/3/2026""", lines(3))
    End Sub

    <Fact>
    Public Sub SendAllRunsTheSenderWithProgressAndReloads()
        Dim progress As Integer = 0
        ' Keeps the last percentage the worker reports, so the value read after the run shows the
        ' run reached 100.
        AddHandler window.bgSendNow.ProgressChanged, Sub(sender, e) progress = e.ProgressPercentage
        ' Answer must be queued before the click. PerformClick does not return until the
        ' confirmation box closes, and the timer closes it from inside the box's modal loop.
        Answer(DialogResult.Yes)
        window.btnSend.PerformClick()
        ' Waits until the worker has stopped and the history grid has been reloaded with the 5
        ' SentLog rows a full run writes.
        Assert.True(WaitFor(Function() Not window.bgSendNow.IsBusy AndAlso window.dgHistoria.RowCount = 5))
        Assert.Equal(100, progress)
        Assert.Equal(4, Mails().Length)
        Assert.Contains(StringTable.LogEnd, window.txtLogFile.Text)
    End Sub

    <Fact>
    Public Sub SendCheckedByEmailPassesTheIdsInAFile()
        ' Single throws unless exactly one row carries the second invoice's number in column 4, so
        ' the test fails loudly if the grid's contents change.
        window.dgNaleznosci.Rows.Cast(Of DataGridViewRow).Single(Function(row) row.Cells(4).Value.ToString() = "FV/2/2026").Cells(0).Value = True
        Answer(DialogResult.Yes)
        window.menuSendSelectedEmail.PerformClick()
        Assert.True(WaitFor(Function() Not window.bgSendSelected.IsBusy AndAlso window.dgHistoria.RowCount = 1))
        ' Two mails and no SMS files show that only the ticked invoice was sent, and only by
        ' email.
        Assert.Equal(2, Mails().Length)
        Assert.Contains("FV/2/2026", Mails()(0))
        Assert.Empty(SmsFiles())
    End Sub

    <Fact>
    Public Sub InterruptStopsTheSender()
        ' Sets the same two sender settings as CtrlCLogsTheCancelAndEndLines before a run that is
        ' then interrupted.
        SetSender(StringTable.돰돚(), "True", StringTable.됈됂())
        SetSender(StringTable.돰돟(), "3", StringTable.됈됂())
        Answer(DialogResult.Yes)
        window.btnSend.PerformClick()
        ' A progress value above zero shows the sender process is already running before the
        ' second send is tried.
        Assert.True(WaitFor(Function() window.progressWindow IsNot Nothing AndAlso window.progressWindow.ProgressBar1.Value > 0))
        ' A send of the checked rows waits while this one runs.
        Dim sending As ConfigTool.ProgressForm = window.progressWindow
        Answer(DialogResult.OK)
        window.menuSendSelectedEmail.PerformClick()
        ' The second request is answered OK and starts nothing: the same progress window stays
        ' open, and the selected-send worker never becomes busy.
        Assert.Same(sending, window.progressWindow)
        Assert.False(window.bgSendSelected.IsBusy)
        Answer(DialogResult.Yes)
        window.progressWindow.btnInterrupt.PerformClick()
        ' Waits until both the worker has finished and the external sender process has exited.
        ' Only then is the cancel line in the log checked.
        Assert.True(WaitFor(Function() Not window.bgSendNow.IsBusy AndAlso window.senderProcess.HasExited))
        Assert.Contains(StringTable.CancelledByUser, LogText())
    End Sub

    <Fact>
    Public Sub StatusCheckUpdatesTheHistory()
        ' The Sms value is stored under the column passed here, and a run then writes SMS entries
        ' whose status the refresh can fetch.
        SetSender(StringTable.뎨뎳(), StringTable.Sms)
        RunSender("run " & Profile)
        window.menuRefresh.PerformClick()
        ' The refresh runs on the status worker. Two history rows must read "delivered" in column
        ' 2, matching the count the status command stores in
        ' StatusCommandSavesTheGatewaysStatuses.
        Assert.True(WaitFor(Function() Not window.bgGetSMSStatus.IsBusy AndAlso window.dgHistoria.Rows.Cast(Of DataGridViewRow).Count(Function(row) row.Cells(2).Value.ToString() = "delivered") = 2))
    End Sub

    <Fact>
    Public Sub HistorySearchAndDeleteAll()
        RunSender("email " & Profile)
        ' The history tab is selected before filtering, so its controls act as they do when a user
        ' opens that tab.
        window.TabControl.SelectedTab = window.TabPage3
        window.selHistoryFilter.Text = "Beta"
        window.btnHistoryFilter.PerformClick()
        Assert.Equal(1, window.dgHistoria.RowCount)
        Assert.Equal("FV/3/2026", window.dgHistoria.Rows(0).Cells(4).Value.ToString())
        Answer(DialogResult.Yes)
        window.btnFlushHistory.PerformClick()
        ' The flush is checked in the SentLog table itself, not only in the grid.
        Assert.Equal(0, CInt(Database.Query("SELECT COUNT(*) FROM SentLog").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub LogTabShowsTheLastLinesAndClears()
        File.WriteAllLines(Common.Settings.LogFile, Enumerable.Range(1, 1200).Select(Function(index) "line " & index))
        window.TabControl.SelectedTab = window.TabPage2
        window.btnGetLog.PerformClick()
        Assert.StartsWith("line 201" & Environment.NewLine, window.txtLogFile.Text)
        Answer(DialogResult.Yes)
        window.btn_FlushLog.PerformClick()
        Assert.Equal("", window.txtLogFile.Text)
        ' LogText returns an empty string both when the file is empty and when it is missing, so
        ' either result of the flush passes.
        Assert.Equal("", LogText())
    End Sub

    <Fact>
    Public Sub ProfilesAreCreatedUpToTheLimitAndSwitched()
        ' A second profile is created beside CiTest. After that, IsProfileCreationAllowed reports
        ' false, so the limit is reached.
        Common.Settings.CreateProfile("CiOther")
        Assert.Contains("CiOther", Common.Settings.GetProfiles(False))
        Assert.False(Common.IsProfileCreationAllowed())
        Assert.False(Text.RegularExpressions.Regex.IsMatch("bad/name", Strings2.ProfileNamePattern))
        Dim item As New ToolStripMenuItem("CiOther")
        ' The private profile menu handler is invoked by reflection with a menu item whose text is
        ' the profile name, as a menu entry would supply it.
        GetType(ConfigTool.MainForm).GetMethod("ProfileItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window, {item, EventArgs.Empty})
        Assert.Equal("CiOther", window.lblProfile.Text)
        Assert.Equal("CiOther", Common.CurrentProfile.PluginName)
        ' Removes the extra profile's folder and its file, so the profile list goes back to what
        ' ResetProfile left.
        Directory.Delete(Program.Config.pluginRoot & StringTable.뎨됐() & "CiOther", True)
        File.Delete(Program.Config.pluginRoot & StringTable.뎨됐() & "CiOther" & StringTable.뎨돳())
        ' A start on a missing profile opens the first one and makes none.
        window.Close()
        Dim reopened As ConfigTool.MainForm = MainWindow()
        reopened.ProfileName = "CiMissing"
        reopened.Show()
        Assert.DoesNotContain("CiMissing", Common.Settings.GetProfiles(False))
        Assert.Equal(Common.Settings.GetProfiles(False)(0), reopened.lblProfile.Text)
        reopened.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheWindowStopsARunningSender()
        SetSender(StringTable.돰돚(), "True", StringTable.됈됂())
        SetSender(StringTable.돰돟(), "3", StringTable.됈됂())
        Answer(DialogResult.Yes)
        window.btnSend.PerformClick()
        Assert.True(WaitFor(Function() window.progressWindow IsNot Nothing AndAlso window.progressWindow.ProgressBar1.Value > 0))
        ' A separate Process object is obtained by id, so the exit can be awaited through it after
        ' the form has closed.
        Dim sender As Process = Process.GetProcessById(window.senderProcess.Id)
        window.Close()
        Assert.True(sender.WaitForExit(5000))
        Dim lines As String() = File.ReadAllLines(Common.Settings.LogFile)
        ' The last two log lines must be the cancel line followed by the end line, the same order
        ' a Ctrl+C gives in SenderTests.
        Assert.EndsWith(StringTable.CancelledByUser, lines(lines.Length - 2))
        Assert.EndsWith(StringTable.LogEnd, lines(lines.Length - 1))
    End Sub
End Class

Imports System.Reflection

''' <summary>
''' The main window's jobs, through its controls and handlers as the program wires them (under Xvfb).
''' </summary>
Public Class FrontEndTests
    Implements IDisposable

    Private ReadOnly window As 넆.MainForm

    Public Sub New()
        ResetProfile()
        window = MainWindow()
        window.ProfileName = Profile
        window.Show()
        WaitFor(Function() window.Dgv_Wszystkie_Licencje.RowCount > 0, 20)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Close()
        WaitFor(Function() window.IsDisposed, 20)
    End Sub

    <Fact>
    Public Sub OpensOnTheProfileWithReceivablesTotalsAndCounters()
        Assert.Equal(Profile, window.LblJezyk.Text)
        Assert.Equal(3, window.Dgv_Wszystkie_Licencje.RowCount)
        Assert.Equal("500.50", CDec(window.Label5.Text).ToString("0.00"))
        Assert.Equal("520.50", CDec(window.Label4.Text).ToString("0.00"))
        Assert.Equal("0 / 3", window.LblStatus.Text)
        window.Dgv_Wszystkie_Licencje.Rows(0).Cells(0).Value = True
        Assert.Equal("1 / 3", window.LblStatus.Text)
        Assert.Equal(40, CInt(window.Dgv_Wszystkie_Licencje.Rows(0).Cells(8).Value))
        Assert.True(CDec(window.Dgv_Wszystkie_Licencje.Rows(0).Cells(14).Value) > 0)
    End Sub

    <Fact>
    Public Sub FilterNarrowsTheReceivables()
        window.TB_Waluta.Text = "Beta"
        window.IconButton1.PerformClick()
        Assert.Equal(1, window.Dgv_Wszystkie_Licencje.RowCount)
        window.TB_Waluta.Text = ""
        window.CB_Rodzaj_Env.SelectedIndex = 2
        window.IBtAnulujModyfikacje.PerformClick()
        Assert.Equal(2, window.Dgv_Wszystkie_Licencje.RowCount)
    End Sub

    <Fact>
    Public Sub EditedContactsAreCheckedBeforeTheyAreStored()
        Dim edit As MethodInfo = GetType(넆.MainForm).GetMethod("dataGridViewMails_CellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim row As Integer = 0
        window.Dgv_Wszystkie_Licencje.Rows(row).Cells(6).Value = "new@example.com; bad"
        edit.Invoke(window, {window.Dgv_Wszystkie_Licencje, New DataGridViewCellEventArgs(6, row)})
        Assert.Equal("", window.Dgv_Wszystkie_Licencje.Rows(row).Cells(6).Value.ToString())
        window.Dgv_Wszystkie_Licencje.Rows(row).Cells(7).Value = "12"
        edit.Invoke(window, {window.Dgv_Wszystkie_Licencje, New DataGridViewCellEventArgs(7, row)})
        window.Dgv_Wszystkie_Licencje.Rows(row).Cells(6).Value = "new@example.com;other@example.com"
        edit.Invoke(window, {window.Dgv_Wszystkie_Licencje, New DataGridViewCellEventArgs(6, row)})
        window.Dgv_Wszystkie_Licencje.Rows(row).Cells(9).Value = "14"
        edit.Invoke(window, {window.Dgv_Wszystkie_Licencje, New DataGridViewCellEventArgs(9, row)})
        Dim stored As DataRow = Database.Query("SELECT Email, Phone, ReminderDays FROM Receivables WHERE InvoiceId = 1").Rows(0)
        Assert.Equal("new@example.com;other@example.com", stored(0).ToString())
        Assert.Equal("+48 600 100 200", stored(1).ToString())
        Assert.Equal(14, CInt(stored(2)))
    End Sub

    <Fact>
    Public Sub ExportsTheGridsToAFileExcelOpens()
        Dim file As String = Path.GetTempFileName()
        Common.ExportToExcel(window.Dgv_Wszystkie_Licencje, file, 0)
        Dim lines As String() = IO.File.ReadAllLines(file)
        Assert.Equal(4, lines.Length)
        Assert.StartsWith("""Nazwa""", lines(0))
        Assert.Contains("""FV/3/2026""", lines(3))
    End Sub

    <Fact>
    Public Sub SendAllRunsTheSenderWithProgressAndReloads()
        Dim progress As Integer = 0
        AddHandler window.BW_Get_Detail_License_App.ProgressChanged, Sub(sender, e) progress = e.ProgressPercentage
        Answer(DialogResult.Yes)
        window.BtEnvCommand.PerformClick()
        Assert.True(WaitFor(Function() Not window.BW_Get_Detail_License_App.IsBusy AndAlso window.Dgv_Envs.RowCount = 5))
        Assert.Equal(100, progress)
        Assert.Equal(4, Mails().Length)
        Assert.Contains(StringTable.LogEnd, window.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub SendCheckedByEmailPassesTheIdsInAFile()
        window.Dgv_Wszystkie_Licencje.Rows.Cast(Of DataGridViewRow).Single(Function(row) row.Cells(4).Value.ToString() = "FV/2/2026").Cells(0).Value = True
        Answer(DialogResult.Yes)
        window.Lookup.PerformClick()
        Assert.True(WaitFor(Function() Not window.BW_Refresh_Data_Licence_All_App.IsBusy AndAlso window.Dgv_Envs.RowCount = 1))
        Assert.Equal(2, Mails().Length)
        Assert.Contains("FV/2/2026", Mails()(0))
        Assert.Empty(SmsFiles())
    End Sub

    <Fact>
    Public Sub InterruptStopsTheSender()
        SetSender(StringTable.돰돚(), "True", StringTable.됈됂())
        SetSender(StringTable.돰돟(), "3", StringTable.됈됂())
        Answer(DialogResult.Yes)
        window.BtEnvCommand.PerformClick()
        Assert.True(WaitFor(Function() window.progressWindow IsNot Nothing AndAlso window.progressWindow.ProgressBar1.Value > 0))
        ' A send of the checked rows waits while this one runs.
        Dim sending As ConfigTool.ProgressForm = window.progressWindow
        Answer(DialogResult.OK)
        window.Lookup.PerformClick()
        Assert.Same(sending, window.progressWindow)
        Assert.False(window.BW_Refresh_Data_Licence_All_App.IsBusy)
        Answer(DialogResult.Yes)
        window.progressWindow.btnInterrupt.PerformClick()
        Assert.True(WaitFor(Function() Not window.BW_Get_Detail_License_App.IsBusy AndAlso window.senderProcess.HasExited))
        Assert.Contains(StringTable.CancelledByUser, LogText())
    End Sub

    <Fact>
    Public Sub StatusCheckUpdatesTheHistory()
        SetSender(StringTable.뎨뎳(), StringTable.Sms)
        RunSender("run " & Profile)
        window.StatusToolStripMenuItem.PerformClick()
        Assert.True(WaitFor(Function() Not window.BW_Refresh_Env.IsBusy AndAlso window.Dgv_Envs.Rows.Cast(Of DataGridViewRow).Count(Function(row) row.Cells(2).Value.ToString() = "delivered") = 2))
    End Sub

    <Fact>
    Public Sub HistorySearchAndDeleteAll()
        RunSender("email " & Profile)
        window.TabControl.SelectedTab = window.TabPage3
        window.Tb_Wyszukaj_Tylko_Env.Text = "Beta"
        window.Button1.PerformClick()
        Assert.Equal(1, window.Dgv_Envs.RowCount)
        Assert.Equal("FV/3/2026", window.Dgv_Envs.Rows(0).Cells(4).Value.ToString())
        Answer(DialogResult.Yes)
        window.RodzajLicencjiIconButton.PerformClick()
        Assert.Equal(0, CInt(Database.Query("SELECT COUNT(*) FROM SentLog").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub LogTabShowsTheLastLinesAndClears()
        File.WriteAllLines(Common.Settings.LogFile, Enumerable.Range(1, 1200).Select(Function(index) "line " & index))
        window.TabControl.SelectedTab = window.TabPage2
        window.IconButton4.PerformClick()
        Assert.StartsWith("line 201" & Environment.NewLine, window.TextBox1.Text)
        Answer(DialogResult.Yes)
        window.IconButton3.PerformClick()
        Assert.Equal("", window.TextBox1.Text)
        Assert.Equal("", LogText())
    End Sub

    <Fact>
    Public Sub ProfilesAreCreatedUpToTheLimitAndSwitched()
        Common.Settings.CreateProfile("CiOther")
        Assert.Contains("CiOther", Common.Settings.GetProfiles(False))
        Assert.False(Common.IsProfileCreationAllowed())
        Assert.False(Text.RegularExpressions.Regex.IsMatch("bad/name", Strings2.ProfileNamePattern))
        Dim item As New ToolStripMenuItem("CiOther")
        GetType(넆.MainForm).GetMethod("ProfileItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window, {item, EventArgs.Empty})
        Assert.Equal("CiOther", window.LblJezyk.Text)
        Assert.Equal("CiOther", Common.CurrentProfile.PluginName)
        Directory.Delete(Program.Config.pluginRoot & StringTable.뎨됐() & "CiOther", True)
        File.Delete(Program.Config.pluginRoot & StringTable.뎨됐() & "CiOther" & StringTable.뎨돳())
        ' A start on a missing profile opens the first one and makes none.
        window.Close()
        Dim reopened As 넆.MainForm = MainWindow()
        reopened.ProfileName = "CiMissing"
        reopened.Show()
        Assert.DoesNotContain("CiMissing", Common.Settings.GetProfiles(False))
        Assert.Equal(Common.Settings.GetProfiles(False)(0), reopened.LblJezyk.Text)
        reopened.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheWindowStopsARunningSender()
        SetSender(StringTable.돰돚(), "True", StringTable.됈됂())
        SetSender(StringTable.돰돟(), "3", StringTable.됈됂())
        Answer(DialogResult.Yes)
        window.BtEnvCommand.PerformClick()
        Assert.True(WaitFor(Function() window.progressWindow IsNot Nothing AndAlso window.progressWindow.ProgressBar1.Value > 0))
        Dim sender As Process = Process.GetProcessById(window.senderProcess.Id)
        window.Close()
        Assert.True(sender.WaitForExit(5000))
        Dim lines As String() = File.ReadAllLines(Common.Settings.LogFile)
        Assert.EndsWith(StringTable.CancelledByUser, lines(lines.Length - 2))
        Assert.EndsWith(StringTable.LogEnd, lines(lines.Length - 1))
    End Sub
End Class

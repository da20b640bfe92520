''' <summary>
''' The settings dialogs: each loads, saves and reloads through the store, and the tests they send
''' reach the stand-ins.
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so ResetProfile runs once before each test.
    ''' </summary>
    Public Sub New()
        ResetProfile()
    End Sub

    ''' <summary>
    ''' Show raises the form's Load event and DoEvents drains the queued window messages, so the
    ''' controls hold their loaded values before the test reads them; the form stays open until the
    ''' test closes it.
    ''' </summary>
    Private Function Opened(Of T As {Form, New})() As T
        Dim dialog As New T
        dialog.Show()
        Application.DoEvents()
        Return dialog
    End Function

    <Fact>
    Public Sub MailSettingsSaveReloadAndSendATestMail()
        Dim dialog As ConfigTool.MailSettingsForm = Opened(Of ConfigTool.MailSettingsForm)()
        Assert.Equal("2525", dialog.txtMailPort.Text)
        ' The invalid second address checks two rules at once: the store must keep the field
        ' verbatim, while the test mail below must leave it out of the Cc header.
        dialog.txtMailCC.Text = "cc@example.com;bad-address"
        dialog.btnSave.PerformClick()
        Assert.Equal("cc@example.com;bad-address", Common.Settings.GetValue("MailCC"))
        ' A fresh dialog shows the value came back from the store rather than from the form that
        ' was just edited.
        dialog = Opened(Of ConfigTool.MailSettingsForm)()
        Assert.Equal("cc@example.com;bad-address", dialog.txtMailCC.Text)
        Answer(DialogResult.OK)
        dialog.btnMailTest.PerformClick()
        ' Single fails unless exactly one mail was collected; the X-Envelope-To lines are the RCPT
        ' addresses that SmtpHost.Save writes ahead of the message body.
        Dim mail As String = Mails().Single()
        Assert.Contains("X-Envelope-To: accounts@example.com", mail)
        Assert.Contains("X-Envelope-To: cc@example.com", mail)
        Assert.DoesNotContain("bad-address", mail.Split({vbLf}, StringSplitOptions.None).First(Function(line) line.StartsWith("Cc:")))
        ' SmtpHost compares the AUTH credentials with the ones it was started with, so "wrong"
        ' gets a 535 reply and the log is expected to name an AuthenticationException.
        dialog.txtMailPassword.Text = "wrong"
        Answer(DialogResult.OK)
        dialog.btnMailTest.PerformClick()
        Assert.Contains("AuthenticationException", LogText())
        dialog.Close()
    End Sub

    <Fact>
    Public Sub SmsSettingsSaveReloadAndSendATestSms()
        Dim dialog As LorneVia_Config.Form_sms = Opened(Of LorneVia_Config.Form_sms)()
        Assert.Equal(StringTable.SmsApiA, dialog.selSMSMode.SelectedValue)
        dialog.txtSMSPhone.Text = "+48500600700"
        dialog.btnSave.PerformClick()
        dialog = Opened(Of LorneVia_Config.Form_sms)()
        Assert.Equal("+48500600700", dialog.txtSMSPhone.Text)
        Answer(DialogResult.OK)
        dialog.btnSendTestSMS.PerformClick()
        ' The test SMS must leave exactly one file, and that file must name the number saved
        ' above.
        Assert.Contains("+48500600700", SmsFiles().Single())
        dialog.Close()
    End Sub

    <Fact>
    Public Sub ProviderDialogsWriteTheSendersSettings()
        Dim dialog As LorneVia_Config.Form_sms_email = Opened(Of LorneVia_Config.Form_sms_email)()
        Part(Of TextBox)(dialog, "txtLogin").Text = "other"
        Part(Of TextBox)(dialog, "txtPassword").Text = "pass2"
        Click(dialog, "btnSave")
        ' Both values are read back from Program.Settings, the sender's store, rather than from
        ' Common.Settings.
        Assert.Equal("other", Program.Settings(StringTable.KeySmsLogin))
        Assert.Equal("pass2", Program.Settings(StringTable.KeySmsPassword))
        Dim modem As LorneVia_Config.Form_sms_facebook_message = Opened(Of LorneVia_Config.Form_sms_facebook_message)()
        Part(Of TextBox)(modem, "txtPort").Text = "/dev/ttyCI"
        Click(modem, "btnSave")
        Assert.Equal("/dev/ttyCI", Program.Settings(StringTable.KeyModemPort))
        ' The modem port must land in both stores, in Common.Settings under the SmsAccountUser
        ' key.
        Assert.Equal("/dev/ttyCI", Common.Settings.GetValue("SmsAccountUser"))
    End Sub

    <Fact>
    Public Sub ReminderSettingsReachTheSenderAndKeepSupplementalAddressesInOrder()
        ' The seller and bank account are saved and the profile is reloaded into the main window
        ' before the dialog opens, so the dialog starts from that state.
        Common.Settings.SetValue("selCompany", "Seller Ltd")
        Common.Settings.SetValue("selBankAcct", "PL00 1111 2222 3333")
        Common.Settings.Save(False)
        MainWindow().LoadProfile(False, False)
        Dim dialog As ConfigTool.ContactSourceSettingsForm = Opened(Of ConfigTool.ContactSourceSettingsForm)()
        dialog.TabControl1.SelectedTab = dialog.TabPage2
        ' The two addresses are added in this order because the comma-joined value checked below
        ' must keep it; each pass ticks the supplemental box again before selecting an address.
        For Each address As String In {"reminders@example.com", "accounts@example.com"}
            dialog.chkClientContactSupplemental.Checked = True
            dialog.listAllSources.SelectedValue = address
            dialog.btnAddSupEmail.PerformClick()
        Next
        dialog.selMode.SelectedValue = StringTable.ModeGroupedAll
        dialog.txtMinOverdue.Value = 0
        dialog.txtMaxOverdue.Value = 30
        dialog.btnSave.PerformClick()
        Assert.Equal("reminders@example.com,accounts@example.com", Common.Settings.GetValue("supplementalEmails"))
        dialog = Opened(Of ConfigTool.ContactSourceSettingsForm)()
        dialog.TabControl1.SelectedTab = dialog.TabPage2
        Assert.Equal("reminders@example.com", dialog.listSupplementalSources.GetItemText(dialog.listSupplementalSources.Items(0)))
        dialog.listSupplementalSources.SelectedIndex = 0
        ' Removing the first entry and saving must leave only the second address in the stored
        ' list.
        dialog.btnRemoveSupEmail.PerformClick()
        dialog.btnSave.PerformClick()
        Assert.Equal("accounts@example.com", Common.Settings.GetValue("supplementalEmails"))
        ' The sender is run only once testMode reads True; the checks below read the mail files
        ' that SmtpHost writes.
        Assert.Equal("True", Common.Settings.GetValue("testMode"))
        RunSender("run " & Profile)
        ' Each debtor's mail is picked out by its X-Envelope-To line, and it must contain one
        ' invoice or amount and leave out the other.
        Dim alpha As String = Mails().Single(Function(mail) mail.Contains("X-Envelope-To: alpha@example.com"))
        Assert.Contains("FV/2/2026", alpha)
        Assert.DoesNotContain("FV/1/2026", alpha)
        Dim beta As String = Mails().Single(Function(mail) mail.Contains("X-Envelope-To: beta@example.com"))
        Assert.Contains("70.00 EUR", beta)
        Assert.DoesNotContain("300.00 EUR", beta)
    End Sub

    <Fact>
    Public Sub BankAccountAndUpdateSettingsAreStored()
        Dim selector As ConfigTool.BankAccountSelector = Opened(Of ConfigTool.BankAccountSelector)()
        Part(Of ComboBox)(selector, "selCompany").SelectedItem = "Seller Ltd"
        Part(Of ComboBox)(selector, "selAccount").SelectedIndex = 0
        Click(selector, "btnSave")
        Assert.Equal("PL00 1111 2222 3333", Common.Settings.GetValue("selBankAcct"))
        Dim updates As ConfigTool.UpdateSettingsForm = Opened(Of ConfigTool.UpdateSettingsForm)()
        Part(Of TextBox)(updates, "txtUpdateUrl").Text = "http://127.0.0.1/updates"
        Click(updates, "btnSave")
        Assert.Equal("http://127.0.0.1/updates", Common.Settings.GetValue("UpdateUrl"))
    End Sub

    <Fact>
    Public Sub NewMailIsSent()
        Dim dialog As ConfigTool.NewMailForm = Opened(Of ConfigTool.NewMailForm)()
        Part(Of TextBox)(dialog, "txtTo").Text = "beta@example.com"
        Part(Of TextBox)(dialog, "txtSubject").Text = "Hello"
        Answer(DialogResult.OK)
        Click(dialog, "btnSave")
        ' The subject typed into the form must reach the Subject header of the single collected
        ' mail.
        Assert.Contains("Subject: Hello", Mails().Single())
    End Sub
End Class

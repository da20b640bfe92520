Imports ConfigTool

''' <summary>
''' The public classes other code calls, and the rules the sender's jobs rest on.
''' </summary>
Public Class LibraryTests
    Public Sub New()
        ' xUnit runs this constructor before each test, so every test starts from a freshly seeded
        ' profile.
        ResetProfile()
    End Sub

    <Fact>
    Public Sub ConfigDictionaryFollowsTheProfileGroup()
        ' Each of these three profile groups yields a dictionary of 8 controls. The group is
        ' switched through the profile key, and then SetConfigDictionary rebuilds the dictionary.
        For Each group As String In {Strings2.ProfileHtml, Strings2.ProfilePlain, Strings2.ProfileTemplate}
            Common.Settings.SetValue(Strings2.ProfileKey, group)
            TranscodingSettings.SetConfigDictionary()
            Assert.Equal(8, TranscodingSettings.ConfigControlDefaultDictionary.Count)
        Next
        For Each group As String In {Strings2.ProfileSmsApiA, Strings2.ProfileSmsApiB, Strings2.ProfileSmsModem}
            Common.Settings.SetValue(Strings2.ProfileKey, group)
            TranscodingSettings.SetConfigDictionary()
            ' The SMS groups yield exactly two keys, compared as an ordered array: the charset
            ' template key first, then the maximum length key.
            Assert.Equal({Strings2.SmsCharsetTemplateKey, Strings2.SmsMaxLengthKey}, TranscodingSettings.ConfigControlDefaultDictionary.Keys.ToArray())
        Next
        Common.Settings.SetValue(Strings2.ProfileKey, Strings2.ProfileEmpty)
        TranscodingSettings.SetConfigDictionary()
        ' With the empty group, the control list holds only the NoValue entry, and the dictionary
        ' still has that key, so lookups by it succeed.
        Assert.Equal({Strings2.NoValue}, TranscodingSettings.ConfigControlList)
        Assert.True(TranscodingSettings.ConfigControlDefaultDictionary.ContainsKey(Strings2.NoValue))
    End Sub

    <Fact>
    Public Sub ConfigsAreSeededWrittenReadAndRestored()
        Common.Settings.SetValue(Strings2.ProfileKey, Strings2.ProfileTemplate)
        TranscodingSettings.SetConfigDictionary()
        ' On first read in the template group, the header template config is seeded as a file-type
        ' control. Its attributes are the text of the template file shipped in the exe folder.
        Dim seeded As Dictionary(Of String, String) = TranscodingSettings.ReadConfig(Strings2.HeaderTemplateKey)
        Assert.Equal(Strings2.ControlTypeFile, seeded(Strings2.TypeKey))
        Assert.Equal(File.ReadAllText(Path.Combine(ExeFolder, Strings2.HeaderTemplateFile)), seeded(Strings2.AttributesKey))
        TranscodingSettings.WriteConfig(Strings2.CharsetKey, "latin2", "")
        TranscodingSettings.WriteConfig(Strings2.HeaderTemplateKey, "on", "<div>")
        Assert.Equal("latin2", TranscodingSettings.ReadConfig(Strings2.CharsetKey)(Strings2.ValueKey))
        ' An attributes value written without a line ending is read back with one added.
        Assert.Equal("<div>" & Environment.NewLine, TranscodingSettings.ReadConfig(Strings2.HeaderTemplateKey)(Strings2.AttributesKey))
        ' ImportDefault returns true for a known key and puts the default value back into the
        ' profile settings.
        Assert.True(TranscodingSettings.ImportDefault(Strings2.CharsetKey))
        Assert.Equal(Strings2.CharsetDefault, Common.Settings.GetValue(Strings2.CharsetKey))
        Assert.Equal(Strings2.HeaderTemplateDefault, TranscodingSettings.GetDefaultValues()(Strings2.HeaderTemplateKey))
        ' The timer is queued before the template file is removed, so any message box the restore
        ' then shows is answered OK.
        Answer(DialogResult.OK)
        File.Delete(Path.Combine(Program.Config.PluginPath, Strings2.HeaderTemplateFile))
        Assert.True(TranscodingSettings.ImportDefault(Strings2.HeaderTemplateKey))
        ' An unknown key is reported as false rather than thrown.
        Assert.False(TranscodingSettings.ImportDefault("NoSuchConfig"))
    End Sub

    <Fact>
    Public Sub IniFileWritesAndReadsValues()
        Dim ini As String = Path.GetTempFileName()
        ConfigTool.IniFile.WriteValue("Mail", "Server", "smtp.example.com", ini)
        Assert.Equal("smtp.example.com", ConfigTool.IniFile.ReadValue("Mail", "Server", ini))
        ' A key that was never written reads back as an empty string.
        Assert.Equal("", ConfigTool.IniFile.ReadValue("Mail", "Missing", ini))
    End Sub

    <Fact>
    Public Sub SafeDictionaryIgnoresMissingKeys()
        Dim values As New ConfigTool.SafeDictionary(Of String, Integer)
        values.Add("a", 1)
        ' A missing key returns the value type's default, 0 for Integer, and Remove of a missing
        ' key does not throw.
        Assert.Equal(0, values("missing"))
        values.Remove("missing")
        Assert.Equal(1, values("a"))
    End Sub

    <Fact>
    Public Sub CheckContainsAnyFindsASubstring()
        ' True as soon as any of the listed substrings occurs: here the ";" between the two
        ' addresses.
        Assert.True(ConfigTool.Extensions.CheckContainsAny("a@b.pl;c@d.pl", " ", ";", ","))
        Assert.False(ConfigTool.Extensions.CheckContainsAny("a@b.pl", " ", ";", ","))
    End Sub

    <Fact>
    Public Sub InterestFollowsTheRateTableInBothParts()
        ' Rates: 10 from 2020-01-01 (seed) and 20 from 100 days ago, so 36500 earns 10 or 20 a day.
        Dim newer As Date = Today.AddDays(-100)
        ' Adds a second rate row dated 100 days ago, so periods on both sides of it are
        ' calculated.
        Database.Execute("insert into [dbo].[SlownikiSpadkuOdpisuWartosci] values (@p0, @p1)", newer, 20D)
        Try
            Dim cases As New Dictionary(Of Date, Decimal)
            For Each due As Date In {Today.AddDays(-30), Today.AddDays(-200)}
                ' A due date that falls on a Saturday or Sunday is moved back to the preceding
                ' Friday before the expected amount is computed.
                While due.DayOfWeek = DayOfWeek.Saturday Or due.DayOfWeek = DayOfWeek.Sunday
                    due = due.AddDays(-1)
                End While
                ' If due is after the new rate, every day earns 20: 30 days gives 600. Otherwise
                ' the new rate's start day counts at 20, giving 20 × 101 = 2020, and the 99 days
                ' before it at 10 give 990. For 200 days back that totals 3010, more if the
                ' weekend shift adds days.
                cases(due) = If(due > newer, 20 * (Today - due).Days, 20 * ((Today - newer).Days + 1) + 10 * (newer.AddDays(-1) - due).Days)
            Next
            ' For a due date before the first seeded rate, only days from that rate's start,
            ' counted inclusively, earn the 10 a day. Earlier days earn nothing.
            cases(#6/3/2019#) = 20 * ((Today - newer).Days + 1) + 10 * ((newer.AddDays(-1) - #1/1/2020#).Days + 1)
            For Each item In cases
                ' Both calculators must give the same amount for every case.
                Assert.Equal(item.Value, New ConfigTool.OdpisWartosci().WyliczOdpis(item.Key, 36500D))
                Assert.Equal(item.Value, New InterestCalculator().Calculate(item.Key, 36500D))
            Next
            ' A due date still in the future yields zero.
            Assert.Equal(0D, New InterestCalculator().Calculate(Today.AddDays(1), 36500D))
        Finally
            ' The Finally removes the added rate whether or not an assertion failed.
            Database.Execute("delete from [dbo].[SlownikiSpadkuOdpisuWartosci] where [DataObowiazywania] = @p0", newer)
        End Try
    End Sub

    <Fact>
    Public Sub TemplatesFillColumnsAndValues()
        Dim row As DataRow = New InvoiceData().LoadInvoices("1", False).Rows(0)
        ' Braced names are filled from the row's columns or from the extra dictionary. An
        ' unmatched name such as {Unknown} is left as it stands.
        Dim text As String = Templates.Fill("{InvoiceNumber} {Balance} {DueDate} {Extra} {Unknown}", row, New Dictionary(Of String, String) From {{"Extra", "x"}})
        ' The balance shows two decimals, and the due date, 40 days back, uses
        ' StringTable.DateFormat.
        Assert.Equal("FV/1/2026 120.50 " & Today.AddDays(-40).ToString(StringTable.DateFormat) & " x {Unknown}", text)
    End Sub

    <Fact>
    Public Sub PhoneNumbersAreNormalizedAndChecked()
        ' A leading 00 becomes +, and spaces and dashes are removed.
        Assert.Equal("+48600100200", SmsGateway.NormalizeNumber("0048 600-100-200"))
        ' Parentheses are removed as well, so the number passes IsValidNumber. A two-digit number
        ' does not.
        Assert.True(SmsGateway.IsValidNumber(SmsGateway.NormalizeNumber("+48 (600) 100 200")))
        Assert.False(SmsGateway.IsValidNumber(SmsGateway.NormalizeNumber("12")))
        ' The alternative gateway keeps the digits but drops the leading plus.
        Assert.Equal("48600100200", SmsGatewayAlt.NormalizeNumber("+48 600 100 200"))
    End Sub
End Class

Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared test setup: the test profile, the stand-ins' folders, the sender run as its users run it,
''' and answering the message boxes the front end asks.
''' </summary>
Public Module TestEnv
    Public Const Profile As String = "CiTest"
    Public ReadOnly StandIns As String = If(Environment.GetEnvironmentVariable("STAND_INS"), "/tmp/stand-ins")
    Public ReadOnly ExeFolder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' A fresh test profile made from the default profile, selected and loaded, with the seed data
    ''' in the database and the stand-ins' mail and SMS folders emptied.
    ''' </summary>
    Public Sub ResetProfile()
        Dim folder As String = Program.Config.pluginRoot & StringTable.뎨됐() & Profile
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Common.Settings.CreateProfile(Profile)
        Common.Settings.SetProfile(Profile)
        Database.Execute(File.ReadAllText(Path.Combine(ExeFolder, "data", "seed.sql")))
        For Each name As String In {"mail", "sms", "modem"}
            For Each message As String In Directory.GetFiles(Path.Combine(StandIns, name))
                File.Delete(message)
            Next
        Next
    End Sub

    Public Sub SetSender(column As String, value As String, Optional table As String = Nothing)
        Common.SaveSenderSetting(If(table, StringTable.돰돈()), column, value)
    End Sub

    Public Function Mails() As String()
        Return Directory.GetFiles(Path.Combine(StandIns, "mail")).OrderBy(Function(name) name).Select(Function(name) File.ReadAllText(name)).ToArray()
    End Function

    Public Function SmsFiles() As String()
        Return Directory.GetFiles(Path.Combine(StandIns, "sms")).Select(Function(name) File.ReadAllText(name)).ToArray()
    End Function

    Public Function LogText() As String
        Return If(File.Exists(Common.Settings.LogFile), File.ReadAllText(Common.Settings.LogFile), "")
    End Function

    ''' <summary>
    ''' Starts the sender with mono, its output redirected.
    ''' </summary>
    Public Function StartSender(arguments As String, Optional monoConfig As String = Nothing) As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(ExeFolder, "App.exe") & """ " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        If monoConfig IsNot Nothing Then info.EnvironmentVariables("MONO_CONFIG") = monoConfig
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' Runs the sender to its end and returns what it printed.
    ''' </summary>
    Public Function RunSender(arguments As String, Optional monoConfig As String = Nothing) As String
        Dim sender As Process = StartSender(arguments, monoConfig)
        Dim output As String = sender.StandardOutput.ReadToEnd()
        sender.WaitForExit()
        Return output
    End Function

    ''' <summary>
    ''' Mono 6.8's SerialPort fails on a pseudo-terminal (an ioctl for modem lines); this copy of
    ''' Mono's config maps that call to a harmless one, for the modem stand-in only.
    ''' </summary>
    Public Function MonoConfigForPty() As String
        Dim config As String = Path.Combine(Path.GetTempPath(), "mono-config-pty")
        File.WriteAllText(config, File.ReadAllText("/etc/mono/config").Replace("<configuration>",
            "<configuration>" & vbLf & "<dllmap dll=""MonoPosixHelper""><dllentry dll=""libc.so.6"" name=""set_signal"" target=""isatty""/></dllmap>"))
        Return config
    End Function

    ''' <summary>
    ''' Answers the next message box with result (a timer on the UI thread closes it).
    ''' </summary>
    Public Sub Answer(result As DialogResult)
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If form.GetType().Name.Contains("MessageBox") Then
                                           timer.Stop()
                                           form.DialogResult = result
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Pumps the UI thread until done is true or the time is up.
    ''' </summary>
    Public Function WaitFor(done As Func(Of Boolean), Optional seconds As Integer = 60) As Boolean
        Dim until As DateTime = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return done()
    End Function
End Module

Public Module FormAccess
    ''' <summary>
    ''' A control of a form by its field name (the dialogs keep their controls private).
    ''' </summary>
    Public Function Part(Of T)(form As Object, name As String) As T
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim prop As Reflection.PropertyInfo = form.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return CType(prop.GetValue(form), T)
        Return CType(form.GetType().GetField(name, flags).GetValue(form), T)
    End Function

    ''' <summary>
    ''' The program's own main window (My.Forms.MainForm), the one ProgressForm's Interrupt and the
    ''' dialogs reach.
    ''' </summary>
    Public Function MainWindow() As ConfigTool.MainForm
        Dim forms As Object = GetType(ConfigTool.MainForm).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("MainForm").GetValue(forms), ConfigTool.MainForm)
    End Function

    Public Sub Click(form As Object, name As String)
        Part(Of Button)(form, name).PerformClick()
    End Sub
End Module

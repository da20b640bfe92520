Namespace LorneVia_Config
    ''' <summary>
    ''' The settings of the GSM modem (port, baud rate, PIN) in the sender's settings file and the
    ''' front end's store.
    ''' </summary>
    Public Class Form_sms_facebook_message
        Inherits DialogForm

        Private ReadOnly txtPort As New TextBox
        Private ReadOnly txtBaudRate As New TextBox
        Private ReadOnly txtPin As New TextBox With {.UseSystemPasswordChar = True}

        Public Sub New()
            AddRow(Strings2.PortCaption, txtPort, 0)
            AddRow(Strings2.BaudRateCaption, txtBaudRate, 1)
            AddRow(Strings2.SimPinCaption, txtPin, 2)
            Setup(Strings2.GsmModemTitle, 380, 145)
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtPort.Text = Setting(StringTable.KeyModemPort)
            txtBaudRate.Text = Setting(StringTable.KeyModemOption1)
            txtPin.Text = Setting(StringTable.KeyModemOption2)
        End Sub

        Protected Overrides Sub Save()
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰됄(), txtPort.Text)
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰돘(), txtBaudRate.Text)
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰돖(), txtPin.Text)
            ' Form_sms's modem test reads these from the front end's store.
            Common.Settings.SetValue(My.Resources.config_sms_account_user, txtPort.Text)
            Common.Settings.SetValue(My.Resources.config_sms_account_password, txtBaudRate.Text)
            Common.Settings.SetValue(My.Resources.config_sms_account_token, txtPin.Text)
            Common.Settings.Save(False)
            Me.Close()
        End Sub
    End Class
End Namespace

' Form_sms_facebook_message: the settings of the GSM modem (port, baud rate, PIN) in the sender's settings file and the front end's store.
Namespace LorneVia_Config
    Public Class Form_sms_facebook_message
        Inherits Form

        Private ReadOnly txtPort As New TextBox
        Private ReadOnly txtBaudRate As New TextBox
        Private ReadOnly txtPin As New TextBox With {.UseSystemPasswordChar = True}
        Private WithEvents btnSave As New Button With {.Text = "Save"}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

        Public Sub New()
            Me.Text = "GSM modem settings"
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(380, 145)
            AddRow("Port", txtPort, 0)
            AddRow("Baud rate", txtBaudRate, 1)
            AddRow("SIM PIN", txtPin, 2)
            btnSave.Location = New Point(212, 110)
            btnCancel.Location = New Point(293, 110)
            Me.Controls.AddRange(New Control() {btnSave, btnCancel})
        End Sub

        Private Sub AddRow(caption As String, box As TextBox, row As Integer)
            Me.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, 15 + row * 30), .AutoSize = True})
            box.Location = New Point(110, 12 + row * 30)
            box.Width = 258
            Me.Controls.Add(box)
        End Sub

        Private Function Setting(key As String) As String
            If Program.Settings.ContainsKey(key) Then Return Program.Settings(key)
            Return ""
        End Function

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtPort.Text = Setting(StringTable.KeyModemPort)
            txtBaudRate.Text = Setting(StringTable.KeyModemOption1)
            txtPin.Text = Setting(StringTable.KeyModemOption2)
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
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

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace

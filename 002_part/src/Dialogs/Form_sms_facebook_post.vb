' Form_sms_facebook_post: the settings of SMS gateway API B (address, token, sender) in the sender's settings file of the profile.
Namespace LorneVia_Config
    Public Class Form_sms_facebook_post
        Inherits Form

        Private ReadOnly txtUrl As New TextBox
        Private ReadOnly txtToken As New TextBox With {.UseSystemPasswordChar = True}
        Private ReadOnly txtSender As New TextBox
        Private WithEvents btnSave As New Button With {.Text = "Save"}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

        Public Sub New()
            Me.Text = "SMS gateway B settings"
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(380, 145)
            AddRow("API address", txtUrl, 0)
            AddRow("Token", txtToken, 1)
            AddRow("Sender", txtSender, 2)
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
            txtUrl.Text = Setting(StringTable.KeySmsApiUrlB)
            txtToken.Text = Setting(StringTable.KeySmsPassword)
            txtSender.Text = Setting(StringTable.KeySmsSender)
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰돒(), txtUrl.Text)
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎾(), Program.Encryptor.Encrypt(txtToken.Text))
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎟(), txtSender.Text)
            Me.Close()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace

Namespace LorneVia_Config
    ''' <summary>
    ''' The settings of SMS gateway API A (address, login, password, sender) in the sender's
    ''' settings file of the profile.
    ''' </summary>
    Public Class Form_sms_email
        Inherits DialogForm

        Private ReadOnly txtUrl As New TextBox
        Private ReadOnly txtLogin As New TextBox
        Private ReadOnly txtPassword As New TextBox With {.UseSystemPasswordChar = True}
        Private ReadOnly txtSender As New TextBox

        Public Sub New()
            AddRow(Strings2.ApiAddressCaption, txtUrl, 0)
            AddRow(Strings2.LoginCaption, txtLogin, 1)
            AddRow(Strings2.PasswordCaption, txtPassword, 2)
            AddRow(Strings2.SenderCaption, txtSender, 3)
            ' Four rows at 30 pixels each need a client height of 175, which is 30 more than the
            ' three-row dialogs' 145.
            Setup(Strings2.SmsGatewayATitle, 380, 175)
        End Sub

        ''' <summary>
        ''' Setting returns NoValue for any key the profile lacks, so missing values show as that
        ''' text.
        ''' </summary>
        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtUrl.Text = Setting(StringTable.KeySmsApiUrl)
            txtLogin.Text = Setting(StringTable.KeySmsLogin)
            txtPassword.Text = Setting(StringTable.KeySmsPassword)
            txtSender.Text = Setting(StringTable.KeySmsSender)
        End Sub

        ''' <summary>
        ''' Each field goes through Common.SaveSenderSetting with the same first argument. Nothing
        ''' is checked before writing, and the form closes without setting DialogResult.
        ''' </summary>
        Protected Overrides Sub Save()
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎸(), txtUrl.Text)
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰돡(), txtLogin.Text)
            ' Only the password passes through Program.Encryptor before it is stored. The other
            ' three fields are written as typed.
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎾(), Program.Encryptor.Encrypt(txtPassword.Text))
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎟(), txtSender.Text)
            Me.Close()
        End Sub
    End Class
End Namespace

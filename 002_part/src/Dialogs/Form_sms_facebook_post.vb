Namespace LorneVia_Config
    ''' <summary>
    ''' The settings of SMS gateway API B (address, token, sender) in the sender's settings file of
    ''' the profile.
    ''' </summary>
    Public Class Form_sms_facebook_post
        Inherits DialogForm

        Private ReadOnly txtUrl As New TextBox
        Private ReadOnly txtToken As New TextBox With {.UseSystemPasswordChar = True}
        Private ReadOnly txtSender As New TextBox

        Public Sub New()
            AddRow(Strings2.ApiAddressCaption, txtUrl, 0)
            AddRow(Strings2.TokenCaption, txtToken, 1)
            AddRow(Strings2.SenderCaption, txtSender, 2)
            Setup(Strings2.SmsGatewayBTitle, 380, 145)
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtUrl.Text = Setting(StringTable.KeySmsApiUrlB)
            ' The token is read from the same KeySmsPassword key that gateway A's form shows as
            ' its password.
            txtToken.Text = Setting(StringTable.KeySmsPassword)
            txtSender.Text = Setting(StringTable.KeySmsSender)
        End Sub

        ''' <summary>
        ''' Nothing is checked before writing.
        ''' </summary>
        Protected Overrides Sub Save()
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰돒(), txtUrl.Text)
            ' This is written, encrypted, through the same StringTable call as gateway A's
            ' password, so saving either form replaces the value the other shows.
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎾(), Program.Encryptor.Encrypt(txtToken.Text))
            ' The sender value is likewise shared with gateway A's form.
            Common.SaveSenderSetting(StringTable.돰돫(), StringTable.돰뎟(), txtSender.Text)
            Me.Close()
        End Sub
    End Class
End Namespace

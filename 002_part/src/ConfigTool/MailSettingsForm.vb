' A mail-settings dialog that loads SMTP and report-mail options from Common.Settings, lets the
' user send one test message with MailKit, and writes the edited values back. Load fills the
' controls from settings keys, the test button builds a MimeMessage from the current control
' values and sends it over an SmtpClient, and Save stores every control under the same keys that
' Load reads. The test send reads its recipients from the saved ReportReceipient setting, not from
' the report-address text box.
Imports System.Net.Security
Imports MailKit
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit

Namespace ConfigTool
    Public Class MailSettingsForm
        Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Validates the server fields, then picks the recipients in this order: the saved report
        ''' recipients, then a valid txtMailAddress, then the username. It then builds the message,
        ''' connects, authenticates, sends and reports the result in a message box and the log.
        ''' </summary>
        Private Sub MailConfigButton_Click(sender As Object, e As EventArgs) Handles btnMailTest.Click
            Dim ReceiverEMailAddresses As New List(Of String)


            If txtMailUsername.Text.Length = 0 Or txtMailPassword.Text.Length = 0 Or txtMailPort.Text.Length = 0 Or txtMailServer.Text.Length = 0 Then
                MsgBox("메일 설정사항 중 입력을 확인해주세요 " & vbCrLf & " (SMTP Address, Password, Port, Username) ", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Common.Settings.GetValue("ReportReceipient").Length > 0 Then
                Dim TempReceiverList As String() = Common.Settings.GetValue("ReportReceipient").Split(New Char() {" "c, ";"c, ","c})
                For Each TempReceiver As String In TempReceiverList
                    If Common.EmailValidator.IsValid(TempReceiver.Trim) Then ReceiverEMailAddresses.Add(TempReceiver.Trim)
                Next

            ElseIf ReceiverEMailAddresses.Count = 0 AndAlso Common.EmailValidator.IsValid(txtMailAddress.Text) Then
                ReceiverEMailAddresses.Add(txtMailAddress.Text)

            Else
                ' The username is added without validation, so this branch always leaves one
                ' recipient.
                ReceiverEMailAddresses.Add(txtMailUsername.Text)

            End If

            ' This can only be reached when report recipients are configured but none of them
            ' passed validation.
            If ReceiverEMailAddresses.Count = 0 Then
                MsgBox("수신메일주소에 오류가 있을 수 있습니다.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The cursor is restored after the Try block, which runs on every path because each
            ' Catch handles its exception.
            Me.Cursor = Cursors.WaitCursor

            Try
                '메일생성
                Dim mailmessage As New MimeMessage()

                '보낸사람 설정
                mailmessage.From.Add(New MailboxAddress(txtMailFrom.Text, If(Common.EmailValidator.IsValid(txtMailAddress.Text), txtMailAddress.Text, txtMailUsername.Text)))

                '받을사람 설정
                For Each TempReceiver In ReceiverEMailAddresses
                    ' Recipients get an empty display name; only the trimmed address is used.
                    mailmessage.To.Add(New MailboxAddress(String.Empty, TempReceiver.Trim))
                Next

                '답장받을 이메일 주소
                If txtMailRespondTo.Text.Length > 0 AndAlso Common.EmailValidator.IsValid(txtMailRespondTo.Text) Then mailmessage.ReplyTo.Add(New MailboxAddress(String.Empty, txtMailRespondTo.Text))

                '참조인 이메일 주소
                If txtMailCC.Text.Length > 0 Then
                    Dim lstMailCC As String() = txtMailCC.Text.Split(New Char() {" "c, ";"c, ","c})
                    For Each tempMailCC As String In lstMailCC
                        If Common.EmailValidator.IsValid(tempMailCC.Trim) Then mailmessage.Cc.Add(New MailboxAddress(String.Empty, tempMailCC.Trim))
                    Next
                End If

                '받은 메일의 수신인에게 답장 발송
                If chkRequireMDN.Checked Then
                    ' The read-receipt address follows the same rule as the sender: txtMailAddress
                    ' if it is valid, otherwise the username.
                    mailmessage.Headers(HeaderId.DispositionNotificationTo) = New MailboxAddress(String.Empty, If(Common.EmailValidator.IsValid(txtMailAddress.Text), txtMailAddress.Text, txtMailUsername.Text)).ToString()
                End If

                mailmessage.Subject = "PGT_결과파일 첨부"


                Dim builder As BodyBuilder = New BodyBuilder()
                builder.HtmlBody = vbTab & """" & txtMailFrom.Text & """" & vbTab & vbTab & " 님이 보낸 메세지 입니다."
                mailmessage.Body = builder.ToMessageBody()


                ' 우선순위 설정
                If cmbMailPriority.SelectedIndex > 0 Then
                    ' Index 0 leaves the default priority. Index 1 maps to NonUrgent and Lowest.
                    ' Any higher index maps to Urgent and Highest.
                    mailmessage.Priority = CType(IIf(cmbMailPriority.SelectedIndex = 1, MessagePriority.NonUrgent, MessagePriority.Urgent), MessagePriority)
                    mailmessage.XPriority = CType(IIf(cmbMailPriority.SelectedIndex = 1, XMessagePriority.Lowest, XMessagePriority.Highest), XMessagePriority)
                End If

                Dim client As SmtpClient

                If chkRequireDSN.Checked Then
                    ' DsnSmtpClient is used only when chkRequireDSN is checked, and it must be
                    ' assignable to SmtpClient.
                    client = New DsnSmtpClient
                Else
                    client = New SmtpClient
                End If
                ' A server certificate is accepted only when there are no policy errors. Otherwise
                ' the handshake fails and the SslHandshakeException handler below reports it.
                client.ServerCertificateValidationCallback = Function(senderObject, certificate, chain, policyErrors) policyErrors = SslPolicyErrors.None

                ' Encryption value 0 uses no encryption, 1 uses StartTls and 2 uses SslOnConnect.
                ' A non-numeric port makes CInt throw, which the general handler catches.
                client.Connect(txtMailServer.Text, CInt(txtMailPort.Text), If(cmbMailEncryption.SelectedValue > 0, If(cmbMailEncryption.SelectedValue = 1, SecureSocketOptions.StartTls, SecureSocketOptions.SslOnConnect), SecureSocketOptions.None))
                client.Authenticate(txtMailUsername.Text, txtMailPassword.Text)

                client.Send(mailmessage)
                client.Disconnect(True)
                MsgBox("메일을 발송하였습니다.", MsgBoxStyle.Information)
                Program.Log(vbTab & String.Join("; ", ReceiverEMailAddresses) & " 님에게 메일 발송 테스트")

            Catch ex As MailKit.Security.AuthenticationException
                MsgBox("인증키 오류입니다.", MsgBoxStyle.Critical)
                Program.Log("예외 : " & ex.ToString)

            Catch ex As SslHandshakeException

                MsgBox("인증서가 유효하지 않습니다.", MsgBoxStyle.Critical)
                Program.Log("예외 : " & ex.ToString)

            Catch ex As Exception
                MsgBox("다음과 같은 문제가 있습니다 " & ex.Message, MsgBoxStyle.Critical)
                Program.Log("예외 : " & ex.ToString)

            End Try
            Me.Cursor = Cursors.Default
        End Sub

        Private Sub EnvelopeConfigForm_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' Any failing step, such as CInt or CBool on a missing or empty setting, is skipped,
            ' and loading continues with the next control.
            On Error Resume Next

            Dim MailEncryptions As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            MailEncryptions.Add(0, "none")
            MailEncryptions.Add(1, "STARTTLS")
            MailEncryptions.Add(2, "SSL/TLS")

            ' A BindingSource over the dictionary exposes KeyValuePair items, so the key becomes
            ' the selected value and the text becomes the display.
            cmbMailEncryption.DataSource = New BindingSource(MailEncryptions, Nothing)
            cmbMailEncryption.ValueMember = "Key"
            cmbMailEncryption.DisplayMember = "Value"

            txtMailServer.Text = Common.Settings.GetValue("MailServerAddress")
            txtMailPort.Text = Common.Settings.GetValue("MailServerPort")
            txtMailUsername.Text = Common.Settings.GetValue("MailUsername")
            txtMailPassword.Text = Common.Settings.GetValue("MailPassword")
            txtMailFrom.Text = Common.Settings.GetValue("MailFrom")
            ' This must run after the DataSource is bound, so that the stored integer can match a
            ' key in the list.
            cmbMailEncryption.SelectedValue = CInt(Common.Settings.GetValue("MailEncryption"))
            cmbMailPriority.SelectedIndex = CInt(Common.Settings.GetValue("MailPriority"))
            txtReportEmail.Text = Common.Settings.GetValue("ReportReceipient")
            txtMailAddress.Text = Common.Settings.GetValue("MailAddress")
            txtMailRespondTo.Text = Common.Settings.GetValue("MailRespondTo")
            txtMailCC.Text = Common.Settings.GetValue("MailCC")
            ' Check boxes are saved as CStr of a Boolean and read back with CBool, so the two
            ' sides round-trip.
            chkRequireDSN.Checked = CBool(Common.Settings.GetValue("MailRequireDSN"))
            chkRequireMDN.Checked = CBool(Common.Settings.GetValue("MailRequireMDN"))
            ' Numeric controls are stored as strings and converted back with CDec. A value outside
            ' the control's range raises an error, which On Error Resume Next skips.
            numMailInterval.Value = CDec(Common.Settings.GetValue("MailEmailInterval"))
            numMailLimit.Value = CDec(Common.Settings.GetValue("MailLimit"))
            chkMailInterval.Checked = CBool(Common.Settings.GetValue("MailIntervalChecked"))
            chkMailLimit.Checked = CBool(Common.Settings.GetValue("MailLimitChecked"))
        End Sub

        ''' <summary>
        ''' Writes every control to the keys that Load reads, persists them with Save, then closes
        ''' the dialog.
        ''' </summary>
        Private Sub MailConfigSaveButton_Click(sender As Object, e As EventArgs) Handles btnSave.Click
            Common.Settings.SetValue("MailServerAddress", txtMailServer.Text)
            Common.Settings.SetValue("MailUsername", txtMailUsername.Text)
            Common.Settings.SetValue("MailPassword", txtMailPassword.Text)
            Common.Settings.SetValue("MailFrom", txtMailFrom.Text)
            ' The combo's selected key is stored, not its display text, matching CInt on load.
            Common.Settings.SetValue("MailEncryption", CStr(cmbMailEncryption.SelectedValue))
            Common.Settings.SetValue("MailServerPort", txtMailPort.Text)
            Common.Settings.SetValue("MailPriority", CStr(cmbMailPriority.SelectedIndex))
            Common.Settings.SetValue("MailAddress", txtMailAddress.Text)
            Common.Settings.SetValue("MailRespondTo", txtMailRespondTo.Text)
            Common.Settings.SetValue("MailCC", txtMailCC.Text)
            Common.Settings.SetValue("MailRequireDSN", CStr(chkRequireDSN.Checked))
            Common.Settings.SetValue("MailRequireMDN", CStr(chkRequireMDN.Checked))
            Common.Settings.SetValue("MailLimitChecked", CStr(chkMailLimit.Checked))
            Common.Settings.SetValue("MailIntervalChecked", CStr(chkMailInterval.Checked))
            Common.Settings.SetValue("MailEmailInterval", CStr(numMailInterval.Value))
            Common.Settings.SetValue("MailLimit", CStr(numMailLimit.Value))
            Common.Settings.SetValue("ReportReceipient", txtReportEmail.Text)

            Common.Settings.Save(False)
            Me.Close()
        End Sub

        Private Sub MailConfigForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            ' Escape closes the dialog without writing any settings.
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            ' Closes the dialog without writing any settings, discarding unsaved edits.
            Me.Close()
        End Sub
    End Class
End Namespace

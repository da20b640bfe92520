' Lets the user choose one of three sending modes, open that mode's settings dialog, send a
' timestamped test message to the entered phone number, and save the chosen mode and phone number.
' On load, the mode list is filled from resource strings, and the stored mode and phone are read
' back into the controls. Save writes both values and persists them. Escape and Cancel close the
' form without saving. The selected value is compared against the same resource strings used as
' dictionary keys, which decides both the dialog that opens and the sender used for the test.
Namespace LorneVia_Config
Public Class Form_sms

    ''' <summary>
    ''' Keys are the resource strings the click handlers compare the selection to; values are the
    ''' matching account resource strings shown alongside them.
    ''' </summary>
    Public SmsModes As New Dictionary(Of String, String)

    Private Sub Form_sms_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Form_sms_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Cleared first so that a second load does not make Dictionary.Add throw on a key that is
        ' already there.
        SmsModes.Clear()
        SmsModes.Add(My.Resources.email, My.Resources.sms_account_email)
        SmsModes.Add(My.Resources.facebook_post, My.Resources.sms_account_facebook_post)
        SmsModes.Add(My.Resources.facebook_message, My.Resources.sms_account_facebook_message_)

        ' A BindingSource over a dictionary exposes KeyValuePair items, so DisplayMember and
        ' ValueMember name properties of those pairs.
        selSMSMode.DataSource = New BindingSource(SmsModes, Nothing)
        selSMSMode.DisplayMember = My.Resources.sms_key
        selSMSMode.ValueMember = My.Resources.sms_value

        ' Runs after DataSource and ValueMember are set, so the stored value can be matched
        ' against the bound items.
        selSMSMode.SelectedValue = Common.Settings.GetValue(My.Resources.config_sms_account)
        txtSMSPhone.Text = Common.Settings.GetValue(My.Resources.config_sms_phone)
    End Sub

    Private Sub btnSMSSettings_Click(sender As Object, e As EventArgs) Handles btnSMSSettings.Click
        ' The dictionary forbids duplicate keys, so at most one of these independent checks can
        ' match.
        If selSMSMode.SelectedValue = My.Resources.email Then
            Form_sms_email.ShowDialog()
        End If

        If selSMSMode.SelectedValue = My.Resources.facebook_post Then
            Form_sms_facebook_post.ShowDialog()
        End If

        If selSMSMode.SelectedValue = My.Resources.facebook_message Then
            Form_sms_facebook_message.ShowDialog()
        End If
    End Sub

    Private Sub btnSendTestSMS_Click(sender As Object, e As EventArgs) Handles btnSendTestSMS.Click
        ' Each Catch below shows a message instead of rethrowing, so the cursor reset at the end
        ' is reached.
        Me.Cursor = Cursors.WaitCursor

        If selSMSMode.SelectedValue = My.Resources.email Then
            Try
                Dim output = SmsGateway.Send(txtSMSPhone.Text, My.Resources.sms_test & DateTime.Now.ToString(My.Resources.log_timestamp_format) & My.Resources.sms_test_end)
                ' On failure, output(1) is converted to an integer code for DescribeError. A
                ' non-numeric code throws and falls to the generic failure message.
                If output(0) = My.Resources.success Then
                    MsgBox(My.Resources.sms_success, MsgBoxStyle.Information)
                Else
                    MsgBox(SmsGateway.DescribeError(CInt(output(1))), MsgBoxStyle.Exclamation)
                End If
            Catch
                MsgBox(My.Resources.sms_no_success, MsgBoxStyle.Critical)
            End Try
        End If

        If selSMSMode.SelectedValue = My.Resources.facebook_post Then
            Try
                Dim output = SmsGatewayAlt.Send(txtSMSPhone.Text, My.Resources.sms_test & DateTime.Now.ToString(My.Resources.log_timestamp_format) & My.Resources.sms_test_end)
                If output(0) = My.Resources.success Then
                    MsgBox(My.Resources.sms_success, MsgBoxStyle.Information)
                Else
                    ' Unlike the email path, output(1) is shown as the message text directly.
                    MsgBox(output(1), MsgBoxStyle.Exclamation)
                End If
            Catch
                MsgBox(My.Resources.sms_no_success, MsgBoxStyle.Critical)
            End Try
        End If

        If selSMSMode.SelectedValue = My.Resources.facebook_message Then
            Try
                ' Credentials come from stored settings rather than from this form. Open is called
                ' before Send.
                Dim modem = New GsmModem(Common.Settings.GetValue(My.Resources.config_sms_account_user), Common.Settings.GetValue(My.Resources.config_sms_account_password), Common.Settings.GetValue(My.Resources.config_sms_account_token), 5000)
                modem.Open()
                Dim isSuccess = modem.Send(txtSMSPhone.Text, My.Resources.sms_test & DateTime.Now.ToString(My.Resources.log_timestamp_format) & My.Resources.sms_test_end)
                modem.Close()
                If isSuccess = True Then
                    MsgBox(My.Resources.sms_success, MsgBoxStyle.Information)
                Else
                    MsgBox(My.Resources.sms_no_success, MsgBoxStyle.Critical)
                End If
            Catch
                MsgBox(My.Resources.sms_no_success, MsgBoxStyle.Critical)
            End Try
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' A missing or empty selection is stored as the empty resource string.
        If selSMSMode.SelectedValue IsNot Nothing And selSMSMode.SelectedValue <> My.Resources.empty Then
            Common.Settings.SetValue(My.Resources.config_sms_account, CStr(selSMSMode.SelectedValue))
        Else
            Common.Settings.SetValue(My.Resources.config_sms_account, My.Resources.empty)
        End If
        Common.Settings.SetValue(My.Resources.config_sms_phone, txtSMSPhone.Text)

        ' Settings are persisted before the form closes, so the next load reads back these values.
        Common.Settings.Save(False)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
End Namespace

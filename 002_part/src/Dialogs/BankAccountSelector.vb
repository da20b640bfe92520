' BankAccountSelector: picks the company and its bank account into the front end's settings store.
Namespace 넆
    Public Class BankAccountSelector
        Inherits Form

        Private WithEvents selCompany As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private WithEvents chkIncludeClosed As New CheckBox With {.Text = "Include closed accounts", .AutoSize = True}
        Private ReadOnly selAccount As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private WithEvents btnOK As New Button With {.Text = "OK"}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

        Public Sub New()
            Me.Text = "Bank account"
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(380, 145)
            Me.Controls.Add(New Label With {.Text = "Company", .Location = New Point(12, 15), .AutoSize = True})
            selCompany.Location = New Point(110, 12)
            selCompany.Width = 258
            chkIncludeClosed.Location = New Point(110, 42)
            Me.Controls.Add(New Label With {.Text = "Bank account", .Location = New Point(12, 75), .AutoSize = True})
            selAccount.Location = New Point(110, 72)
            selAccount.Width = 258
            btnOK.Location = New Point(212, 110)
            btnCancel.Location = New Point(293, 110)
            Me.Controls.AddRange(New Control() {selCompany, chkIncludeClosed, selAccount, btnOK, btnCancel})
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            selCompany.Items.Clear()
            For Each row As DataRow In Database.Query("SELECT DISTINCT Company FROM BankAccounts ORDER BY Company").Rows
                selCompany.Items.Add(row(0).ToString())
            Next
            chkIncludeClosed.Checked = Common.Settings("includeDecom").ToLower() = "true"
            selCompany.SelectedItem = Common.Settings("selCompany")
            FillAccounts()
            selAccount.SelectedItem = Common.Settings("selBankAcct")
        End Sub

        Private Sub FillAccounts()
            selAccount.Items.Clear()
            If selCompany.SelectedItem Is Nothing Then Exit Sub
            For Each account As String In Common.MailDb.GetActiveBankAccounts(selCompany.SelectedItem.ToString(), "", "", "", chkIncludeClosed.Checked)
                selAccount.Items.Add(account)
            Next
        End Sub

        Private Sub selCompany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles selCompany.SelectedIndexChanged
            FillAccounts()
        End Sub

        Private Sub chkIncludeClosed_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeClosed.CheckedChanged
            FillAccounts()
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            If selAccount.SelectedItem Is Nothing Then
                MsgBox("Choose a company and a bank account.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Common.Settings("selCompany") = selCompany.SelectedItem.ToString()
            Common.Settings("selBankAcct") = selAccount.SelectedItem.ToString()
            Common.Settings("selBankAcctName") = selAccount.SelectedItem.ToString()
            Common.Settings("includeDecom") = chkIncludeClosed.Checked.ToString()
            ' selCashAcct keeps its stored value.
            Common.Settings.Save(False)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace

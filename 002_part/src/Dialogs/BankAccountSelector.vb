' BankAccountSelector: picks the company and its bank account into the front end's settings store.
Namespace 넆
    Public Class BankAccountSelector
        Inherits DialogForm

        Private WithEvents selCompany As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private WithEvents chkIncludeClosed As New CheckBox With {.Text = "Include closed accounts", .AutoSize = True, .Location = New Point(110, 42)}
        Private ReadOnly selAccount As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly btnOK As Button = btnSave

        Public Sub New()
            AddRow("Company", selCompany, 0)
            Me.Controls.Add(chkIncludeClosed)
            AddRow("Bank account", selAccount, 2)
            Setup("Bank account", 380, 145, "OK")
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

        Private Sub FillAccounts() Handles selCompany.SelectedIndexChanged, chkIncludeClosed.CheckedChanged
            selAccount.Items.Clear()
            If selCompany.SelectedItem Is Nothing Then Exit Sub
            For Each account As String In Common.MailDb.GetActiveBankAccounts(selCompany.SelectedItem.ToString(), "", "", "", chkIncludeClosed.Checked)
                selAccount.Items.Add(account)
            Next
        End Sub

        Protected Overrides Sub Save()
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
    End Class
End Namespace

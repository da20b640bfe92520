Namespace ConfigTool
    ''' <summary>
    ''' Picks the company and its bank account into the front end's settings store.
    ''' </summary>
    Public Class BankAccountSelector
        Inherits DialogForm

        ''' <summary>
        ''' WithEvents lets FillAccounts handle its SelectedIndexChanged, so picking a company
        ''' reloads the accounts.
        ''' </summary>
        Private WithEvents selCompany As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        ''' <summary>
        ''' Placed by hand at (110, 42), where AddRow puts a row-1 box (12 + 1 × 30), so it sits
        ''' between company row 0 and account row 2.
        ''' </summary>
        Private WithEvents chkIncludeClosed As New CheckBox With {.Text = Strings2.IncludeClosedText, .AutoSize = True, .Location = New Point(110, 42)}
        Private ReadOnly selAccount As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}

        Public Sub New()
            AddRow(Strings2.CompanyCaption, selCompany, 0)
            Me.Controls.Add(chkIncludeClosed)
            AddRow(Strings2.BankAccountCaption, selAccount, 2)
            btnSave.Text = Strings2.OkButtonText
            Setup(Strings2.BankAccountTitle, 380, 145)
        End Sub

        ''' <summary>
        ''' Setting the checkbox and the company can each fire FillAccounts. The explicit call then
        ''' makes the list match both before the stored account is picked from it.
        ''' </summary>
        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            selCompany.Items.Clear()
            For Each row As DataRow In Database.Query(Strings2.CompaniesSql).Rows
                selCompany.Items.Add(row(0).ToString())
            Next
            ' Lowercased because Save writes this value with Boolean.ToString.
            chkIncludeClosed.Checked = Common.Settings(Strings2.IncludeClosedKey).ToLower() = Strings2.TrueText
            selCompany.SelectedItem = Common.Settings(Strings2.CompanyKey)
            FillAccounts()
            selAccount.SelectedItem = Common.Settings(Strings2.BankAccountKey)
        End Sub

        ''' <summary>
        ''' Clearing also drops the chosen account, so every company or checkbox change needs a new
        ''' account choice.
        ''' </summary>
        Private Sub FillAccounts() Handles selCompany.SelectedIndexChanged, chkIncludeClosed.CheckedChanged
            selAccount.Items.Clear()
            If selCompany.SelectedItem Is Nothing Then Exit Sub
            For Each account As String In Common.MailDb.GetActiveBankAccounts(selCompany.SelectedItem.ToString(), Strings2.NoValue, Strings2.NoValue, Strings2.NoValue, chkIncludeClosed.Checked)
                selAccount.Items.Add(account)
            Next
        End Sub

        ''' <summary>
        ''' Accounts are listed only while a company is selected, so a selected account means the
        ''' company read below is not Nothing.
        ''' </summary>
        Protected Overrides Sub Save()
            If selAccount.SelectedItem Is Nothing Then
                MsgBox(Strings2.ChooseBankAccountMessage, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Common.Settings(Strings2.CompanyKey) = selCompany.SelectedItem.ToString()
            Common.Settings(Strings2.BankAccountKey) = selAccount.SelectedItem.ToString()
            ' The name key gets the same text as the account key.
            Common.Settings(Strings2.BankAccountNameKey) = selAccount.SelectedItem.ToString()
            Common.Settings(Strings2.IncludeClosedKey) = chkIncludeClosed.Checked.ToString()
            ' selCashAcct keeps its stored value.
            Common.Settings.Save(False)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub
    End Class
End Namespace

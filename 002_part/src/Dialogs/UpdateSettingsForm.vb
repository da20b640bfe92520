Namespace ConfigTool
    ''' <summary>
    ''' Whether the program checks for updates at start and the address it checks, in the front
    ''' end's settings store.
    ''' </summary>
    Public Class UpdateSettingsForm
        Inherits DialogForm

        ''' <summary>
        ''' The checkbox takes row 0's spot at (12, 12), so the address is added as row 1.
        ''' </summary>
        Private ReadOnly chkCheckForUpdates As New CheckBox With {.Text = Strings2.CheckForUpdatesText, .AutoSize = True, .Location = New Point(12, 12)}
        Private ReadOnly txtUpdateUrl As New TextBox

        Public Sub New()
            Me.Controls.Add(chkCheckForUpdates)
            AddRow(Strings2.UpdateAddressCaption, txtUpdateUrl, 1)
            ' Two rows need a client height of 115, which leaves the buttons at y 80 (115 − 35).
            Setup(Strings2.UpdateSettingsTitle, 380, 115)
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' Lowercased before comparing because Save stores Boolean.ToString output.
            chkCheckForUpdates.Checked = Common.Settings(Strings2.CheckForUpdatesKey).ToLower() = Strings2.TrueText
            txtUpdateUrl.Text = Common.Settings(Strings2.UpdateUrlKey)
        End Sub

        Protected Overrides Sub Save()
            Common.Settings(Strings2.CheckForUpdatesKey) = chkCheckForUpdates.Checked.ToString()
            Common.Settings(Strings2.UpdateUrlKey) = txtUpdateUrl.Text
            ' Writes the store with the same Save(False) call that BankAccountSelector uses.
            Common.Settings.Save(False)
            Me.Close()
        End Sub
    End Class
End Namespace

' UpdateSettingsForm: whether the program checks for updates at start and the address it checks, in the front end's settings store.
Namespace 넆
    Public Class UpdateSettingsForm
        Inherits DialogForm

        Private ReadOnly chkCheckForUpdates As New CheckBox With {.Text = "Check for updates at start", .AutoSize = True, .Location = New Point(12, 12)}
        Private ReadOnly txtUpdateUrl As New TextBox

        Public Sub New()
            Me.Controls.Add(chkCheckForUpdates)
            AddRow("Update address", txtUpdateUrl, 1)
            Setup("Update settings", 380, 115)
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            chkCheckForUpdates.Checked = Common.Settings("CheckForUpdates").ToLower() = "true"
            txtUpdateUrl.Text = Common.Settings("UpdateUrl")
        End Sub

        Protected Overrides Sub Save()
            Common.Settings("CheckForUpdates") = chkCheckForUpdates.Checked.ToString()
            Common.Settings("UpdateUrl") = txtUpdateUrl.Text
            Common.Settings.Save(False)
            Me.Close()
        End Sub
    End Class
End Namespace

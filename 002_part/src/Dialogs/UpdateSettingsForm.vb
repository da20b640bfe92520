' UpdateSettingsForm: whether the program checks for updates at start and the address it checks, in the front end's settings store.
Namespace 넆
    Public Class UpdateSettingsForm
        Inherits Form

        Private ReadOnly chkCheckForUpdates As New CheckBox With {.Text = "Check for updates at start", .AutoSize = True}
        Private ReadOnly txtUpdateUrl As New TextBox
        Private WithEvents btnSave As New Button With {.Text = "Save"}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

        Public Sub New()
            Me.Text = "Update settings"
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(380, 115)
            chkCheckForUpdates.Location = New Point(12, 12)
            Me.Controls.Add(New Label With {.Text = "Update address", .Location = New Point(12, 45), .AutoSize = True})
            txtUpdateUrl.Location = New Point(110, 42)
            txtUpdateUrl.Width = 258
            btnSave.Location = New Point(212, 80)
            btnCancel.Location = New Point(293, 80)
            Me.Controls.AddRange(New Control() {chkCheckForUpdates, txtUpdateUrl, btnSave, btnCancel})
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            chkCheckForUpdates.Checked = Common.Settings("CheckForUpdates").ToLower() = "true"
            txtUpdateUrl.Text = Common.Settings("UpdateUrl")
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
            Common.Settings("CheckForUpdates") = chkCheckForUpdates.Checked.ToString()
            Common.Settings("UpdateUrl") = txtUpdateUrl.Text
            Common.Settings.Save(False)
            Me.Close()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace

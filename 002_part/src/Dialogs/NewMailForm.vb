' NewMailForm: writes a new e-mail and sends it with the sender's mail settings (App.Mailer).
Namespace 넆
    Public Class NewMailForm
        Inherits Form

        Private ReadOnly txtTo As New TextBox
        Private ReadOnly txtSubject As New TextBox
        Private ReadOnly txtBody As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .AcceptsReturn = True}
        Private WithEvents btnSend As New Button With {.Text = "Send"}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

        Public Sub New()
            Me.Text = "New e-mail"
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(480, 330)
            Me.Controls.Add(New Label With {.Text = "To", .Location = New Point(12, 15), .AutoSize = True})
            txtTo.Location = New Point(80, 12)
            txtTo.Width = 388
            Me.Controls.Add(New Label With {.Text = "Subject", .Location = New Point(12, 45), .AutoSize = True})
            txtSubject.Location = New Point(80, 42)
            txtSubject.Width = 388
            txtBody.Location = New Point(12, 72)
            txtBody.Size = New Size(456, 215)
            btnSend.Location = New Point(312, 295)
            btnCancel.Location = New Point(393, 295)
            Me.Controls.AddRange(New Control() {txtTo, txtSubject, txtBody, btnSend, btnCancel})
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtTo.Text = ""
            txtSubject.Text = ""
            txtBody.Text = ""
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
            Dim addresses As String() = txtTo.Text.Split(New Char() {" "c, ";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If addresses.Length = 0 Then
                MsgBox("Enter a recipient address.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            For Each address As String In addresses
                If Not Common.EmailValidator.IsValid(address) Then
                    MsgBox("Invalid address: " & address, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next

            Me.Cursor = Cursors.WaitCursor
            Dim result As String() = Mailer.Send(String.Join(";", addresses), "", txtSubject.Text, txtBody.Text, "")
            Me.Cursor = Cursors.Default

            If result(0) = StringTable.ResultOk Then
                MsgBox("The e-mail was sent.", MsgBoxStyle.Information)
                Me.Close()
            Else
                MsgBox(result(1), MsgBoxStyle.Critical)
            End If
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace

' NewMailForm: writes a new e-mail and sends it with the sender's mail settings (App.Mailer).
Namespace 넆
    Public Class NewMailForm
        Inherits DialogForm

        Private ReadOnly txtTo As New TextBox
        Private ReadOnly txtSubject As New TextBox
        Private ReadOnly txtBody As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .AcceptsReturn = True, .Location = New Point(12, 72), .Size = New Size(456, 215)}
        Private ReadOnly btnSend As Button = btnSave

        Public Sub New()
            AddRow("To", txtTo, 0, 80, 388)
            AddRow("Subject", txtSubject, 1, 80, 388)
            Me.Controls.Add(txtBody)
            Setup("New e-mail", 480, 330, "Send")
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtTo.Text = ""
            txtSubject.Text = ""
            txtBody.Text = ""
        End Sub

        Protected Overrides Sub Save()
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
    End Class
End Namespace

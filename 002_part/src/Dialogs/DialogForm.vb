' DialogForm: the common frame of the small code-built dialogs (fixed border, Escape and Cancel close, main button bottom right).
Namespace 넆
    Public MustInherit Class DialogForm
        Inherits Form

        Protected WithEvents btnSave As New Button With {.Text = "Save"}
        Protected WithEvents btnCancel As New Button With {.Text = "Cancel"}

        ' Call last in Sub New, after the rows, so the buttons come last in the tab order.
        Protected Sub Setup(title As String, width As Integer, height As Integer, Optional mainButton As String = "Save")
            Me.Text = title
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(width, height)
            btnSave.Text = mainButton
            btnSave.Location = New Point(width - 168, height - 35)
            btnCancel.Location = New Point(width - 87, height - 35)
            Me.Controls.AddRange(New Control() {btnSave, btnCancel})
        End Sub

        Protected Sub AddRow(caption As String, box As Control, row As Integer, Optional left As Integer = 110, Optional width As Integer = 258)
            Me.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, 15 + row * 30), .AutoSize = True})
            box.Location = New Point(left, 12 + row * 30)
            box.Width = width
            Me.Controls.Add(box)
        End Sub

        Protected Shared Function Setting(key As String) As String
            If App.Program.Settings.ContainsKey(key) Then Return App.Program.Settings(key)
            Return ""
        End Function

        Protected MustOverride Sub Save()

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
            Save()
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace

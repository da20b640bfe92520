Namespace ConfigTool
    ''' <summary>
    ''' The common frame of the small code-built dialogs (fixed border, Escape and Cancel close,
    ''' main button bottom right).
    ''' </summary>
    Public MustInherit Class DialogForm
        Inherits Form

        Protected WithEvents btnSave As New Button With {.Text = Strings2.SaveButtonText}
        Protected WithEvents btnCancel As New Button With {.Text = Strings2.CancelButtonText}

        ''' <summary>
        ''' Sizes the dialog and places the buttons. Call it last in Sub New, after the rows, so the
        ''' buttons come last in the tab order.
        ''' </summary>
        Protected Sub Setup(title As String, width As Integer, height As Integer)
            Me.Text = title
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.KeyPreview = True
            Me.ClientSize = New Size(width, height)
            btnSave.Location = New Point(width - 168, height - 35)
            btnCancel.Location = New Point(width - 87, height - 35)
            Me.Controls.AddRange(New Control() {btnSave, btnCancel})
        End Sub

        ''' <summary>
        ''' Adds a caption and its box as the given row.
        ''' </summary>
        Protected Sub AddRow(caption As String, box As Control, row As Integer, Optional left As Integer = 110, Optional width As Integer = 258)
            Me.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, 15 + row * 30), .AutoSize = True})
            box.Location = New Point(left, 12 + row * 30)
            box.Width = width
            Me.Controls.Add(box)
        End Sub

        ''' <summary>
        ''' One of the sender's settings of the profile, or NoValue when it has none.
        ''' </summary>
        Protected Shared Function Setting(key As String) As String
            If App.Program.Settings.ContainsKey(key) Then Return App.Program.Settings(key)
            Return Strings2.NoValue
        End Function

        ''' <summary>
        ''' Stores the dialog's values; the main button calls it.
        ''' </summary>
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

Namespace ConfigTool
    ''' <summary>
    ''' Writes a new e-mail and sends it with the sender's mail settings (App.Mailer).
    ''' </summary>
    Public Class NewMailForm
        Inherits DialogForm

        Private ReadOnly txtTo As New TextBox
        Private ReadOnly txtSubject As New TextBox
        ''' <summary>
        ''' Placed below the two rows. Row 1's box sits at y 42 (12 + 30), so the body starts at 72
        ''' and ends at x 468 (12 + 456), like the rows.
        ''' </summary>
        Private ReadOnly txtBody As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .AcceptsReturn = True, .Location = New Point(12, 72), .Size = New Size(456, 215)}

        Public Sub New()
            ' Left 80 plus width 388 reaches x 468, which is 12 pixels inside the 480-wide client.
            AddRow(Strings2.ToCaption, txtTo, 0, 80, 388)
            AddRow(Strings2.SubjectCaption, txtSubject, 1, 80, 388)
            Me.Controls.Add(txtBody)
            btnSave.Text = Strings2.SendButtonText
            Setup(Strings2.NewMailTitle, 480, 330)
        End Sub

        Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            txtTo.Text = Strings2.EmptyText
            txtSubject.Text = Strings2.EmptyText
            txtBody.Text = Strings2.EmptyText
        End Sub

        Protected Overrides Sub Save()
            ' RemoveEmptyEntries drops the empty pieces that doubled or trailing separators leave,
            ' so only blank input gives zero addresses.
            Dim addresses As String() = txtTo.Text.Split({Strings2.AddressSeparator1, Strings2.AddressSeparator2, Strings2.AddressSeparator3}, StringSplitOptions.RemoveEmptyEntries)
            If addresses.Length = 0 Then
                MsgBox(Strings2.NoRecipientMessage, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The first invalid address stops the send and is named in the message, and nothing is
            ' sent.
            For Each address As String In addresses
                If Not Common.EmailValidator.IsValid(address) Then
                    MsgBox(Strings2.InvalidAddressMessage & address, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next

            Me.Cursor = Cursors.WaitCursor
            ' The checked addresses are rejoined with the second separator, giving Mailer one list
            ' whatever separators were typed.
            Dim result As String() = Mailer.Send(String.Join(Strings2.AddressSeparator2, addresses), Strings2.NoValue, txtSubject.Text, txtBody.Text, Strings2.NoValue)
            Me.Cursor = Cursors.Default

            ' On failure, result(1) is shown and the form stays open with its text for another
            ' try.
            If result(0) = StringTable.ResultOk Then
                MsgBox(Strings2.MailSentMessage, MsgBoxStyle.Information)
                Me.Close()
            Else
                MsgBox(result(1), MsgBoxStyle.Critical)
            End If
        End Sub
    End Class
End Namespace

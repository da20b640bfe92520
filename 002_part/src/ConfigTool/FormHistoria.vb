' Form that shows a history grid and closes on its button or the Escape key. Once the grid
' finishes binding, it aligns columns 1 to 6 and colours each row's Status cell and Opoznienie
' cell by their values.
Namespace ConfigTool
Public Class FormHistoria

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub dgHistoria_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgHistoria.CellContentClick

    End Sub

    Private Sub dgHistoria_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgHistoria.DataBindingComplete
        ' A null Status reads as empty text and an empty or non-numeric Opoznienie as 0, so neither
        ' raises an error that Resume Next would carry into a Then branch.
        On Error Resume Next

        ' Column positions are fixed, so the bound source needs at least seven columns in this
        ' order. A missing index throws, and only that line is skipped.
        dgHistoria.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgHistoria.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgHistoria.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgHistoria.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For i As Integer = 0 To dgHistoria.Rows.Count - 1
            ' The match ignores case: "OK" or "Nowy" gives green, while any other text, including
            ' an empty cell, gives red.
            If Convert.ToString(dgHistoria.Rows(i).Cells(2).Value).ToLower = "ok" Or Convert.ToString(dgHistoria.Rows(i).Cells(2).Value).ToLower = "nowy" Then
                dgHistoria.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(223, 242, 191)
                dgHistoria.Rows(i).Cells(2).Style.ForeColor = Color.FromArgb(79, 138, 16)
            Else
                dgHistoria.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(255, 186, 186)
                dgHistoria.Rows(i).Cells(2).Style.ForeColor = Color.FromArgb(216, 0, 12)
            End If

            ' Val reads only the leading number, so "12 min" is 12 and turns red, "-3" turns
            ' green, and 0 or plain text keeps the default colour.
            If Val(Convert.ToString(dgHistoria.Rows(i).Cells(3).Value)) > 0 Then
                dgHistoria.Rows(i).Cells(3).Style.ForeColor = Color.Red
            ElseIf Val(Convert.ToString(dgHistoria.Rows(i).Cells(3).Value)) < 0 Then
                dgHistoria.Rows(i).Cells(3).Style.ForeColor = Color.Green
            End If
        Next

    End Sub

    Private Sub FormHistoria_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FormHistoria_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub
End Class
End Namespace

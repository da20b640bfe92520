Imports App.Text

''' <summary>
''' The receivables to remind, and what was sent for them.
''' </summary>
Public Class InvoiceData
    Private Const SelectInvoices As String = "SELECT InvoiceId, InvoiceNumber, CustomerId, Customer, Email, Phone, IssueDate, DueDate, ReminderDays, Balance, Amount, CurrencyBalance, CurrencyAmount, Currency, Attachment FROM Receivables"

    ''' <summary>
    ''' Unpaid receivables whose days past due lie within the profile's overdue range; allRows
    ''' leaves the range out.
    ''' </summary>
    Public Function LoadInvoices(allRows As Boolean) As DataTable
        If allRows Then Return Database.Query(SelectInvoices & " WHERE Balance > 0 ORDER BY CustomerId, DueDate")
        Return Database.Query(SelectInvoices & " WHERE Balance > 0 AND DueDate >= @p0 AND DueDate <= @p1 ORDER BY CustomerId, DueDate",
                              Today.AddDays(-CInt(Program.Settings(StringTable.KeyOverdueTo))), Today.AddDays(-CInt(Program.Settings(StringTable.KeyOverdueFrom))))
    End Function

    ''' <summary>
    ''' The receivables with the given ids, separated by ListSeparator; allRows keeps paid ones too.
    ''' </summary>
    Public Function LoadInvoices(ids As String, allRows As Boolean) As DataTable
        Dim values As Object() = ids.Split(StringTable.ListSeparator.ToCharArray(), StringSplitOptions.RemoveEmptyEntries).Select(Function(id) CObj(CInt(id.Trim()))).ToArray()
        If values.Length = 0 Then Return Database.Query(SelectInvoices & " WHERE 1 = 0")
        Dim names As String = String.Join(StringTable.ListSeparator, Enumerable.Range(0, values.Length).Select(Function(index) "@p" & index))
        Return Database.Query(SelectInvoices & " WHERE InvoiceId IN (" & names & ")" & If(allRows, "", " AND Balance > 0") & " ORDER BY CustomerId, DueDate", values)
    End Function

    ''' <summary>
    ''' When the invoice was last sent on this channel, or Nothing.
    ''' </summary>
    Public Shared Function LastSent(invoiceNumber As String, kind As String) As String
        Dim table As DataTable = Database.Query("SELECT MAX(SentAt) FROM SentLog WHERE InvoiceNumber = @p0 AND Kind = @p1 AND Status <> @p2", invoiceNumber, kind, StringTable.StatusFailed)
        If IsDBNull(table.Rows(0)(0)) Then Return Nothing
        Return CDate(table.Rows(0)(0)).ToString(StringTable.DateFormat)
    End Function

    ''' <summary>
    ''' True when the invoice was sent on this channel within the resend days.
    ''' </summary>
    Public Shared Function WasSent(invoiceNumber As String, kind As String) As Boolean
        Return Database.Query("SELECT COUNT(*) FROM SentLog WHERE InvoiceNumber = @p0 AND Kind = @p1 AND Status <> @p2 AND SentAt > @p3", invoiceNumber, kind, StringTable.StatusFailed,
                              Now.AddDays(-CInt(Program.Settings(StringTable.KeyResendDays)))).Rows(0)(0) > 0
    End Function

    ''' <summary>
    ''' Stamps the invoices as reminded on this channel (kind is the column, ReminderKindEmail or
    ''' ReminderKindSms).
    ''' </summary>
    Public Shared Sub MarkReminded(kind As String, customer As String, invoiceIds As List(Of Integer))
        For Each id As Integer In invoiceIds
            Database.Execute("UPDATE Receivables SET " & kind & " = @p0 WHERE InvoiceId = @p1", Now, id)
        Next
    End Sub
End Class

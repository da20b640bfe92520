Imports App.Text

''' <summary>
''' The receivables to remind, and what was sent for them.
''' </summary>
Public Class InvoiceData
    ''' <summary>
    ''' Unpaid receivables whose days past due lie within the profile's overdue range. allRows is
    ''' unused (the callers pass False).
    ''' </summary>
    Public Function LoadInvoices(allRows As Boolean) As DataTable
        Return Database.Query(StringTable.SqlSelectInvoices & StringTable.SqlWhereOverdueRange,
                              Today.AddDays(-CInt(Program.Settings(StringTable.KeyOverdueTo))), Today.AddDays(-CInt(Program.Settings(StringTable.KeyOverdueFrom))))
    End Function

    ''' <summary>
    ''' The unpaid receivables with the given ids, separated by ListSeparator. allRows is unused
    ''' (the callers pass False).
    ''' </summary>
    Public Function LoadInvoices(ids As String, allRows As Boolean) As DataTable
        Dim values As Object() = ids.Split(StringTable.ListSeparator.ToCharArray(), StringSplitOptions.RemoveEmptyEntries).Select(Function(id) CObj(CInt(id.Trim()))).ToArray()
        If values.Length = 0 Then Return Database.Query(StringTable.SqlSelectInvoices & StringTable.SqlWhereNone)
        Dim names As String = String.Join(StringTable.ListSeparator, Enumerable.Range(0, values.Length).Select(Function(index) StringTable.ParamPrefix & index))
        Return Database.Query(StringTable.SqlSelectInvoices & StringTable.SqlWhereIdsOpen & names & StringTable.SqlWhereIdsClose, values)
    End Function

    ''' <summary>
    ''' When the invoice was last sent on this channel, or Nothing.
    ''' </summary>
    Public Shared Function LastSent(invoiceNumber As String, kind As String) As String
        Dim table As DataTable = Database.Query(StringTable.SqlSelectLastSent, invoiceNumber, kind, StringTable.StatusFailed)
        If IsDBNull(table.Rows(0)(0)) Then Return Nothing
        Return CDate(table.Rows(0)(0)).ToString(StringTable.DateFormat)
    End Function

    ''' <summary>
    ''' True when the invoice was sent on this channel within the resend days.
    ''' </summary>
    Public Shared Function WasSent(invoiceNumber As String, kind As String) As Boolean
        Return Database.Query(StringTable.SqlCountRecentSent, invoiceNumber, kind, StringTable.StatusFailed,
                              Now.AddDays(-CInt(Program.Settings(StringTable.KeyResendDays)))).Rows(0)(0) > 0
    End Function

    ''' <summary>
    ''' Stamps the invoices as reminded on this channel (kind is the column, ReminderKindEmail or
    ''' ReminderKindSms).
    ''' </summary>
    Public Shared Sub MarkReminded(kind As String, customer As String, invoiceIds As List(Of Integer))
        For Each id As Integer In invoiceIds
            Database.Execute(StringTable.SqlMarkRemindedOpen & kind & StringTable.SqlMarkRemindedClose, Now, id)
        Next
    End Sub
End Class

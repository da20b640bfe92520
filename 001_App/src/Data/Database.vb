Imports System.Data.SqlClient
Imports App.Text

''' <summary>
''' The sent history and SMS statuses in the database. Values go in as parameters @p0, @p1, ...
''' </summary>
Public Module Database

    Private Function Command(connection As SqlConnection, sql As String, values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, connection)
        For index As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue(StringTable.ParamPrefix & index, If(values(index), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Each call uses its own connection. Fill opens and closes a closed connection itself, so
    ''' there is no Open here. A query with no rows gives an empty table.
    ''' </summary>
    Public Function Query(sql As String, ParamArray values() As Object) As DataTable
        Dim table As New DataTable
        Using connection As New SqlConnection(Polaczenie.PobierzConnectionString())
            Using adapter As New SqlDataAdapter(Command(connection, sql, values))
                adapter.Fill(table)
            End Using
        End Using
        Return table
    End Function

    Public Function Execute(sql As String, ParamArray values() As Object) As Integer
        Using connection As New SqlConnection(Polaczenie.PobierzConnectionString())
            connection.Open()
            ' Returns the affected row count from ExecuteNonQuery.
            Return Command(connection, sql, values).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Ids of sent SMS whose delivery is not known yet.
    ''' </summary>
    Public Function GetPendingSmsIds() As List(Of String)
        Return Query(StringTable.SqlSelectPendingSms, StringTable.Sms, StringTable.StatusSent).Rows.Cast(Of DataRow).Select(Function(row) row(0).ToString()).ToList()
    End Function

    Public Sub SaveSmsStatuses(statuses As Dictionary(Of String, String))
        For Each status As KeyValuePair(Of String, String) In statuses
            ' One UPDATE per entry, each on its own connection, and an empty dictionary does
            ' nothing. The status is lowercased and goes first, the id second, matching @p0 and
            ' @p1 in SqlUpdateSmsStatus.
            Execute(StringTable.SqlUpdateSmsStatus, status.Value.ToLower(), status.Key)
        Next
    End Sub

    ''' <summary>
    ''' Stores one sent message. result(0) is ResultOk or ResultError, result(1) the gateway's
    ''' message id or error.
    ''' </summary>
    Public Sub SaveSent(kind As String, row As DataRow, result As String())
        ' An empty result array counts as a failure rather than throwing.
        Dim ok As Boolean = result.Length > 0 AndAlso result(0) = StringTable.ResultOk
        ' The due date cell is read as text and parsed, so it must parse in the current culture.
        Dim dueDate As DateTime = DateTime.Parse(CStr(row(StringTable.ColDueDate)))
        ' The value order fixes @p0 to @p12 in SqlInsertSent. Days overdue is Today minus the due
        ' date's date part: due on the 10th and run on the 25th gives 15, and a date not yet due
        ' gives a negative number. The message id is kept only for a successful SMS with a
        ' non-empty id. Otherwise Nothing becomes NULL.
        Execute(StringTable.SqlInsertSent,
                Now, kind, If(ok, StringTable.StatusSent, StringTable.StatusFailed), row(StringTable.ColInvoiceId), CStr(row(StringTable.ColInvoiceNumber)),
                row(StringTable.ColCustomer), row(If(kind = StringTable.Sms, StringTable.ColPhone, StringTable.Email)), dueDate, (Today - dueDate.Date).Days,
                CDec(row(StringTable.ColBalance)), CDec(row(StringTable.ColAmount)), If(ok AndAlso kind = StringTable.Sms AndAlso result(1).Length > 0, result(1), Nothing), Program.ComputerName)
    End Sub
End Module

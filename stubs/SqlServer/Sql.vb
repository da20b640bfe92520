' Stand-in for SQL Server: runs T-SQL statements on SQLite and writes the results as TDS tokens.
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Class SqlRunner
    Implements IDisposable

    Private ReadOnly db As SqliteConnection = Open()
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    Private Const Lead = "^(?:\s|--[^\n]*(?:\n|$)|/\*[\s\S]*?\*/)*" ' blanks and comments before a statement

    Shared Function Open() As SqliteConnection
        Dim c As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = DbFile}.ToString())
        c.Open()
        Return c
    End Function

    ' The one T-SQL form the program sends that SQLite does not take: the dbo schema prefix.
    Shared Function Translate(sql As String) As String
        ' Other T-SQL, such as TOP or GETDATE(), reaches SQLite unchanged and fails there, where
        ' SQL Server would run it.
        Return Regex.Replace(sql, "\[dbo\]\.|\bdbo\.", "", RegexOptions.IgnoreCase)
    End Function

    ' Splits a batch at the semicolons outside quotes, brackets and comments.
    Shared Function SplitStatements(sql As String) As List(Of String)
        Dim list As New List(Of String), start = 0, i = 0
        While i < sql.Length
            Dim c = sql(i)
            Dim nxt = If(i + 1 < sql.Length, sql(i + 1), " "c)
            If c = "'"c OrElse c = """"c OrElse c = "["c Then
                i = sql.IndexOf(If(c = "["c, "]"c, c), i + 1)
            ElseIf c = "-"c AndAlso nxt = "-"c Then
                i = sql.IndexOf(vbLf, i)
            ElseIf c = "/"c AndAlso nxt = "*"c Then
                i = sql.IndexOf("*/", i + 2)
                If i >= 0 Then i += 1
            ElseIf c = ";"c Then
                list.Add(sql.Substring(start, i - start))
                start = i + 1
            End If
            If i < 0 Then i = sql.Length
            i += 1
        End While
        If start < sql.Length Then list.Add(sql.Substring(start))
        list.RemoveAll(Function(s) s.Trim() = "")
        Return list
    End Function

    ' Runs a batch (or the statement of sp_executesql) and returns the token stream of the reply.
    Function Execute(sql As String, params As Dictionary(Of String, Object), rpc As Boolean) As Byte()
        Dim ms As New MemoryStream, w As New BinaryWriter(ms)
        Dim doneToken As Byte = If(rpc, &HFF, &HFD)
        Dim lastStatus As Long = -1, failed = False
        For Each stmt In SplitStatements(sql)
            Dim part As New MemoryStream, pw As New BinaryWriter(part)
            Dim status = 0, curCmd = 0, count As Long = 0
            Try
                RunStatement(Translate(stmt), params, pw, status, curCmd, count)
                w.Write(part.ToArray())
            Catch ex As Exception
                ErrorToken(w, ex.Message)
                status = 2
                failed = True
            End Try
            lastStatus = ms.Position + 1
            Tok.Done(w, doneToken, status Or 1, curCmd, count)
            ' The rest of the batch is dropped after the first error, while SQL Server goes on
            ' with later statements after a statement-level error such as a constraint violation.
            If failed Then Exit For
        Next
        If rpc Then
            w.Write(CByte(&H79)) : w.Write(0)
            Tok.Done(w, &HFE, If(failed, 2, 0), &HE0, 0)
        ElseIf lastStatus < 0 Then
            Tok.Done(w, &HFD, 0, 0, 0)
        End If
        Dim result = ms.ToArray()
        If Not rpc AndAlso lastStatus >= 0 Then result(lastStatus) = result(lastStatus) And &HFE
        Return result
    End Function

    Private Shared Sub ErrorToken(w As BinaryWriter, message As String)
        Dim m = Regex.Match(message, "^SQLite Error \d+: '(.*)'\.$", RegexOptions.Singleline)
        If m.Success Then message = m.Groups(1).Value
        Dim body As New MemoryStream, b As New BinaryWriter(body)
        ' Every error goes out as number 50000, state 1, class 16 with SQLite's message text,
        ' where SQL Server sends the specific error number and its own message.
        b.Write(50000) : b.Write(CByte(1)) : b.Write(CByte(16))
        b.Write(CUShort(message.Length)) : b.Write(Encoding.Unicode.GetBytes(message))
        b.Write(Tok.BVarchar("SqlServer")) : b.Write(Tok.BVarchar("")) : b.Write(1)
        w.Write(CByte(&HAA)) : w.Write(CUShort(body.Length)) : w.Write(body.ToArray())
    End Sub

    Private Class Column
        Public Name As String, Kind As String, Size As Integer
    End Class

    Private Sub RunStatement(sql As String, params As Dictionary(Of String, Object), w As BinaryWriter, ByRef status As Integer, ByRef curCmd As Integer, ByRef count As Long)
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            If params IsNot Nothing Then
                For Each kv In params
                    cmd.Parameters.AddWithValue(If(kv.Key.StartsWith("@"), kv.Key, "@" & kv.Key), ToSqlite(kv.Value))
                Next
            End If
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    Dim verb = Regex.Match(sql, Lead & "(\w+)").Groups(1).Value.ToLowerInvariant()
                    Select Case verb
                        Case "insert", "replace" : curCmd = &HC3
                        Case "delete" : curCmd = &HC4
                        Case "update" : curCmd = &HC5
                        Case Else : Return
                    End Select
                    status = &H10
                    count = r.RecordsAffected
                    Return
                End If
                Dim schema = r.GetSchemaTable()
                Dim rows As New List(Of Object())
                While r.Read()
                    Dim values(r.FieldCount - 1) As Object
                    r.GetValues(values)
                    rows.Add(values)
                End While
                Dim cols As New List(Of Column)
                For i = 0 To r.FieldCount - 1
                    cols.Add(MakeColumn(r.GetName(i), schema.Rows(i), rows, i))
                Next
                WriteResult(w, cols, rows)
                status = &H10
                curCmd = &HC1
                count = rows.Count
            End Using
        End Using
    End Sub

    Private Shared Function ToSqlite(v As Object) As Object
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Inv)
        If TypeOf v Is Decimal Then Return CDbl(v)
        Return v
    End Function

    ' Column type: the declared type of the table column (the schema's datetime, money, int, bit,
    ' nvarchar), else the type of the first non-null value (integer, real or text).
    Private Function MakeColumn(name As String, info As DataRow, rows As List(Of Object()), i As Integer) As Column
        Dim c As New Column With {.Name = name, .Kind = "nvarchar"}
        Dim declared As String = Nothing
        If Not IsDBNull(info("BaseTableName")) Then
            Dim coll As String = Nothing, nn, pk, ai As Integer
            SQLitePCL.raw.sqlite3_table_column_metadata(db.Handle, CStr(info("BaseCatalogName")), CStr(info("BaseTableName")), CStr(info("BaseColumnName")), declared, coll, nn, pk, ai)
        End If
        If Not String.IsNullOrEmpty(declared) Then
            Dim word = Regex.Match(declared.ToLowerInvariant(), "^\s*(\w+)").Groups(1).Value
            ' Declared types other than these four, such as decimal or varchar, keep the nvarchar
            ' kind and reach the client as text, unlike SQL Server, which sends each column in its
            ' declared type.
            Select Case word
                Case "datetime", "money", "bit" : c.Kind = word
                Case "int" : c.Kind = "int" : c.Size = 4
            End Select
        Else
            Dim first = rows.Select(Function(row) row(i)).FirstOrDefault(Function(v) Not IsDBNull(v))
            If TypeOf first Is Long Then c.Kind = "int" : c.Size = 8
            If TypeOf first Is Double Then c.Kind = "float"
        End If
        Return c
    End Function

    Private Shared Sub WriteResult(w As BinaryWriter, cols As List(Of Column), rows As List(Of Object()))
        w.Write(CByte(&H81)) : w.Write(CUShort(cols.Count))
        For Each c In cols
            w.Write(0) : w.Write(CUShort(1)) ' user type, flags: nullable
            Select Case c.Kind
                Case "int" : w.Write(New Byte() {&H26, c.Size})
                Case "bit" : w.Write(New Byte() {&H68, 1})
                Case "float" : w.Write(New Byte() {&H6D, 8})
                Case "money" : w.Write(New Byte() {&H6E, 8})
                Case "datetime" : w.Write(New Byte() {&H6F, 8})
                Case Else : w.Write(CByte(&HE7)) : w.Write(CUShort(8000)) : w.Write(Collation)
            End Select
            w.Write(Tok.BVarchar(c.Name))
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To cols.Count - 1
                WriteValue(w, cols(i), row(i))
            Next
        Next
    End Sub

    Private Shared Sub WriteValue(w As BinaryWriter, c As Column, v As Object)
        If IsDBNull(v) Then
            If c.Kind = "nvarchar" Then w.Write(CUShort(&HFFFF)) Else w.Write(CByte(0))
            Return
        End If
        Select Case c.Kind
            Case "int"
                w.Write(CByte(c.Size))
                w.Write(BitConverter.GetBytes(Convert.ToInt64(v, Inv)), 0, c.Size)
            Case "bit"
                w.Write(CByte(1))
                w.Write(CByte(If(If(TypeOf v Is String AndAlso Not IsNumeric(v), Boolean.Parse(v), Convert.ToDouble(v, Inv) <> 0), 1, 0)))
            Case "float"
                w.Write(CByte(8)) : w.Write(Convert.ToDouble(v, Inv))
            Case "money"
                Dim m = CLng(Math.Round(ToDecimal(v) * 10000D))
                w.Write(CByte(8)) : w.Write(CInt(m >> 32)) : w.Write(CUInt(m And &HFFFFFFFFL))
            Case "datetime"
                Dim d = If(TypeOf v Is String, DateTime.Parse(CStr(v), Inv), Convert.ToDateTime(v, Inv))
                Dim days = (d.Date - New DateTime(1900, 1, 1)).Days
                Dim ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                If ticks >= 300L * 86400 Then days += 1 : ticks = 0
                w.Write(CByte(8)) : w.Write(days) : w.Write(CUInt(ticks))
            Case Else
                Dim b = Encoding.Unicode.GetBytes(Convert.ToString(v, Inv))
                w.Write(CUShort(b.Length)) : w.Write(b)
        End Select
    End Sub

    Private Shared Function ToDecimal(v As Object) As Decimal
        If TypeOf v Is String Then Return Decimal.Parse(CStr(v), NumberStyles.Float, Inv)
        Return Convert.ToDecimal(v, Inv)
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub
End Class

' Small writers shared by the login reply and the results.
Module Tok
    Function BVarchar(s As String) As Byte()
        Dim b = Encoding.Unicode.GetBytes(s)
        Dim r(b.Length) As Byte
        r(0) = CByte(s.Length)
        b.CopyTo(r, 1)
        Return r
    End Function

    Sub Done(w As BinaryWriter, token As Byte, status As Integer, curCmd As Integer, count As Long)
        w.Write(token) : w.Write(CUShort(status)) : w.Write(CUShort(curCmd)) : w.Write(count)
    End Sub
End Module

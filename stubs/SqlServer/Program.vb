' Stand-in for SQL Server: a small TDS 7.4 server for System.Data.SqlClient, backed by a SQLite file.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Public DbFile As String

    Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: SqlServer <port> <sqlite-database-file> <schema.sql>")
            Return 2
        End If
        DbFile = Path.GetFullPath(args(1))
        Using c = SqlRunner.Open()
            Dim cmd = c.CreateCommand()
            cmd.CommandText = SqlRunner.Translate(File.ReadAllText(args(2)))
            cmd.ExecuteNonQuery()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & args(0))
        Dim spid = 50
        Do
            Dim client = listener.AcceptTcpClient()
            spid += 1
            Dim t As New Thread(AddressOf New TdsConnection(client, spid).Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function
End Module

' One client connection: reads TDS messages and answers them.
Class TdsConnection
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly spid As Integer
    Private packetSize As Integer = 4096
    Private runner As SqlRunner

    Sub New(client As TcpClient, spid As Integer)
        Me.client = client
        Me.stream = client.GetStream()
        Me.spid = spid
    End Sub

    Sub Run()
        Try
            runner = New SqlRunner()
            Do
                Dim type As Integer
                Dim data = ReadMessage(type)
                If data Is Nothing Then Exit Do
                ' Only these four message types get a reply; an attention message (type 6) is read
                ' and dropped, where SQL Server acknowledges it with a DONE token carrying the
                ' attention bit.
                Select Case type
                    Case &H12 : Send(PreloginReply())
                    Case &H10 : Login(data)
                    Case 1
                        Dim start = BitConverter.ToInt32(data, 0) ' skip ALL_HEADERS
                        Send(runner.Execute(Encoding.Unicode.GetString(data, start, data.Length - start), Nothing, False))
                    Case 3 : Send(Rpc(data))
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Finally
            runner?.Dispose()
            client.Close()
        End Try
    End Sub

    ' Reads packets up to the one marked end-of-message; Nothing when the client has gone.
    Private Function ReadMessage(ByRef type As Integer) As Byte()
        Dim ms As New MemoryStream
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            type = h(0)
            Dim body = ReadExact(h(2) * 256 + h(3) - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim r = stream.Read(b, got, n - got)
            If r = 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    Private Sub Send(payload As Byte())
        Dim off = 0, id = 1, last = False
        Do
            Dim n = Math.Min(packetSize - 8, payload.Length - off)
            last = off + n >= payload.Length
            Dim h As Byte() = {4, If(last, 1, 0), (n + 8) >> 8, (n + 8) And 255, spid >> 8, spid And 255, id And 255, 0}
            stream.Write(h, 0, 8)
            stream.Write(payload, off, n)
            off += n
            id += 1
        Loop Until last
    End Sub

    Private Function PreloginReply() As Byte()
        ' options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator
        Return {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
                11, 0, &H8, &H34, 0, 0, 2, 0, 0, 0, 0, 0, 0}
    End Function

    Private Sub Login(data As Byte())
        ' The user name and password are never read, so any login succeeds, while SQL Server
        ' checks them and answers a bad one with an error.
        Dim requested = BitConverter.ToInt32(data, 8)
        Dim dbOff = BitConverter.ToUInt16(data, 68), dbLen = BitConverter.ToUInt16(data, 70)
        Dim database = Encoding.Unicode.GetString(data, dbOff, dbLen * 2)
        ' Any database name is accepted and echoed in the ENVCHANGE, where SQL Server refuses a
        ' login to one that does not exist.
        If database = "" Then database = "master"
        If requested < 512 OrElse requested > 32767 Then requested = 4096

        Dim ms As New MemoryStream, w As New BinaryWriter(ms)
        EnvChange(w, 1, Tok.BVarchar(database), Tok.BVarchar("master"))
        EnvChange(w, 7, New Byte() {5, 9, 4, &HD0, 0, &H34}, New Byte() {0})
        Dim ack As New MemoryStream, a As New BinaryWriter(ack)
        a.Write(CByte(1))
        a.Write(New Byte() {&H74, 0, 0, 4})
        a.Write(Tok.BVarchar("SqlServer stand-in"))
        a.Write(New Byte() {11, 0, &H8, &H34}) ' 11.00.2100
        w.Write(CByte(&HAD))
        w.Write(CUShort(ack.Length))
        w.Write(ack.ToArray())
        EnvChange(w, 4, Tok.BVarchar(requested.ToString()), Tok.BVarchar(packetSize.ToString()))
        Tok.Done(w, &HFD, 0, 0, 0)
        Send(ms.ToArray())
        packetSize = requested
    End Sub

    Private Shared Sub EnvChange(w As BinaryWriter, type As Byte, newValue As Byte(), oldValue As Byte())
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + newValue.Length + oldValue.Length))
        w.Write(type)
        w.Write(newValue)
        w.Write(oldValue)
    End Sub

    ' RPC request: sp_executesql (SqlClient sends it as procedure id 10) with the statement, the
    ' parameter list and the parameter values.
    Private Function Rpc(d As Byte()) As Byte()
        Dim p = BitConverter.ToInt32(d, 0) + 6 ' skip ALL_HEADERS, &HFFFF, procedure id, option flags
        Dim values As New List(Of Object)
        Dim params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        While p < d.Length
            Dim name = Encoding.Unicode.GetString(d, p + 1, d(p) * 2)
            p += 1 + d(p) * 2 + 1 ' name, status flags
            Dim v = ReadValue(d, p)
            values.Add(v)
            If values.Count > 2 Then params(name) = v
        End While
        ' The first value is run as the statement whatever procedure was named, so a call to
        ' another stored procedure is not run as SQL Server would run it.
        Return runner.Execute(CStr(values(0)), params, True)
    End Function

    ' One TYPE_INFO and value of an RPC parameter, as a .NET value (DBNull for NULL). SqlClient sends
    ' the program's values as int (INTN), decimal (NUMERICN), datetime (DATETIMN) and nvarchar.
    Private Shared Function ReadValue(d As Byte(), ByRef p As Integer) As Object
        Dim t = d(p) : p += 1
        Dim scale = 0, n As Integer
        Select Case t
            Case &H6C : scale = d(p + 2) : p += 3 ' length, precision, scale
            Case &HE7 : p += 7 ' max length, collation
            Case Else : p += 1 ' length
        End Select
        If t = &HE7 Then
            n = BitConverter.ToUInt16(d, p) : p += 2
            If n = &HFFFF Then Return DBNull.Value
        Else
            n = d(p) : p += 1
            If n = 0 Then Return DBNull.Value
        End If
        Dim b(n - 1) As Byte
        Buffer.BlockCopy(d, p, b, 0, n)
        p += n
        Select Case t
            Case &H26 : Return CLng(BitConverter.ToInt32(b, 0))
            Case &H6F : Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddTicks(CLng(BitConverter.ToUInt32(b, 4) * 100000.0 / 3))
            Case &H6C : Return New Decimal(BitConverter.ToInt32(b, 1), BitConverter.ToInt32(b, 5), BitConverter.ToInt32(b, 9), b(0) = 0, CByte(scale)) ' sign, 16-byte magnitude
            Case Else : Return Encoding.Unicode.GetString(b)
        End Select
    End Function
End Class

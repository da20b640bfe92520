' Stand-in for two SMS gateway HTTP APIs: A (login/password, send + status) and B (bearer token, send).
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

Module SmsHost
    Private Class Sms
        Public Api, [To], From, Text, Status As String
    End Class

    Private ReadOnly Messages As New Dictionary(Of Long, Sms)
    Private mLastId As Long
    Private mFolder, mLogin, mPassword, mToken As String

    Sub Run(port As Integer, folder As String, login As String, password As String, token As String)
        mFolder = folder
        mLogin = login
        mPassword = password
        mToken = token
        Directory.CreateDirectory(folder)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("sms listening on " & port)
        Do
            Dim ctx = listener.GetContext()
            Dim status = 200
            Dim body As String
            Try
                body = Handle(ctx.Request, status)
            Catch ex As Exception
                status = 500
                body = "ERROR:" & ex.Message
            End Try
            Dim b = Encoding.UTF8.GetBytes(body)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/plain; charset=utf-8"
            ctx.Response.ContentLength64 = b.Length
            ctx.Response.OutputStream.Write(b, 0, b.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Handle(req As HttpListenerRequest, ByRef status As Integer) As String
        Dim path = req.Url.AbsolutePath
        If req.HttpMethod = "POST" AndAlso path = "/a/send" Then
            Dim f = ReadForm(req)
            If f("login") <> mLogin OrElse f("password") <> mPassword Then Return "ERROR:101"
            If Not ValidNumber(f("to")) Then Return "ERROR:102"
            If String.IsNullOrEmpty(f("text")) Then Return "ERROR:103"
            Return "OK:" & Store("a", f("to"), f("from"), f("text"))
        End If
        If req.HttpMethod = "GET" AndAlso path = "/a/status" Then
            Dim q = req.QueryString
            If q("login") <> mLogin OrElse q("password") <> mPassword Then Return "ERROR:101"
            Dim sb As New StringBuilder()
            For Each part In If(q("ids"), "").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim id = part.Trim()
                Dim n As Long
                Dim st = "UNKNOWN"
                SyncLock Messages
                    If Long.TryParse(id, n) AndAlso Messages.ContainsKey(n) Then st = Messages(n).Status
                End SyncLock
                sb.Append(id & ":" & st & vbLf)
            Next
            Return sb.ToString()
        End If
        If req.HttpMethod = "POST" AndAlso path = "/b/send" Then
            If req.Headers("Authorization") <> "Bearer " & mToken Then
                status = 401
                Return "ERROR:201"
            End If
            Dim f = ReadForm(req)
            If Not ValidNumber(f("to")) Then Return "ERROR:202"
            If String.IsNullOrEmpty(f("text")) Then Return "ERROR:203"
            Return "OK:" & Store("b", f("to"), f("from"), f("text"))
        End If
        status = 404
        Return "ERROR:404"
    End Function

    Private Function ReadForm(req As HttpListenerRequest) As Specialized.NameValueCollection
        Using r As New StreamReader(req.InputStream, Encoding.UTF8)
            Return HttpUtility.ParseQueryString(r.ReadToEnd(), Encoding.UTF8)
        End Using
    End Function

    Private Function ValidNumber(n As String) As Boolean
        Return n IsNot Nothing AndAlso Regex.IsMatch(n, "^\+?[0-9]{9,15}\z")
    End Function

    Private Function Store(api As String, [to] As String, from As String, text As String) As Long
        Dim id As Long
        SyncLock Messages
            mLastId += 1
            id = mLastId
            Messages(id) = New Sms With {.Api = api, .To = [to], .From = If(from, ""), .Text = text, .Status = "DELIVERED"}
        End SyncLock
        File.WriteAllText(Path.Combine(mFolder, id & ".txt"), api & vbLf & [to] & vbLf & If(from, "") & vbLf & text & vbLf)
        Return id
    End Function
End Module

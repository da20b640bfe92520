Imports System.Collections.Specialized
Imports System.Net
Imports System.Text.RegularExpressions
Imports App.Text

''' <summary>
''' HTTP client of SMS API A: login and password, address from the profile's settings. Answers
''' are "OK:id" or "ERROR:code"; statuses come as "id:STATUS" lines.
''' </summary>
Public Module SmsGateway

    ''' <summary>
    ''' Returns {ResultOk, message id} or {ResultError, error code}.
    ''' </summary>
    Public Function Send(number As String, text As String) As String()
        Dim fields As New NameValueCollection From {{StringTable.SmsFieldLogin, Program.Settings(StringTable.KeySmsLogin)}, {StringTable.SmsFieldPassword, Program.Settings(StringTable.KeySmsPassword)},
                                                    {StringTable.SmsFieldFrom, Program.Settings(StringTable.KeySmsSender)}, {StringTable.SmsFieldTo, number}, {StringTable.SmsFieldText, text}}
        Return ParseAnswer(Post(Program.Settings(StringTable.KeySmsApiUrl) & StringTable.SmsSendPath, fields, Nothing))
    End Function

    Friend Function Post(url As String, fields As NameValueCollection, token As String) As String
        Using client As New WebClient()
            client.Encoding = System.Text.Encoding.UTF8
            If token IsNot Nothing Then client.Headers(HttpRequestHeader.Authorization) = StringTable.BearerPrefix & token
            Try
                Return System.Text.Encoding.UTF8.GetString(client.UploadValues(url, fields))
            Catch ex As WebException When ex.Response IsNot Nothing
                Return New IO.StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
            End Try
        End Using
    End Function

    Friend Function ParseAnswer(answer As String) As String()
        Dim parts As String() = answer.Trim().Split(StringTable.SmsAnswerSeparator.ToCharArray(), 2)
        If parts.Length = 2 AndAlso parts(0) = StringTable.ResultOk Then Return New String() {StringTable.ResultOk, parts(1)}
        Return New String() {StringTable.ResultError, If(parts.Length = 2, parts(1), answer)}
    End Function

    Public Function DescribeError(code As String) As String
        Select Case code
            Case StringTable.ApiAErrorWrongLogin : Return StringTable.ErrorTextWrongLogin
            Case StringTable.ApiAErrorWrongNumber : Return StringTable.ErrorTextWrongNumber
            Case StringTable.ApiAErrorEmptyMessage : Return StringTable.ErrorTextEmptyMessage
            Case Else : Return code
        End Select
    End Function

    ''' <summary>
    ''' Asks the gateway for the statuses of the given message ids.
    ''' </summary>
    Public Function GetStatuses(ids As List(Of String)) As Dictionary(Of String, String)
        Dim statuses As New Dictionary(Of String, String)
        If ids.Count = 0 Then Return statuses
        Dim url As String = Program.Settings(StringTable.KeySmsApiUrl) & StringTable.SmsStatusPath & Uri.EscapeDataString(Program.Settings(StringTable.KeySmsLogin)) &
                            StringTable.SmsStatusPassword & Uri.EscapeDataString(Program.Settings(StringTable.KeySmsPassword)) & StringTable.SmsStatusIds & Uri.EscapeDataString(String.Join(StringTable.ListSeparator, ids))
        Using client As New WebClient()
            For Each line As String In client.DownloadString(url).Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts As String() = line.Split(StringTable.SmsAnswerSeparator.ToCharArray())
                If parts.Length = 2 AndAlso ids.Contains(parts(0)) Then statuses(parts(0)) = parts(1)
            Next
        End Using
        Return statuses
    End Function

    ''' <summary>
    ''' 9 to 15 digits with an optional leading +.
    ''' </summary>
    Public Function IsValidNumber(number As String) As Boolean
        Return Regex.IsMatch(number, StringTable.PhonePattern)
    End Function

    ''' <summary>
    ''' Drops spaces, dashes, dots and brackets, and turns a leading 00 into +.
    ''' </summary>
    Public Function NormalizeNumber(number As String) As String
        number = Regex.Replace(number, StringTable.PhoneDropPattern, StringTable.Blank)
        If number.StartsWith(StringTable.PhoneIntlPrefix) Then number = StringTable.PhonePlus & number.Substring(2)
        Return number
    End Function
End Module

''' <summary>
''' HTTP client of SMS API B: a bearer token (the profile's SMS password), address from the
''' profile's settings.
''' </summary>
Public Module SmsGatewayAlt

    ''' <summary>
    ''' Returns {ResultOk, message id} or {ResultError, error code}.
    ''' </summary>
    Public Function Send(number As String, text As String) As String()
        Dim fields As New NameValueCollection From {{StringTable.SmsFieldFrom, Program.Settings(StringTable.KeySmsSender)}, {StringTable.SmsFieldTo, number}, {StringTable.SmsFieldText, text}}
        Return SmsGateway.ParseAnswer(SmsGateway.Post(Program.Settings(StringTable.KeySmsApiUrlB) & StringTable.SmsSendPath, fields, Program.Settings(StringTable.KeySmsPassword)))
    End Function

    Public Function DescribeError(code As String) As String
        Select Case code
            Case StringTable.ApiBErrorWrongToken : Return StringTable.ErrorTextWrongToken
            Case StringTable.ApiBErrorWrongNumber : Return StringTable.ErrorTextWrongNumber
            Case StringTable.ApiBErrorEmptyMessage : Return StringTable.ErrorTextEmptyMessage
            Case Else : Return code
        End Select
    End Function

    ''' <summary>
    ''' API B takes the number in international form without the leading +.
    ''' </summary>
    Public Function NormalizeNumber(number As String) As String
        Return SmsGateway.NormalizeNumber(number).TrimStart(StringTable.PhonePlus.ToCharArray())
    End Function
End Module

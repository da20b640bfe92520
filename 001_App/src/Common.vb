Imports System.Data.SqlClient
Imports App.Text

''' <summary>
''' Helpers of the run: error log, server version, template values and currency totals.
''' </summary>
Public Module Common

    ''' <summary>
    ''' Writes an unhandled error with its stack to the profile's log.
    ''' </summary>
    Public Sub LogError(message As String, stack As String)
        Program.Log(StringTable.ErrorPrefix & message & Environment.NewLine & stack)
    End Sub

    ''' <summary>
    ''' The version the database server reports at login, such as "11.00.2100".
    ''' </summary>
    Public Function GetServerVersion() As String
        Using connection As New SqlConnection(Polaczenie.PobierzConnectionString())
            connection.Open()
            Return connection.ServerVersion
        End Using
    End Function

    ''' <summary>
    ''' The values that every template can use, by name.
    ''' </summary>
    Public Function LoadTemplateValues() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each row As DataRow In Database.Query(StringTable.SqlSelectTemplateValues).Rows
            values(row(0).ToString()) = row(1).ToString()
        Next
        Return values
    End Function

    Public Sub AddToTotals(totals As Dictionary(Of String, Double), currency As String, amount As Double)
        If totals.ContainsKey(currency) Then totals(currency) += amount Else totals.Add(currency, amount)
    End Sub

    Public Function FormatTotals(totals As Dictionary(Of String, Double)) As String
        Return String.Join(StringTable.ResultSeparator, totals.Select(Function(pair) Math.Round(pair.Value, 2).ToString(StringTable.AmountFormat) & StringTable.Space & pair.Key))
    End Function
End Module

''' <summary>
''' One connection string for the sender and the front end, from the profile's database settings.
''' </summary>
Public Module Polaczenie
    Public Function PobierzConnectionString() As String
        Dim builder As New SqlConnectionStringBuilder()
        builder.DataSource = Program.Settings(StringTable.KeyDbServer)
        builder.InitialCatalog = Program.Settings(StringTable.KeyDbName)
        builder.UserID = Program.Settings(StringTable.KeyDbUser)
        builder.Password = Program.Settings(StringTable.KeyDbPassword)
        builder.Encrypt = False
        Return builder.ConnectionString
    End Function
End Module

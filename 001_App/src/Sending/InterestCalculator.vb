Imports App.Text

''' <summary>
''' Interest from a due date to today over the rate table [dbo].[SlownikiSpadkuOdpisuWartosci]:
''' each rate is an annual percentage over a 365-day year and holds from its date on. The same
''' rule as the front end's OdpisWartosci.WyliczOdpis, which the sender cannot see.
''' </summary>
Public Class InterestCalculator
    Private rates As SortedDictionary(Of DateTime, Decimal)

    Public Function Calculate(dueDate As DateTime, amount As Decimal) As Decimal
        If dueDate > Today Then Return 0
        If rates Is Nothing Then
            rates = New SortedDictionary(Of DateTime, Decimal)
            For Each row As DataRow In Database.Query(StringTable.SqlSelectInterestRates).Rows
                rates.Add(CDate(row(0)), CDec(row(1)))
            Next
        End If
        If dueDate.DayOfWeek = DayOfWeek.Saturday Then dueDate = dueDate.AddDays(2)
        If dueDate.DayOfWeek = DayOfWeek.Sunday Then dueDate = dueDate.AddDays(1)
        Dim periodEnd As Date = Today, total As Decimal = 0
        For Each rate As KeyValuePair(Of DateTime, Decimal) In rates.Reverse()
            If rate.Key < dueDate Then
                total += amount * (rate.Value / 100) / 365 * DateDiff(DateInterval.Day, dueDate, periodEnd)
                Exit For
            End If
            total += amount * (rate.Value / 100) / 365 * (DateDiff(DateInterval.Day, rate.Key, periodEnd) + 1)
            periodEnd = rate.Key.AddDays(-1)
        Next
        Return Math.Round(total, 2)
    End Function
End Class

Imports System.Data.SqlClient

Namespace ConfigTool
Public Class OdpisWartosci

    Private _DOWC As New Dictionary(Of DateTime, Decimal)

    ''' <summary>
    ''' Rebuilds _DOWC from the rate table, newest date first. A NULL in either column or a repeated
    ''' date throws an exception that is not a SqlException, so it escapes the handler.
    ''' </summary>
    Function WczytajSlownik()

        Dim sSQL As String

        '////// 1. connection string
        '////// 2. SQL String
        '////// 3. open connection - run query - close connection

        sSQL = "select [DataObowiazywania], [SpadekOdpisuWartosci]" & vbCrLf _
             & "  from [dbo].[SlownikiSpadkuOdpisuWartosci]" & vbCrLf _
             & " order by 1 desc"

        Dim sCon As String = Polaczenie.PobierzConnectionString()

        _DOWC.Clear()

        Try

            Dim sdrDOWC As SqlDataReader
            Dim sqlCon As New SqlConnection(sCon)
            Dim sqlCmd As SqlCommand
            sqlCmd = sqlCon.CreateCommand
            sqlCmd.CommandText = sSQL
            sqlCon.Open()
            sdrDOWC = sqlCmd.ExecuteReader
            Do While sdrDOWC.Read
                _DOWC.Add(CType(sdrDOWC.GetSqlDateTime(0), DateTime), CType(sdrDOWC.GetSqlMoney(1), Decimal))
            Loop
            sqlCon.Close()

        Catch sex As SqlException

            ' Rows read before the failure are dropped, so WyliczOdpis returns 0 rather than a
            ' write-off from part of the rates.
            Globals.KomunikatInfo("ERROR:" & vbCrLf & sex.ToString)
            _DOWC.Clear()

        End Try

        Return _DOWC

    End Function

    ''' <summary>
    ''' Sums the write-off from DataObowiazywania to today, period by period. Each rate is an annual
    ''' percentage over a 365-day year.
    ''' </summary>
    Function WyliczOdpis(ByVal DataObowiazywania As Date, ByVal WartoscPoczatkowa As Decimal) As Decimal

        Dim WartoscKoncowa As Decimal

        '////// 0. zabezpieczenia
        '///////////////////////////////

        If DataObowiazywania > Today Then                ' data z PRZYSZLOSCI !!!
            Return 0
        End If

        '////// 1. Load SDOW
        '///////////////////////////////

        ' Pobranie słownika + sprawdzenie czy słownik pobrał się poprawnie
        Me.WczytajSlownik()
        If _DOWC.Count = 0 Then
            Globals.KomunikatInfo("INFO. SLOWNIK ODPISU WARTOSCI ([SlownikiSpadkuOdpisuWartosci]) PUSTY...")
            Return 0
        End If

        '////// 2. Wyliczenie aktulnej wartości środka trwałego (SrodkiTrwale.WartoscBiezaca)
        '/////////////////////////////////////////////////////////////////////////////////////

        Dim tmpDataBiezaca As Date = Today

        Dim DTSet As New DataTable

        DTSet.Columns.Add("Data")
        DTSet.Columns.Add("Dzien")
        DTSet.Columns.Add("Cena")
        DTSet.Columns.Add("CenaDzienna")
        DTSet.Columns.Add("IleDni")

        Dim IleDni As Integer

        ' dostawienie daty zakupu do najbliższego dnia roboczego

        If DataObowiazywania.DayOfWeek = DayOfWeek.Saturday Then DataObowiazywania = DataObowiazywania.AddDays(2)
        ' A Saturday start was already moved to Monday, so this only moves a Sunday start.
        If DataObowiazywania.DayOfWeek = DayOfWeek.Sunday Then DataObowiazywania = DataObowiazywania.AddDays(1)

        Dim CenaDzienna As Decimal = 0
        Dim tmpCenaDzienna As Decimal

        For Each a In _DOWC

            ' Each key on or after the start date charges its own period. The first key met that
            ' falls before the start date charges from the start date to the current end and stops
            ' the loop.
            If a.Key < DataObowiazywania Then ' od daty odpisu do daty nowego okresu odpisu - przed kluczem

                ' wyliczenie ilości dni od dnia ostaniej wartości bieżącej > > do DataOdpisu

                IleDni = DateDiff(DateInterval.Day, DataObowiazywania, tmpDataBiezaca)
                ' For example, a value of 36500 at rate 10 is 10 per day, so 30 days gives 300.
                tmpCenaDzienna = WartoscPoczatkowa * (a.Value / 100) / 365 * IleDni

                ' currency accumulator

                CenaDzienna = CenaDzienna + tmpCenaDzienna

                Exit For

            Else   ' od daty nowego okresu odpisu (klucz) - do poprzedniej daty liczenia odpisu

                ' The day count includes both ends: key 1 March to end 10 March gives 10 days.
                IleDni = DateDiff(DateInterval.Day, a.Key, tmpDataBiezaca) + 1

                tmpCenaDzienna = WartoscPoczatkowa * (a.Value / 100) / 365 * IleDni

                ' The next period ends the day before this key, so no day is charged twice.
                tmpDataBiezaca = a.Key.AddDays(-1)

                CenaDzienna = CenaDzienna + tmpCenaDzienna

            End If

        Next

        ' Math.Round uses banker's rounding: 12.345 becomes 12.34 and 12.355 becomes 12.36.
        WartoscKoncowa = Math.Round(CenaDzienna, 2)

        Return WartoscKoncowa

    End Function

End Class
End Namespace

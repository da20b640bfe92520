Imports App.Text

''' <summary>
''' Fills {Name} placeholders from a receivable's columns and from a dictionary of values.
''' </summary>
Public Module Templates

    ''' <summary>
    ''' Column placeholders are replaced before dictionary ones, so a column wins over a value of
    ''' the same name. Text inserted from a column that itself holds {Key} is also replaced by a
    ''' later value. Nothing text gives Blank.
    ''' </summary>
    Public Function Fill(text As String, row As DataRow, values As Dictionary(Of String, String)) As String
        If text Is Nothing Then Return StringTable.Blank
        If row IsNot Nothing Then
            For Each column As DataColumn In row.Table.Columns
                Dim value As Object = row(column)
                ' DBNull shows through its ToString. Dates and decimals are reformatted below.
                Dim shown As String = value.ToString()
                If TypeOf value Is DateTime Then shown = CDate(value).ToString(StringTable.DateFormat)
                If TypeOf value Is Decimal Then shown = CDec(value).ToString(StringTable.AmountFormat)
                text = text.Replace(StringTable.PlaceholderOpen & column.ColumnName & StringTable.PlaceholderClose, shown)
            Next
        End If
        If values IsNot Nothing Then
            For Each pair As KeyValuePair(Of String, String) In values
                text = text.Replace(StringTable.PlaceholderOpen & pair.Key & StringTable.PlaceholderClose, pair.Value)
            Next
        End If
        Return text
    End Function

    ''' <summary>
    ''' Fills the named template file of the profile.
    ''' </summary>
    Public Function FillFile(templateName As String, row As DataRow, values As Dictionary(Of String, String)) As String
        ' The template name is relative to Program.Config.PluginPath. ReadAllText throws if the
        ' file is missing.
        Return Fill(IO.File.ReadAllText(IO.Path.Combine(Program.Config.PluginPath, templateName)), row, values)
    End Function
End Module

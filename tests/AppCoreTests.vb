''' <summary>
''' The App add-in's core. DictionaryAddIn does not load yet (its shared fields convert hidden
''' strings to a date and a version, which the string table's markers are not), and the runtime
''' runs its initializer as soon as a method that reads its fields is compiled; so what is tested
''' here is what the jobs use without it.
''' </summary>
Public Class AppCoreTests

    ''' <summary>
    ''' Pasting rows into a host window: an amount cell is written with two decimals and no digit
    ''' grouping, and a blank cell takes the default amount.
    ''' </summary>
    <Fact>
    Public Sub APastedAmountIsWrittenWithTwoDecimalsAndABlankCellTakesTheDefault()
        Assert.Equal((1234.5).ToString("0.00"), App.LookupHandlers.FormatAmount(" 1234.5 "))
        Assert.Equal((0).ToString("0.00"), App.LookupHandlers.FormatAmount(vbTab))
    End Sub

    ''' <summary>
    ''' A date typed into an extension window's date field: a 4 character entry (month and day)
    ''' takes this year, as the entry with the year typed out does, and a too short entry is cleared.
    ''' </summary>
    <Fact>
    Public Sub ADateEntryOfMonthAndDayTakesThisYearAndATooShortOneIsCleared()
        Assert.Equal(App.FormEventHandlers.NormalizeDateText("1225" & Today.Year), App.FormEventHandlers.NormalizeDateText("1225"))
        Assert.Equal("", App.FormEventHandlers.NormalizeDateText("12"))
    End Sub

    ''' <summary>
    ''' A table printed for debugging gives a line for each row, with the row's values in column order.
    ''' </summary>
    <Fact>
    Public Sub ATablePrintedForDebuggingGivesALineForEachRow()
        Dim tb As New System.Data.DataTable
        tb.Columns.Add("Item") : tb.Columns.Add("Qty")
        tb.Rows.Add("A100", "7") : tb.Rows.Add("B200", "3")
        Dim written As New IO.StringWriter
        Dim listener As New System.Diagnostics.TextWriterTraceListener(written)
        System.Diagnostics.Trace.Listeners.Add(listener)
        Try
            GetType(App.ClickHandlers).GetMethod("FormatRows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {tb})
        Finally
            System.Diagnostics.Trace.Listeners.Remove(listener)
        End Try
        Dim lines = written.ToString.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains(lines, Function(l) l.StartsWith("A100" & App.StringTable.ReadString(798982) & "7"))
        Assert.Contains(lines, Function(l) l.StartsWith("B200" & App.StringTable.ReadString(798982) & "3"))
    End Sub

End Class

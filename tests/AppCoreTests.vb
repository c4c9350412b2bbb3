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

End Class

' Money, date and path helpers of CAFgenConsts.modPublicValues.
Imports System.Globalization
Imports System.Threading

Public Class FormattingTests

    <Fact>
    Public Sub FormatValueAndDate_UseGroupedAmountsAndLongMonth()
        ' The current culture is saved so the Finally block can put it back. The expected strings
        ' assume en-GB grouping and month names, and leaving en-GB set would change what later
        ' code on this thread formats.
        Dim oldCulture = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Try
            Assert.Equal("1,234.50", FormatValue(1234.5D))
            Assert.Equal("-0.25", FormatValue(-0.25D))
            ' Whole-number amounts round half to even.
            Assert.Equal("1,234", FormatIntValue(1234.5D))
            ' 1235.5 lies halfway between 1235 and 1236, so rounding half to even picks 1236,
            ' while 1234.5 rounds down to 1234.
            Assert.Equal("1,236", FormatIntValue(1235.5D))
            Assert.Equal("5 March 2024", FormatDate(New Date(2024, 3, 5)))
        Finally
            Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Sub

    <Fact>
    Public Sub CurrencyHelpers_MapCodesSymbolsAndNames()
        Assert.Equal("£", GetCurrencySymbol("gbp"))
        Assert.Equal("€", GetCurrencySymbol("eur"))
        ' chf maps to the plain letter c, and GetCurrencyText does not map c back, giving "?".
        Assert.Equal("c", GetCurrencySymbol("chf"))
        ' The currency is recognised from the symbol inside a formatted amount, so "$1,000" yields
        ' usd.
        Assert.Equal("usd", GetCurrencyText("$1,000"))
        Assert.Equal("gbp", GetCurrencyText(GetCurrencySymbol("gbp")))
        Assert.Equal("?", GetCurrencyText("c"))
        Assert.Equal("Euros", GetCurrencyName("eur"))
        Assert.Equal("?", GetCurrencyName("chf"))
    End Sub

    <Fact>
    Public Sub ConvertToUNC_GivesLocalAndSharePathsBackAsTheyAre()
        ' A path under the local temp folder is expected to come back unchanged, as a UNC share
        ' path does.
        Dim strLocal As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "CAFtab.cadb")
        Assert.Equal(strLocal, ConvertToUNC(strLocal))
        Assert.Equal("\\srv\share\CAFtab.cadb", ConvertToUNC("\\srv\share\CAFtab.cadb"))
    End Sub

End Class

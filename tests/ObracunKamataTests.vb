Imports System.Globalization
Imports System.Threading
Imports AlneFen

''' <summary>The interest engine, with figures checked by hand.</summary>
Public Class ObracunKamataTests

    Public Sub New()
        ' The program runs in the country's culture (SetCulture); its dates are read day first.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("hr-HR")
    End Sub

    Private Shared Function Engine(ByVal rates As Object(,), ByVal od As Date, ByVal [do] As Date, Optional ByVal glavnica As Decimal = 1000D) As ObracunKamata
        Dim lista As New DataTable
        lista.Columns.Add("datum", GetType(Date))
        lista.Columns.Add("stopa", GetType(Decimal))
        lista.Columns.Add("oznaka")
        lista.Columns.Add("tip")
        lista.Columns.Add("pripis", GetType(Boolean))
        For i = 0 To rates.GetLength(0) - 1
            lista.Rows.Add(rates(i, 0), rates(i, 1), rates(i, 2), rates(i, 3), False)
        Next
        Dim e As New ObracunKamata With {.KamatnaLista = lista}
        e.AddKamataStructureRow("1", od, [do], glavnica, 0D, "Račun 1")
        Return e
    End Function

    Private Shared Function Sums(ByVal e As ObracunKamata) As Decimal()
        Return e.GetKamata().Rows.Cast(Of DataRow).Select(Function(r) CDec(r("kamata"))).ToArray()
    End Function

    <Fact>
    Public Sub EachRateKindGivesTheHandCheckedInterest()
        ' 10% simple yearly on 1000 for 73 of 365 days.
        Assert.Equal({20D}, Sums(Engine({{#1/1/2021#, 10D, "G", "J"}}, #1/1/2021#, #3/14/2021#)))
        ' 10% conformal yearly for half of the leap year 2020: 1000 * (1.1^0.5 - 1).
        Assert.Equal({48.81D}, Sums(Engine({{#1/1/2020#, 10D, "G", "K"}}, #1/1/2020#, #7/1/2020#)))
        ' 1% simple monthly for 17 of 31 days.
        Assert.Equal({5.48D}, Sums(Engine({{#1/1/2021#, 1D, "M", "J"}}, #1/15/2021#, #1/31/2021#)))
        ' 0.1% simple daily for 30 days.
        Assert.Equal({30D}, Sums(Engine({{#1/1/2021#, 0.1D, "D", "J"}}, #4/1/2021#, #4/30/2021#)))
        ' 1% conformal monthly over two months compounds: 10.00, then 1% of 1010.00.
        Assert.Equal({10D, 10.1D}, Sums(Engine({{#1/1/2021#, 1D, "M", "K"}}, #4/1/2021#, #5/31/2021#)))
        ' 1% proportional monthly over two months does not compound.
        Assert.Equal({10D, 10D}, Sums(Engine({{#1/1/2021#, 1D, "M", "P"}}, #4/1/2021#, #5/31/2021#)))
        ' 0.1% conformal daily over two days: 1.00, then 0.1% of 1001.00.
        Assert.Equal({1D, 1D}, Sums(Engine({{#1/1/2021#, 0.1D, "D", "K"}}, #4/1/2021#, #4/2/2021#)))
    End Sub

    <Fact>
    Public Sub ConformalYearlyCompoundsAcrossARateChangeAndProportionalDoesNot()
        Dim rates = {{#1/1/2020#, 10D, "G", "K"}, {#7/2/2020#, 20D, "G", "K"}}
        ' 1000 * (1.1^(183/366) - 1) = 48.81, then 1048.81 * (1.2^(183/366) - 1) = 100.10.
        Assert.Equal({48.81D, 100.1D}, Sums(Engine(rates, #1/1/2020#, #12/31/2020#)))
        rates(0, 3) = "P" : rates(1, 3) = "P"
        ' Proportional takes the day share of the yearly rate: 1000 * 0.1 * 183/366, then 1000 * 0.2 * 183/366.
        Assert.Equal({50D, 100D}, Sums(Engine(rates, #1/1/2020#, #12/31/2020#)))
    End Sub

    <Fact>
    Public Sub RateChangesAndYearEndsSplitThePeriod()
        ' 10% for 1.-28.2. (28 days), 20% for 1.-31.3. (31 days) of 365.
        Dim e = Engine({{#1/1/2021#, 10D, "G", "J"}, {#3/1/2021#, 20D, "G", "J"}}, #2/1/2021#, #3/31/2021#)
        Dim rows = e.GetKamata().Rows.Cast(Of DataRow).ToList()
        Assert.Equal({28, 31}, rows.Select(Function(r) CInt(r("dana"))))
        Assert.Equal({7.67D, 16.99D}, rows.Select(Function(r) CDec(r("kamata"))))
        Assert.Equal(24.66D, e.GetKamataSum())
        ' Rates stored out of date order are taken in date order: 10% for 1.-14.2., 15% for 15.-28.2., 20% for March.
        Dim unordered = Engine({{#1/1/2021#, 10D, "G", "J"}, {#3/1/2021#, 20D, "G", "J"}, {#2/15/2021#, 15D, "G", "J"}}, #2/1/2021#, #3/31/2021#)
        Assert.Equal({3.84D, 5.75D, 16.99D}, Sums(unordered))
        ' December of the leap year 2020 counts 31/366, January 2021 counts 31/365.
        Assert.Equal({8.47D, 8.49D}, Sums(Engine({{#1/1/2020#, 10D, "G", "J"}}, #12/1/2020#, #1/31/2021#)))
    End Sub

    <Fact>
    Public Sub NoRateBeforeTheStartGivesNoInterest()
        Dim e = Engine({{#6/1/2021#, 10D, "G", "J"}}, #1/1/2021#, #12/31/2021#)
        Assert.Empty(e.GetKamata().Rows)
        Assert.Equal(0D, e.GetKamataSum())
        ' Only that year is left out: the next year and a later debt still get their interest.
        e.DugovnaLista.Rows(0)("datum_do") = #12/31/2022#
        e.AddKamataStructureRow("2", #1/1/2022#, #12/31/2022#, 500D, 0D, "Račun 2")
        Assert.Equal({100D, 50D}, Sums(e))
    End Sub

    <Fact>
    Public Sub MonthListRunsAcrossTheYearEnd()
        Dim months = New ObracunKamata().GetMjesecList(#11/15/2020#, #2/3/2021#).Cast(Of Date).ToArray()
        Assert.Equal({#11/1/2020#, #12/1/2020#, #1/1/2021#, #2/1/2021#}, months)
    End Sub

End Class

Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The program's own helpers: number and ticker formatting, the frequency and span combos, layout
''' files, the transaction list and the trendline geometry.
''' </summary>
<Collection("Database")>
Public Class ModulesTests

    <Fact>
    Public Sub MyRoundFollowsThePrecisionAndMoneyFormatTakesPlacesOrAPattern()
        Dim OldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' The invariant culture makes "." the decimal separator whatever the machine's settings.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            ' Precision 0 picks the places by size: 1234.5 gets two, 2.5 gets three and 0.0125
            ' gets four.
            SetPrecision(0)
            Assert.Equal("1234.50", MyRound(1234.5))
            Assert.Equal("2.500", MyRound(2.5))
            Assert.Equal("0.0125", MyRound(0.0125))
            ' Precision 1 rounds to one place, so 2.46 gives 2.5. Precision -1 returns 2.4567 in
            ' full.
            SetPrecision(1)
            Assert.Equal("2.5", MyRound(2.46))
            SetPrecision(-1)
            Assert.Equal("2.4567", MyRound(2.4567))

            ' MoneyFormat uses two places by default. A number argument sets the places (0 gives
            ' 1235), and a string is used as the pattern.
            Assert.Equal("1234.57", MoneyFormat(1234.567))
            Assert.Equal("1235", MoneyFormat(1234.567, 0))
            Assert.Equal("2.500", MoneyFormat(2.5, "0.000"))
        Finally
            ' Precision and culture are shared state, so both are restored even when an assertion
            ' fails.
            SetPrecision(0)
            Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
    End Sub

    <Fact>
    Public Sub CleanStockCodeGivesAnUpperCaseFileSafeCode()
        ' Trims and upper-cases the code, and turns both "/" and ":" into "_".
        Assert.Equal("BHP", CleanStockCode(" bhp "))
        Assert.Equal("XJO_A_B", CleanStockCode("xjo/a:b"))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub FrequencyAndSpanSurviveTheCombos(ByVal Intraday As Boolean)
        Dim cmbFrequency As New ComboBox
        Dim cmbSpan As New ComboBox
        FillFrequency(cmbFrequency, Intraday)
        FillSpanCombo(cmbSpan, Intraday)

        Dim Frequencies() As eFrequency = If(Intraday, {eFrequency.pONEMIN, eFrequency.pFIVEMIN, eFrequency.pRAWDATA}, {eFrequency.pDAY, eFrequency.pWEEK, eFrequency.pYEAR})
        For Each Frequency As eFrequency In Frequencies
            SelectFrequencyInCombo(cmbFrequency, Frequency)
            Assert.Equal(Frequency, GetFrequency(Intraday, cmbFrequency))
        Next
        ' Index 0 in either mode maps to pSWITCH rather than to a fixed frequency.
        cmbFrequency.SelectedIndex = 0
        Assert.Equal(eFrequency.pSWITCH, GetFrequency(Intraday, cmbFrequency))

        Dim Spans() As eSpan = If(Intraday, {eSpan.OneDay, eSpan.OneWeek, eSpan.AllIntraday}, {eSpan.OneMonth, eSpan.SixMonths, eSpan.AllData})
        For Each Span As eSpan In Spans
            SelectSpanInCombo(cmbSpan, Intraday, Span)
            Assert.Equal(Span, GetSpan(Intraday, cmbSpan))
        Next
    End Sub

    <Fact>
    Public Sub ALayoutSavedByOneWindowIsLoadedByAnother()
        Dim OldLayoutPath As String = LAYOUT_PATH
        ' LAYOUT_PATH is global: it points at a unique temp folder here and is restored in
        ' Finally.
        LAYOUT_PATH = Path.Combine(Path.GetTempPath(), "FC2Layouts" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(LAYOUT_PATH)
        Try
            Dim First As frmChart = NewChartWindow("T1")
            ' With no file the window starts with one price chart.
            First.LoadLayout("Missing")
            ' With no layout file, the first pane keeps the OHLC type.
            Assert.Equal(eChartTypes.OHLCType, First.cCharts(0).ChartSettings.ChartType)

            First.cCharts(0).ChartSettings.ChartType = eChartTypes.CandleType
            ' SaveLayout is private, and the types array picks its overload that takes one String,
            ' the layout name.
            GetType(frmChart).GetMethod("SaveLayout", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(String)}, Nothing).Invoke(First, {"Mine"})

            Dim Second As frmChart = NewChartWindow("T2")
            Second.LoadLayout("Mine")
            ' A second window reads the saved file and gets the candle type set in the first
            ' window.
            Assert.Equal(eChartTypes.CandleType, Second.cCharts(0).ChartSettings.ChartType)
        Finally
            Directory.Delete(LAYOUT_PATH, True)
            LAYOUT_PATH = OldLayoutPath
        End Try
    End Sub

    ''' <summary>
    ''' A chart window with its chart panes made, as its first setup makes them.
    ''' </summary>
    Private Function NewChartWindow(ByVal ID As String) As frmChart
        Dim f As New frmChart(ID, "")
        ' InitChartWindows is private, so it is invoked by reflection to make the panes.
        GetType(frmChart).GetMethod("InitChartWindows", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        Return f
    End Function

    <Fact>
    Public Sub TransactionListTotalsTheHeldParcelsAndTheGains()
        Dim Co As New clsCompany
        Co.Ticker = "ABC"
        Co.AddTrans(NewTran(eTranTypes.eBuy, #1/10/2020#, 100, 2.0), True)
        Co.AddTrans(NewTran(eTranTypes.eBuy, #2/10/2020#, 50, 3.0), True)
        Co.AddTrans(NewTran(eTranTypes.eSell, #3/10/2020#, 60, 4.0), True)
        ' Each trade pays brokerage 10. The buys cost 210 (2.10 a share) and 160 (3.20 a share),
        ' and the sale of 60 at 4.00 nets 230.
        Co.RecalcHoldings()

        Dim LV As New ListView
        Dim cTrans As New clsTransactions
        cTrans.SetupListView(LV)
        cTrans.FillTransactionList(LV, Co, 5.0, True, False, "-1")

        ' 40 + 50 shares held at 2.10 and 3.20 each with costs, worth 5.00: 206 unrealised, and
        ' the sale of 60 made 230 - 126 = 104.
        Dim Totals As ListViewItem = LV.Items(LV.Items.Count - 1)
        ' Three transaction rows plus totals. The totals show 90 held, cost 40 × 2.10 + 160 = 244,
        ' value 90 × 5.00 = 450, and total gain 206 + 104 = 310.
        Assert.Equal(4, LV.Items.Count)
        Assert.Equal("Totals", Totals.Text)
        Assert.Equal({"90", MoneyFormat(244), MoneyFormat(450), MoneyFormat(310)},
                     {Totals.SubItems(7).Text, Totals.SubItems(8).Text, Totals.SubItems(9).Text, Totals.SubItems(10).Text})

        LV.Items.Clear()
        ' With the two flags swapped, the list shows two rows.
        cTrans.FillTransactionList(LV, Co, 5.0, False, True, "-1")
        Assert.Equal(2, LV.Items.Count)
    End Sub

    Private Function NewTran(ByVal TranType As eTranTypes, ByVal TranDate As Date, ByVal Qty As Integer, ByVal Ea As Double) As clsTran
        Dim Tran As New clsTran
        Tran.TranType = TranType
        Tran.TranDate = TranDate
        Tran.Qty = Qty
        Tran.Ea = Ea
        Tran.Brokerage = 10
        Return Tran
    End Function

    <Fact>
    Public Sub ParallelLinesSitAboveAndBelowByTheirShareOfTheRise()
        Dim Line As clsLine = NewLine({100, 200}, {300, 200})
        Line.Count = 2
        Line.Percent(0) = 10
        Line.Percent(1) = 20

        Dim Lines As Collection = New clsCalcParallelLines().CalcParallel(Line)

        ' The rise is 300 − 200 = 100. Percent 10 shifts the line up by 10, and percent 20 shifts
        ' it down by 20.
        AssertLine(Lines(1), 100, 310, 200, 210)
        AssertLine(Lines(2), 100, 280, 200, 180)
    End Sub

    <Fact>
    Public Sub FibonacciLevelsRetraceTheMoveFromItsEnd()
        Dim Line As clsLine = NewLine({200, 100}, {300, 200})
        Line.Count = 2
        Line.Percent(0) = 0
        Line.Percent(1) = 38.2

        Dim Lines As Collection = New clsCalcVFib().CalcFib(Line)

        ' Level 0 lies at the end point's Y, 200. Level 38.2 lies at 200 + 0.382 × 100 = 238.2,
        ' both spanning X 100 to 200.
        AssertLine(Lines(1), 100, 200, 200, 200)
        AssertLine(Lines(2), 100, 238.2, 200, 238.2)
    End Sub

    <Fact>
    Public Sub PitchforkTinesRunParallelToTheHandleThroughTheMidpoint()
        ' Pivots (100, 100) and (100, 200), handle from (50, 200): the median has slope -1.
        Dim Line As clsLine = NewLine({100, 100, 50}, {100, 200, 200})

        Dim Lines As Collection = New clsCalcPitchforkLines().CalcPitchforks(Line)

        Assert.Equal(3, Lines.Count)
        ' The median runs from the handle (50, 200) through the pivots' midpoint (100, 150) to
        ' (200, 50). Each tine starts at a pivot and drops the same 100 over X 100 to 200.
        AssertLine(Lines(1), 50, 200, 200, 50)
        AssertLine(Lines(2), 100, 100, 200, 0)
        AssertLine(Lines(3), 100, 200, 200, 100)
    End Sub

    Private Function NewLine(ByVal X() As Single, ByVal Y() As Single) As clsLine
        Dim Line As New clsLine
        For i As Integer = 0 To X.Length - 1
            Line.DX(i) = X(i)
            Line.DY(i) = Y(i)
        Next
        Return Line
    End Function

    Private Sub AssertLine(ByVal Line As clsLine, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)
        ' Each coordinate is compared to 3 decimal places.
        Assert.Equal(X1, Line.DX(0), 3)
        Assert.Equal(Y1, Line.DY(0), 3)
        Assert.Equal(X2, Line.DX(1), 3)
        Assert.Equal(Y2, Line.DY(1), 3)
    End Sub

    <Fact>
    Public Sub ALayoutReadBackFromItsXmlKeepsItsID()
        Dim Layout As New clsLayout
        Layout.ID = "Mine"
        Layout.Sequential34 = True

        Dim Back As New clsLayout
        ' The ID and Sequential34 must survive writing the layout to XML and reading it back.
        Back.CreateFromXML(Layout.DataAsXML())
        Assert.Equal("Mine", Back.ID)
        Assert.True(Back.Sequential34)
    End Sub

End Class

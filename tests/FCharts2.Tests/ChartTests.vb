Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' The chart window (jobs 29-45) on a new database in a temp folder, as the SE edition draws it:
''' a price pane and a volume pane.
''' </summary>
<Collection("Database")>
Public Class ChartTests
    Inherits TempDatabase

    ''' <summary>
    ''' One bar a weekday from Monday 1 Jan 2024: open and close as given, high one above, low one
    ''' below, volume 1000 times the bar number.
    ''' </summary>
    Private Shared Overloads Sub WritePrices(Ticker As String, ParamArray Closes() As Double)
        cCo.AddNewCompany(Ticker, Ticker & " Ltd")
        Dim DB As New clsEODDB
        Dim D As Date = #1/1/2024#
        For i As Integer = 0 To Closes.Length - 1
            Dim P As New clsPrice With {.Ticker = Ticker, .DateOfTrade = D, .Open = Closes(i), .High = Closes(i) + 1,
                                        .Low = Closes(i) - 1, .Close = Closes(i), .Volume = 1000 * (i + 1)}
            DB.AddPriceToRam(P, True)
            D = D.AddDays(If(D.DayOfWeek = DayOfWeek.Friday, 3, 1))
        Next
        DB.SavePriceFile(Ticker)
    End Sub

    Private Shared Function Rising(First As Double, Last As Double) As Double()
        Return Enumerable.Range(0, CInt(Last - First) + 1).Select(Function(i) First + i).ToArray
    End Function

    Private Shared Function Ctl(Of T)(o As Object, Name As String) As T
        Return CType(o.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o), T)
    End Function

    ''' <summary>Raises the left-button mouse event Name ("OnMouseDown", ...) on Target at X, Y.</summary>
    Private Shared Sub Mouse(Target As Control, Name As String, X As Integer, Y As Integer)
        GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
    End Sub

    ''' <summary>True where bar Rec leaves a mark at Price, placed on the linear or log scale.</summary>
    Private Shared Function Drawn(C As clsChart, Rec As Integer, Price As Double, LogScale As Boolean) As Boolean
        Dim B As Bitmap = CType(C.PB.Image, Bitmap)
        Dim X As Integer = CInt(C.chBorders.LeftSide + C.cVar.PxPerDate * (Rec - C.chOpt.FirstRecord))
        Dim Y As Integer = CInt(C.chBorders.TopOfChart + C.cVar.YFromTop(Price, LogScale))
        Return Enumerable.Range(X - 1, 3).Any(Function(px) B.GetPixel(px, Y).ToArgb <> BackgroundColour.ToArgb)
    End Function

    <Fact>
    Public Sub ShowDrawsEachBarWhereThePriceScalePutsIt()
        WritePrices("AAA", Rising(10, 39))
        WritePrices("BBB", 5, 6)
        Using f As New frmChart("1", "")
            f.cmbCode.Text = "aaa"
            f.ClickedShow()
            Dim C As clsChart = f.cCharts(0)
            Assert.Equal("AAA", f.CurrentCode)
            For Each Rec As Integer In {0, 15, 29}
                Assert.True(Drawn(C, Rec, 10 + Rec, False))
            Next
            Assert.False(Drawn(C, 15, 30, False))
            Assert.Equal(eChartTypes.VolType, f.cCharts(1).ChartSettings.ChartType)
            Assert.NotNull(f.cCharts(1).PB.Image)
        End Using
    End Sub

    <Fact>
    Public Sub PriceScaleKeepsTheHighestHighInside()
        ' Highs 6 and 30.1 over lows from 4: whole-number steps, and the top must not be rounded down to 30.
        WritePrices("AAA", 5, 29.1)
        Using f As New frmChart("1", "")
            f.cmbCode.Text = "AAA"
            f.ClickedShow()
            Assert.True(f.cCharts(0).cVar.ChartHigh >= 30.1)
            Assert.True(f.cCharts(0).cVar.ChartLow <= 4)
        End Using
    End Sub

    <Fact>
    Public Sub TickerWithNoPricesWipesBothPanesAndShowsTheMessage()
        LoadColours()
        WritePrices("AAA", Rising(10, 39))
        cCo.AddNewCompany("NEW", "NEW Ltd")
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            cLog.Add("Showing NEW")
            f.DrawAllCharts("NEW")
            Dim Logged As String = cLog.GetLatest
            Assert.DoesNotContain("Index was outside", Logged.Substring(Logged.LastIndexOf("Showing NEW")))
            ' The pictures themselves are wiped: only the message is left, across the upper pane's middle.
            Dim Marks = Function(C As clsChart, Y As Integer) Enumerable.Range(0, C.PB.Image.Width).Count(
                            Function(x) CType(C.PB.Image, Bitmap).GetPixel(x, Y).ToArgb <> BackgroundColour.ToArgb)
            Assert.Equal(0, Marks(f.cCharts(0), f.cCharts(0).PB.Image.Height \ 4))
            Assert.True(Marks(f.cCharts(0), f.cCharts(0).PB.ClientSize.Height \ 2) > 0)
            Assert.Equal(0, Marks(f.cCharts(1), f.cCharts(1).PB.Image.Height \ 2))
        End Using
    End Sub

    <Fact>
    Public Sub NextAndPreviousStepThroughTheTickersAndWrapAround()
        WritePrices("AAA", 1, 2)
        WritePrices("BBB", 3, 4)
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            f.ShowNextTicker()
            Assert.Equal("BBB", f.CurrentCode)
            f.ShowNextTicker()
            Assert.Equal("AAA", f.CurrentCode)
            f.ShowPrevTicker()
            Assert.Equal("BBB", f.CurrentCode)
        End Using
    End Sub

    <Fact>
    Public Sub WeeklyBarsGroupTheDaysOfEachWeekIncludingTheOpenOne()
        ' Two full weeks and Monday to Wednesday of the third.
        WritePrices("AAA", Rising(1, 13))
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            f.Show()
            Ctl(Of ComboBox)(f, "cmbFrequency").SelectedIndex = eFrequency.pWEEK
            Dim PD As clsPriceData = f.PriceData
            Assert.Equal(3, PD.RecCount)
            Assert.Equal({1.0, 6, 11}, PD.Open)
            Assert.Equal({5.0, 10, 13}, PD.Close)
            Assert.Equal(14.0, PD.High(2))
            Assert.Equal(10.0, PD.Low(2))
            Assert.Equal(36000.0, PD.Volume(2))
            Assert.Equal(#1/19/2024#, PD.DateOfTrade(2))
        End Using
    End Sub

    <Fact>
    Public Sub IndicatorsOfAShortSeries()
        Dim Closes() As Double = {10, 11, 10.5, 12, 11, 13}
        Dim EMA As New clsCalcEMA
        EMA.CalcEma(Closes, 3, 0)
        Assert.Equal({10, 10.5, 10.5, 11.25, 11.125, 12.0625}, EMA.EMA)

        Dim MACD As New clsCalcMACD
        MACD.CalcMACD(Closes, 3, 5, 2, 0, 5)
        Assert.Equal(0.42876, MACD.Value1(5), 5)
        Assert.Equal(0.35340, MACD.MACDSignal(5), 5)

        ' Rises 1.5 and 2 against a fall of 1 over the last three changes.
        Dim RSI As New clsCalcRSICalc
        RSI.CalcRSI(Closes, 3, 2, 0, 5)
        Assert.Equal(77.776, RSI.RSI(5), 3)

        Assert.Equal(2.5, New clsCalcMom().CalcMom(Closes, 3, 0, 5)(5))
    End Sub

    <Fact>
    Public Sub SmoothedRsiMoneyFlowAndAdxFollowTheNewestBars()
        ' Wilder's RSI over 2 changes: each new change is smoothed into the averages.
        Dim RSI As New clsCalcRSIAvg
        RSI.CalcRSI({10, 11, 10.5, 12, 11, 13}, 2, 2, 0, 5)
        Assert.Equal(81.63, RSI.RSI(5), 2)

        ' Money flow over 2 bars: at bar 3 the rise to 12 against the fall to 11, at bar 4 two falls.
        Dim MFI As New clsCalcMFI
        MFI.CalcMFI({10, 11, 12, 11, 10}, {1, 1, 1, 1, 1}, 2, 0, 4)
        Assert.Equal(52.174, MFI.Value1(3), 3)
        Assert.Equal(0.0, MFI.Value1(4), 3)

        ' A steady rise has no down movement: +DI 50 and ADX 100.
        Dim Lows() As Double = Rising(10, 19)
        Dim DMI As New clsCalcDMI
        DMI.Calc(Lows.Select(Function(l) l + 2).ToArray, Lows, Lows.Select(Function(l) l + 1).ToArray, 3, 3, 0, 9)
        Assert.Equal(50.0, DMI.PDISUM(9), 3)
        Assert.Equal(100.0, DMI.ADX(9), 2)
    End Sub

    <Fact>
    Public Sub FormulaBoxesMarkTheirBarsAndTheParserReportsASyntaxError()
        WritePrices("AAA", 10, 10, 13, 11, 14, 9)
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            Ctl(Of TextBox)(f, "txtFormula1").Text = "close > close[1]"
            Ctl(Of TextBox)(f, "txtFormula2").Text = "close < close[1]"
            f.DrawAllCharts("AAA")
            Assert.Equal({False, False, True, False, True, False}, f.PriceData.LongEntry.Take(6))
            Assert.Equal({False, False, False, True, False, True}, f.PriceData.LongExit.Take(6))
            Assert.Equal("close > close[1]", cSettings.sGet("FormulaText0", ""))

            Dim P As New clsParser("test")
            P.SetFormula("(close + open) / 2 + close[1]")
            Assert.Equal(23.0, CDbl(P.Evaluate(f.PriceData, 2)))
            P.SetFormula("close >> open")
            Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() P.Evaluate(f.PriceData, 2))
            Assert.Contains("got '>>'", ex.Message)
            ' A ")" inside a word keeps the later ones; AND/OR touching a bracket is split off;
            ' [2] on bar 2 reads bar 0; @RANGE@ is the text of RANGE.txt in the UDI folder.
            P.SetFormula("(close - low)/ (high - low) * 2")
            Assert.Equal(1.0, CDbl(P.Evaluate(f.PriceData, 2)))
            P.SetFormula("(close >= open)and(high > low)")
            Assert.Equal(True, P.Evaluate(f.PriceData, 2))
            P.SetFormula("close - close[2]")
            Assert.Equal(3.0, CDbl(P.Evaluate(f.PriceData, 2)))
            File.WriteAllText(Path.Combine(UDI_PATH, "RANGE.txt"), "high - low")
            P.SetFormula("@range@")
            Assert.Equal(2.0, CDbl(P.Evaluate(f.PriceData, 2)))
            ' Unmatched brackets are reported when the formula is evaluated.
            P.SetFormula("(close")
            ex = Assert.ThrowsAny(Of Exception)(Sub() P.Evaluate(f.PriceData, 2))
            Assert.Contains("more opening brackets", ex.Message)
        End Using
    End Sub

    <Fact>
    Public Sub UdiIsKeptInUdiXmlAndCalculatedFromItsFormula()
        Dim Saved As New clsUDIs
        Saved.AddUDI(New clsUDI With {.ID = "UDI1", .Name = "Range", .Text = "high - low", .DrawHist = True, .LineColour = Color.Orange})
        Saved.Save(UDI_DB_FILE)
        UDIDB = New clsUDIs
        UDIDB.Load(UDI_DB_FILE)
        Assert.Equal("Range", UDIDB("UDI1").Name)
        Assert.True(UDIDB("UDI1").DrawHist)
        Assert.Equal(Color.Orange.ToArgb, UDIDB("UDI1").LineColour.ToArgb)

        WritePrices("AAA", 10, 12, 11, 13)
        Dim PD As New clsPriceData
        PD.LoadPrices("AAA", eFrequency.pDAY, eSpan.AllData)
        Assert.Equal({2.0, 2, 2, 2}, PD.UDI("UDI1"))
        ' A formula reads UDI1 by name and as a bar offset: 2 + the close two bars back.
        Dim P As New clsParser("test")
        P.SetFormula("udi1 + close[udi1]")
        Assert.Equal(14.0, CDbl(P.Evaluate(PD, 3)))
    End Sub

    <Fact>
    Public Sub OverlayLineAfterALineColouredBySignKeepsItsOwnColour()
        WritePrices("AAA", Rising(10, 39))
        UDIDB = New clsUDIs
        UDIDB.AddUDI(New clsUDI With {.ID = "UDI1", .Name = "Sign", .Text = "close - 25", .ColourPosNeg = True,
                                      .UpColour = Color.Green, .DownColour = Color.Red, .LineColour = Color.Blue})
        Dim OldColour As Color = SMA1Colour
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            Dim C As clsChart = f.cCharts(0)
            SMA1Colour = Color.Orange
            ' Orange where the SMA1 line crosses the last bar's X, which nothing else reaches.
            Dim SMAIsOrange = Function() As Boolean
                                  Dim B As Bitmap = CType(C.PB.Image, Bitmap)
                                  Dim Rec As Integer = C.chOpt.LastRecord
                                  Dim X As Integer = CInt(C.chBorders.LeftSide + C.cVar.PxPerDate * (Rec - C.chOpt.FirstRecord))
                                  Dim Y As Integer = CInt(C.chBorders.TopOfChart + C.cVar.YFromTop(f.PriceData.SMA1(Rec), False))
                                  Return Enumerable.Range(X - 2, 3).Any(Function(px) Enumerable.Range(Y - 2, 5).Any(
                                      Function(py) Math.Abs(B.GetPixel(px, py).GetHue - Color.Orange.GetHue) < 10 And B.GetPixel(px, py).GetSaturation > 0.5))
                              End Function
            Try
                C.ChartSettings.Overlays.ActivateOverlay(eOverlays.REDVSGREEN)
                C.ChartSettings.Overlays.ActivateOverlay(eOverlays.SMA1OVERLAY)
                C.Redraw()
                Assert.True(SMAIsOrange())

                C.ChartSettings.Overlays.DeactivateOverlay(eOverlays.REDVSGREEN)
                C.ChartSettings.Overlays.DeactivateOverlay(eOverlays.SMA1OVERLAY)
                C.ChartSettings.Overlays.ActivateUDI("UDI1")
                C.ChartSettings.Overlays.ActivateOverlay(eOverlays.SMA1OVERLAY)
                C.Redraw()
                Assert.True(SMAIsOrange())
            Finally
                SMA1Colour = OldColour
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LogScalePlacesPricesByTheirLogAndAPaneCanBeRemoved()
        WritePrices("AAA", Rising(10, 100))
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            Dim C As clsChart = f.cCharts(0)
            C.ChartSettings.LogScale = True
            C.Redraw()
            ' 55 sits about a quarter of the way down from 100 to 10 on the log scale, half way on
            ' the linear one.
            Dim LogY As Double = (C.cVar.LogChartHigh - New clsLogScale().CalcLog(55, 1, True)) * C.cVar.LogPxPerDollar
            Assert.Equal(LogY, C.cVar.YFromTop(55, True), 3)
            Assert.True(Drawn(C, 45, 55, True))
            Assert.False(Drawn(C, 45, 55, False))

            Assert.Equal(2, Ctl(Of Integer)(f, "ChartCount"))
            f.DecreaseChartCount()
            Assert.Equal(1, Ctl(Of Integer)(f, "ChartCount"))
            Assert.False(f.cCharts(1).Pnl.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub LineDrawnWithTheMouseIsKeptInTheCompanyFile()
        WritePrices("AAA", Rising(10, 39))
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            f.ToggleDrawingToolbar()
            Dim C As clsChart = f.cCharts(0)
            Mouse(C.PB, "OnMouseDown", 100, 300)
            Mouse(C.PB, "OnMouseMove", 300, 200)
            Mouse(C.PB, "OnMouseUp", 300, 200)
            Dim Drawn As clsLine = cCo.CompanyByCode("AAA").Line(1)

            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
            Dim Read As New clsCompanies
            CoDB.ReadDatabase(Read, XML_COMPANY_FILENAME)
            Dim L As clsLine = Read.CompanyByCode("AAA").Line(1)
            Assert.Equal(1, Read.CompanyByCode("AAA").LineCount)
            Assert.Equal(eLineModes.ePlain, L.Mode)
            Assert.True(Drawn.cX(0) < Drawn.cX(1) And Drawn.cY(0) < Drawn.cY(1))
            Assert.Equal({Drawn.cX(0), Drawn.cX(1)}, {L.cX(0), L.cX(1)})
            Assert.Equal(Drawn.cY(1), L.cY(1), 4)
        End Using
    End Sub

    <Fact>
    Public Sub TrendLineDialogKeepsItsPricesWhereTheDecimalPointIsAComma()
        Dim OldCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Using f As New frmAddTrendLine With {.Date1 = #1/2/2024#, .Date2 = #1/9/2024#, .Price1 = 12.5D, .Price2 = 13.25D}
                f.Show()
                ' The first price stays as the dialog wrote it; the second is typed with a period.
                f.txtPrice_1.Text = "14.75"
                f.cmdOK.PerformClick()
                Assert.Equal({12.5D, 14.75D}, {f.Price1, f.Price2})
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
    End Sub

    <Fact>
    Public Sub LineColourDialogKeepsTheStoredThickness()
        Using f As New frmLinesColours
            f.SetColourAndStyle(New clsLinesColour With {.Colour = Color.Red, .DefaultColour = Color.Black, .Thickness = 2})
            f.Show()
            f.cmdOK.PerformClick()
            Assert.Equal(2, f.NewThickness)
        End Using
    End Sub

    <Fact>
    Public Sub ChartBuiltOnLoadedPricesRedrawsItsTickerAtTheCompanysFixedScale()
        WritePrices("AAA", Rising(10, 39))
        cCo.CompanyByCode("AAA").FixedScale = True
        cCo.CompanyByCode("AAA").FixedUpperScale = 100
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            ' A chart made on the loaded prices, as the print chart is, redrawn for the same ticker.
            Dim C As New clsChart(-1, New PictureBox, f.PriceData)
            C.ApplySettings(f.cCharts(0).ChartSettings)
            Assert.True(C.Redraw("AAA"))
            Assert.True(C.cVar.ChartHigh >= 100)
        End Using
    End Sub

    <Fact>
    Public Sub StatusStripFollowsALeftDragAndStopsAtItsEdges()
        WritePrices("AAA", Rising(10, 39))
        Using f As New frmChart("1", "AAA")
            f.DrawAllCharts("AAA")
            f.Show()
            Dim S As PictureBox = Ctl(Of PictureBox)(f, "picStatus")
            ' Grabbed at 100 and dragged 60 to the left, then dragged right past the left edge.
            Mouse(S, "OnMouseDown", 100, 5)
            Mouse(S, "OnMouseMove", 40, 5)
            Assert.Equal(-60, S.Left)
            Mouse(S, "OnMouseUp", 200, 5)
            Assert.Equal(0, S.Left)
        End Using
    End Sub

    <Fact>
    Public Sub PrecalcOfACalcFunctionKeepsTheRecordBeingEvaluated()
        ' Precalc runs first in Evaluate only in the registered edition, so it is called here directly.
        WritePrices("AAA", 10, 12, 11, 13, 15, 14)
        Dim PD As New clsPriceData
        PD.LoadPrices("AAA", eFrequency.pDAY, eSpan.AllData)
        Dim P As New clsParser("test")
        P.SetFormula("close")
        Assert.Equal(11.0, CDbl(P.Evaluate(PD, 2)))
        P.SetFormula("calcsma close, 2")
        GetType(clsParser).GetMethod("Precalc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(P, Nothing)
        Assert.Equal(2, PD.CurrentRecord)
    End Sub

    <Fact>
    Public Sub CloseOfAnotherTickerReadsThatTickersPriceOnTheSameDate()
        WritePrices("AAA", 10, 12, 11, 13)
        WritePrices("BBB", 50, 52, 51, 53)
        Dim PD As New clsPriceData
        PD.LoadPrices("AAA", eFrequency.pDAY, eSpan.AllData)
        Dim P As New clsParser("test")
        P.SetFormula("closeof[BBB] - close")
        Assert.Equal(40.0, CDbl(P.Evaluate(PD, 2)))
        ' [1] is one bar back: BBB's volume on AAA's bar 1.
        P.SetFormula("volumeof[BBB][1]")
        Assert.Equal(2000.0, CDbl(P.Evaluate(PD, 2)))
    End Sub

    <Fact>
    Public Sub FixedDatesAreSetOnAWindowWhoseChartSlotsAreStillEmpty()
        ' Before the first draw every chart slot is empty, as FixedDateSpan's setter allows for.
        Using f As New frmChart("1", "")
            f.FixedDateSpan = True
            f.FixedDateEnd = #3/1/2024#
            f.FixedDateStart = #1/1/2024#
        End Using
    End Sub

    <Fact>
    Public Sub NewWindowIDSkipsIDsInUseInDescendingOrder()
        ' The first window closed and opened again leaves the windows in the order "2", "1".
        Using M As New frmMain, W2 As New frmChart("2", ""), W1 As New frmChart("1", "")
            Dim Windows As Collection = CType(GetType(frmMain).GetField("colWindows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(M), Collection)
            Windows.Add(W2)
            Windows.Add(W1)
            Assert.Equal("3", GetType(frmMain).GetMethod("NewWindowID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(M, Nothing))
        End Using
    End Sub

End Class

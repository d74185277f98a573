Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' The trade tester's engine. ManualRecalc runs the tester's formula pairs (1 and 2, 3 and 4) over
''' each ticker's prices between the start and end dates and turns their signals into clsTTEvents;
''' FillTTEventsFromScanlog reads the same events from a scanner results file. DisplayTrades then
''' pairs entries with exits into trades, priced with the position size and brokerage the form keeps
''' in cSettings, and reports each row, the totals and the end through the events.
''' </summary>
Public Class clsTTCalc

	Public Event AddListItem(ByRef LI As System.Windows.Forms.ListViewItem)
	Public Event ChangeTitle(ByVal NewTitle As String)
	Public Event Finished()
	Public Event Progress(ByVal strProgress As String, ByVal Count As Integer, ByVal Max As Integer)
	Public Event Results(ByVal NumberEntries As Integer, ByVal NumberExits As Integer, ByVal TotalBuys As Integer, ByVal TotalSells As Integer, ByVal Brokerage As Double, ByVal TotalNet As Double)
	Public Event ClearGrid()
	Public Event Started()

	Public Intraday As Boolean
	''' <summary>
	''' One entry per transaction listed by DisplayTrades: Volume is the number of shares.
	''' </summary>
	Friend Trades As New List(Of clsTrade)

	Private Settings As New clsTTSettings
	Private TTEvents As New List(Of clsTTEvent)
	Private StopRequested As Boolean

	''' <summary>
	''' An open position of one ticker.
	''' </summary>
	Private Class clsOpenTrade
		Public Entry As clsTTEvent
		Public Shares As Double
		Public Value As Double
	End Class

	Public Sub ApplyTTSettings(ByVal NewSettings As clsTTSettings)
		Settings = NewSettings
		Intraday = IntradayFrequency(Settings.Frequency)
	End Sub

	Public Sub StopCalc()
		StopRequested = True
	End Sub

	Public Sub ManualRecalc(ByVal NewSettings As clsTTSettings)
		Try
			ApplyTTSettings(NewSettings)
			StopRequested = False
			RaiseEvent Started()
			RaiseEvent ChangeTitle("Trade Tester: " & If(Settings.ScanSpecificTicker, Settings.SpecificTicker, "watchlist " & Settings.WatchIDToScan) & If(Intraday, "  INTRADAY PRICES", ""))

			TTEvents.Clear()
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
		Dim Tickers As List(Of String) = TickersToTest()
		For i As Integer = 0 To Tickers.Count - 1
			If StopRequested Then Exit For
			RaiseEvent Progress("Testing " & Tickers(i), i + 1, Tickers.Count)
			Try
				FillTTEventsFromFormulae(Tickers(i))
			Catch ex As Exception
				cLog.AddAction(Tickers(i) & ": " & ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
			End Try
			cDelay.DoEvents()
		Next
		DisplayTrades(Settings.StartDate, Settings.EndDate)
	End Sub

	''' <summary>
	''' The one ticker asked for, or every company in the chosen watchlist; watchlist 0 ("All") is
	''' every company.
	''' </summary>
	Private Function TickersToTest() As List(Of String)
		Dim Tickers As New List(Of String)
		If Settings.ScanSpecificTicker Then
			If Trim(Settings.SpecificTicker) <> "" Then Tickers.Add(Trim(Settings.SpecificTicker).ToUpper)
		Else
			For Each Co As clsCompany In cCo
				If Not Co.Deleted And (Settings.WatchIDToScan <= 0 OrElse Co.InWatchByID(Settings.WatchIDToScan)) Then
					Tickers.Add(Trim(Co.Ticker))
				End If
			Next
		End If
		Return Tickers
	End Function

	Private Sub FillTTEventsFromFormulae(ByVal Ticker As String)
		Dim PD As New clsPriceData
		PD.LoadPrices(Ticker, Settings.Frequency, If(Intraday, eSpan.AllIntraday, eSpan.AllData))
		If PD.AbsoluteLastRecord < 1 Then Exit Sub

		' The bars from the first on or after the start date to the last on or before the end date.
		Dim FirstBar As Integer = PD.SeekDateOrFirstHigher(Settings.StartDate)
		Dim LastBar As Integer = PD.SeekDateOrFirstLower(Settings.EndDate.Date.AddDays(1).AddSeconds(-1))
		If FirstBar < 0 Or LastBar < FirstBar Then Exit Sub
		If PD.DateOfTrade(FirstBar) < Settings.StartDate Or PD.DateOfTrade(LastBar).Date > Settings.EndDate.Date Then Exit Sub

		If Settings.Scan1and2 Then AddPairEvents(PD, Ticker, FirstBar, LastBar, 1, Settings.Short1and2)
		If Settings.Scan3and4 Then AddPairEvents(PD, Ticker, FirstBar, LastBar, 3, Settings.Short3and4)

		' Whatever is still open at the end is valued at the last close in the range.
		Dim CloseEvent As New clsTTEvent
		CloseEvent.Ticker = Ticker
		CloseEvent.CloseTrade = True
		CloseEvent.DateOfTrade = PD.DateOfTrade(LastBar)
		CloseEvent.Price = PD.Close(LastBar)
		TTEvents.Add(CloseEvent)
	End Sub

	''' <summary>
	''' Runs one formula pair (entry formula EntryFormula, exit formula EntryFormula + 1) with
	''' entries and exits alternating. The bar before FirstBar is the calculation's first bar, which
	''' clsCalcEntryExit never tests, so signals start on FirstBar.
	''' </summary>
	Private Sub AddPairEvents(ByVal PD As clsPriceData, ByVal Ticker As String, ByVal FirstBar As Integer, ByVal LastBar As Integer, ByVal EntryFormula As Integer, ByVal ShortTrade As Boolean)
		Dim cEntryExit As New clsCalcEntryExit("Trade Tester " & EntryFormula & " and " & (EntryFormula + 1))
		cEntryExit.Interpreter.SetEntryFormula(Settings.Formula(EntryFormula - 1))
		cEntryExit.Interpreter.SetExitFormula(Settings.Formula(EntryFormula))
		Dim BSet As New clsEntryExitSettings
		BSet.Ticker = Ticker
		BSet.Alternating = True
		BSet.MarketScan = True
		BSet.ShortTrading = ShortTrade
		cEntryExit.Calc(PD, BSet, Math.Max(FirstBar - 1, 0), LastBar)

		Dim EntryPrice As New clsParser("Trade Tester entry price")
		Dim ExitPrice As New clsParser("Trade Tester exit price")
		EntryPrice.SetFormula(Settings.CustomEntryFormula)
		ExitPrice.SetFormula(Settings.CustomExitFormula)

		For Bar As Integer = FirstBar To LastBar
			If cEntryExit.Entries(Bar) Then AddEvent(PD, Ticker, Bar, True, EntryFormula, ShortTrade, Settings.UseWhichEntry, EntryPrice)
			If cEntryExit.Exits(Bar) Then AddEvent(PD, Ticker, Bar, False, EntryFormula + 1, ShortTrade, Settings.UseWhichExit, ExitPrice)
		Next
	End Sub

	''' <summary>
	''' A next-day price needs the next bar; a signal on the last bar loaded makes no trade.
	''' </summary>
	Private Sub AddEvent(ByVal PD As clsPriceData, ByVal Ticker As String, ByVal Bar As Integer, ByVal Entry As Boolean, ByVal WhichFormula As Integer, ByVal ShortTrade As Boolean, ByVal PriceType As ePrice, ByVal PriceFormula As clsParser)
		Dim ev As New clsTTEvent
		Dim PriceBar As Integer = Bar
		If PriceType = ePrice.NextDayOpen Or PriceType = ePrice.NextDayTypical Then PriceBar = Bar + 1
		If PriceBar > PD.AbsoluteLastRecord Then Exit Sub

		Select Case PriceType
			Case ePrice.SameDayTypical, ePrice.NextDayTypical
				ev.Price = PD.Typical(PriceBar)
			Case ePrice.NextDayOpen
				ev.Price = PD.Open(PriceBar)
			Case ePrice.Custom
				Dim Value As Object = PriceFormula.Evaluate(PD, Bar)
				If IsNumeric(Value) Then ev.Price = CDbl(Value)
			Case Else
				ev.Price = PD.Close(PriceBar)
		End Select
		ev.Ticker = Ticker
		ev.DateOfTrade = PD.DateOfTrade(PriceBar)
		ev.EnterTrade = Entry
		ev.ExitTrade = Not Entry
		ev.ShortTrade = ShortTrade
		ev.WhichFormula = WhichFormula
		TTEvents.Add(ev)
	End Sub

	''' <summary>
	''' Reads the scanner's results file: rows "(1),Ticker,Date,Price" are entries, "(2)" exits and
	''' "(LC)" the last close, which ends any trade still open. Other rows are skipped.
	''' </summary>
	Public Sub FillTTEventsFromScanlog(ByVal LogFilename As String, ByVal StartDate As Date, ByVal EndDate As Date)
		TTEvents.Clear()
		Try
			For Each Line As String In IO.File.ReadAllLines(LogFilename)
				Dim Fields() As String = Split(Line, ",")
				If Fields.Length >= 4 AndAlso IsDate(Fields(2)) AndAlso IsNumeric(Fields(3)) Then
					Dim ev As New clsTTEvent
					Select Case Trim(Fields(0))
						Case "(1)"
							ev.EnterTrade = True
							ev.WhichFormula = 1
						Case "(2)"
							ev.ExitTrade = True
							ev.WhichFormula = 2
						Case "(LC)"
							ev.CloseTrade = True
						Case Else
							Continue For
					End Select
					ev.Ticker = Trim(Fields(1))
					ev.DateOfTrade = CDate(Fields(2))
					ev.Price = CDbl(Fields(3))
					If ev.DateOfTrade.Date >= StartDate.Date And ev.DateOfTrade.Date <= EndDate.Date Then TTEvents.Add(ev)
				End If
			Next
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	''' <summary>
	''' Walks the events of each ticker in date order (an exit before an entry on the same day).
	''' An entry opens a position of PositionSize (or, with ReuseProceeds, of what the ticker's last
	''' trade returned); an exit of the same pair closes it. With both pairs on and AlternatePairs
	''' set, a ticker holds one position at a time; otherwise each pair keeps its own. Brokerage is
	''' charged on entry and exit. Positions with no exit or last close are listed but not counted.
	''' </summary>
	Public Sub DisplayTrades(ByVal StartDate As Date, ByVal EndDate As Date)
		Dim NumberEntries, NumberExits As Integer
		Dim TotalBuys, TotalSells, TotalNet As Double
		Dim Brokerage As Double = Val(cSettings.sGet("Brokerage", 19.95))
		Dim PositionSize As Double = Val(cSettings.sGet("PositionSize", 10000))
		If PositionSize <= 0 Then PositionSize = 10000
		Try
			RaiseEvent ClearGrid()
			Trades.Clear()
			Dim Ordered = TTEvents.Where(Function(e) e.DateOfTrade.Date >= StartDate.Date And e.DateOfTrade.Date <= EndDate.Date) _
				.OrderBy(Function(e) e.Ticker).ThenBy(Function(e) e.DateOfTrade).ThenBy(Function(e) If(e.EnterTrade, 1, 0))
			Dim OpenTrades As New Dictionary(Of String, clsOpenTrade)
			Dim Ticker As String = Nothing
			Dim NextSize As Double
			Dim OnePosition As Boolean = Settings.AlternatePairs Or Not (Settings.Scan1and2 And Settings.Scan3and4)

			For Each ev As clsTTEvent In Ordered
				If ev.Ticker <> Ticker Then
					Ticker = ev.Ticker
					OpenTrades.Clear()
					NextSize = PositionSize
				End If
				Dim Key As String = If(OnePosition, "", If(ev.WhichFormula <= 2, "1", "2"))

				If ev.EnterTrade Then
					If Not OpenTrades.ContainsKey(Key) And ev.Price > 0 Then
						Dim OT As New clsOpenTrade
						OT.Entry = ev
						OT.Shares = Int(NextSize / ev.Price)
						OT.Value = OT.Shares * ev.Price
						OpenTrades.Add(Key, OT)
						ListTrade(ev, If(ev.ShortTrade, "short", "buy"), OT.Shares, Nothing)
					End If
				Else
					' An exit closes the position its own pair opened; the last close ends all of them.
					For Each OpenKey As String In OpenTrades.Keys.ToList
						Dim OT As clsOpenTrade = OpenTrades(OpenKey)
						If ev.CloseTrade OrElse (OT.Entry.WhichFormula + 1 = ev.WhichFormula And OpenKey = Key) Then
							Dim ExitValue As Double = OT.Shares * ev.Price
							Dim Net As Double = If(OT.Entry.ShortTrade, OT.Value - ExitValue, ExitValue - OT.Value) - 2 * Brokerage
							NumberEntries += 1
							If Not ev.CloseTrade Then NumberExits += 1
							TotalBuys += OT.Value
							TotalSells += ExitValue
							TotalNet += Net
							If Settings.ReuseProceeds Then NextSize = OT.Value + Net
							ListTrade(ev, If(ev.CloseTrade, "last close", If(OT.Entry.ShortTrade, "cover", "sell")), OT.Shares, Net)
							OpenTrades.Remove(OpenKey)
						End If
					Next
				End If
			Next
			RaiseEvent Results(NumberEntries, NumberExits, CInt(TotalBuys), CInt(TotalSells), Brokerage, TotalNet)
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
		RaiseEvent Finished()
	End Sub

	''' <summary>
	''' Columns: details, date of trade, price, shares, trade value, net gain of a closed trade.
	''' The icon is the number of the formula that gave the signal.
	''' </summary>
	Private Sub ListTrade(ByVal ev As clsTTEvent, ByVal Action As String, ByVal Shares As Double, ByVal Net As Object)
		Dim T As New clsTrade
		T.Ticker = ev.Ticker
		T.dDate = ev.DateOfTrade
		T.Price = ev.Price
		T.Volume = Shares
		Trades.Add(T)

		Dim LI As New System.Windows.Forms.ListViewItem(ev.Ticker & " " & Action & If(ev.WhichFormula > 0, " (" & ev.WhichFormula & ")", ""))
		LI.ImageIndex = ev.WhichFormula - 1
		LI.SubItems.Add(If(Intraday, ev.DateOfTrade.ToString("g"), cDateSubs.ShortFormatDate(ev.DateOfTrade)))
		LI.SubItems.Add(Format(ev.Price, "#,##0.00##"))
		LI.SubItems.Add(Format(Shares, "#,##0"))
		LI.SubItems.Add(Format(Shares * ev.Price, "#,##0.00"))
		LI.SubItems.Add(If(Net Is Nothing, "", Format(Net, "#,##0.00")))
		RaiseEvent AddListItem(LI)
	End Sub

End Class

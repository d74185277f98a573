' Marks Gann swing turns in a run of high/low bars. Calc walks bars FirstPrice+1 to LastPrice and
' compares each bar with the previous bar and with the current swing's anchor bar. It tracks the
' swing direction in RetraceMode. When a swing reverses, TurnUp or TurnDown writes the pivot's
' data into per-bar arrays at the pivot's index. An outside bar that breaks both sides of the
' anchor is held as pending until a later bar resolves it, and the read-only properties expose the
' arrays once Calc has run.
Option Strict On
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCalcGann
	Implements Indicator
	' Called with the open and closing press of the instrument
	' On Open, previous price is compared to Current price
	' If price increases then turn is upwards, otherwise downwards
	' On Close, turns become Retracements
	
	Private mvarGannTurn() As Boolean
	Private mvarGannInUpSwing() As Boolean
	Private mvarGannInDownSwing() As Boolean
	''' <summary>
	''' Entries are set only at pivot indices; every other bar keeps the 0 or False left by ReDim.
	''' </summary>
	Private mvarGannLow() As Double
	Private mvarGannHigh() As Double
	Private mvarGannTurnPrice() As Double
	
	Public Function Calc(ByVal Highs() As Double, ByVal Lows() As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
		
		Calc = False
		
		Try
			Dim I As Integer
			
			'Redim the arrays used
			Dim PriceCount As Integer = Highs.Length
			' ReDim without Preserve allocates fresh zeroed arrays on each call, sized to all of
			' Highs so results line up with the input by index.
			ReDim mvarGannTurn(PriceCount - 1)
			ReDim mvarGannInUpSwing(PriceCount - 1)
			ReDim mvarGannInDownSwing(PriceCount - 1)
			ReDim mvarGannLow(PriceCount - 1)
			ReDim mvarGannHigh(PriceCount - 1)
			ReDim mvarGannTurnPrice(PriceCount - 1)
			
			' RetraceHigh above zero means an outside bar is pending at CandleIndex, and setting
			' it back to 0 clears that state. RetraceMode is 0 in a down swing and 1 in an up
			' swing.
			Dim RetraceHigh As Double = 0
			Dim RetraceLow As Double = 0
			Dim RetraceMode As Double = 0
			
			' Both anchors start at FirstPrice. CandleHigh indexes the bar whose low is
			' recorded by the next TurnUp, and CandleLow the bar whose high is recorded by the
			' next TurnDown.
			Dim CandleLow As Double = FirstPrice
			Dim CandleHigh As Double = FirstPrice
			Dim CandleIndex As Double = 0
			
			Dim ThisHigh As Double
			Dim PrevHigh As Double = Highs(FirstPrice)
			Dim ThisLow As Double
			Dim PrevLow As Double = Lows(FirstPrice)
			
			For I = FirstPrice + 1 To LastPrice
				
				ThisHigh = Highs(I)
				ThisLow = Lows(I)
				
				' With a pending outside bar, a later bar with a higher high and no lower low
				' resolves it upward. A lower low without a higher high resolves it downward, a
				' bar breaking both sides replaces it, and an inside bar leaves it pending.
				If RetraceHigh > 0 Then
					If ThisHigh > RetraceHigh Then
						If ThisLow >= RetraceLow Then
							If RetraceMode = 0 Then
								CandleHigh = CandleIndex
								TurnUp(Lows(CInt(CandleHigh)), CInt(CandleHigh), ThisLow)
								CandleLow = I
								RetraceHigh = 0
								RetraceLow = 0
								RetraceMode = 1
							Else
								' In an up swing an upward resolution first closes the old swing
								' high, then turns up from the outside bar, so one bar can produce
								' two turns.
								TurnDown(Highs(CInt(CandleLow)), CInt(CandleLow), ThisHigh)
								CandleHigh = CandleIndex
								TurnUp(Lows(CInt(CandleHigh)), CInt(CandleHigh), ThisLow)
								CandleLow = I
								RetraceHigh = 0
								RetraceLow = 0
							End If
						Else
							RetraceHigh = ThisHigh
							RetraceLow = ThisLow
							CandleIndex = I
						End If
					Else
						If ThisLow < RetraceLow Then
							If RetraceMode = 0 Then
								' In a down swing a downward resolution first turns up at the
								' swing low, then turns down at the outside bar, and RetraceMode
								' stays 0.
								TurnUp(Lows(CInt(CandleHigh)), CInt(CandleHigh), ThisLow)
								CandleLow = CandleIndex
								TurnDown(Highs(CInt(CandleLow)), CInt(CandleLow), ThisHigh)
								CandleHigh = I
								RetraceHigh = 0
								RetraceLow = 0
							Else
								CandleLow = CandleIndex
								TurnDown(Highs(CInt(CandleLow)), CInt(CandleLow), ThisHigh)
								CandleHigh = I
								RetraceHigh = 0
								RetraceLow = 0
								RetraceMode = 0
							End If
						End If
					End If
				Else
					' For example, from FirstPrice 0 in mode 0 with bars (H10,L5), (H12,L6) and
					' (H11,L4): bar 1 makes TurnUp store low 5 and turn price 6 at index 0. Bar 2
					' has a lower low in mode 1, so TurnDown stores high 12 and turn price 11 at
					' index 1.
					If ThisHigh > PrevHigh Then
						If ThisLow >= PrevLow Then
							If RetraceMode = 1 Then
								If ThisHigh > Highs(CInt(CandleLow)) Then
									CandleLow = I
								Else
									RetraceMode = 1
								End If
							Else
								TurnUp(Lows(CInt(CandleHigh)), CInt(CandleHigh), ThisLow)
								CandleLow = I
								RetraceMode = 1
							End If
						Else
							' A bar that is outside the previous bar is judged against the anchor
							' bar instead, and it becomes pending only if it breaks both the
							' anchor's high and its low.
							If RetraceMode = 1 Then
								If ThisHigh > Highs(CInt(CandleLow)) Then
									If ThisLow < Lows(CInt(CandleLow)) Then
										RetraceHigh = ThisHigh
										RetraceLow = ThisLow
										CandleIndex = I
									Else
										CandleLow = I
									End If
								Else
									If ThisLow < Lows(CInt(CandleLow)) Then
										TurnDown(Highs(CInt(CandleLow)), CInt(CandleLow), ThisHigh)
										CandleHigh = I
										RetraceMode = 0
									End If
								End If
							Else
								If ThisHigh > Highs(CInt(CandleHigh)) Then
									If ThisLow < Lows(CInt(CandleHigh)) Then
										RetraceHigh = ThisHigh
										RetraceLow = ThisLow
										CandleIndex = I
									Else
										TurnUp(Lows(CInt(CandleHigh)), CInt(CandleHigh), ThisLow)
										CandleLow = I
										RetraceMode = 1
									End If
								Else
									If ThisLow < Lows(CInt(CandleHigh)) Then
										CandleHigh = I
									End If
								End If
							End If
						End If
					Else
						If ThisLow < PrevLow Then
							If RetraceMode = 0 Then
								If ThisLow < Lows(CInt(CandleHigh)) Then
									CandleHigh = I
								Else
									RetraceMode = 0
								End If
							Else
								TurnDown(Highs(CInt(CandleLow)), CInt(CandleLow), ThisHigh)
								CandleHigh = I
								RetraceMode = 0
							End If
						End If
					End If
				End If
				
				
				' The previous-bar values advance on every bar, including while an outside bar is
				' pending.
				PrevHigh = ThisHigh
				PrevLow = ThisLow
				
			Next 
			
			Calc = True
		Catch excep As Exception
			cLog.AddAction(excep, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
		
	End Function
	
	''' <summary>
	''' TurnPrice is always the low of the bar that confirmed the turn, not the pivot bar's own low.
	''' </summary>
	Private Sub TurnUp(ByVal GannLow As Double, ByVal DownIndex As Integer, ByVal TurnPrice As Double)
		mvarGannLow(DownIndex) = GannLow
		mvarGannTurn(DownIndex) = True
		mvarGannTurnPrice(DownIndex) = TurnPrice
		mvarGannInUpSwing(DownIndex) = True
	End Sub
	
	''' <summary>
	''' TurnPrice is the confirming bar's high, and it shares mvarGannTurnPrice with TurnUp.
	''' </summary>
	Private Sub TurnDown(ByVal GannHigh As Double, ByVal UpIndex As Integer, ByVal TurnPrice As Double)
		mvarGannHigh(UpIndex) = GannHigh
		mvarGannTurn(UpIndex) = True
		mvarGannTurnPrice(UpIndex) = TurnPrice
		mvarGannInDownSwing(UpIndex) = True
	End Sub
	
	''' <summary>
	''' Returns the internal array rather than a copy; a later Calc allocates new arrays, so
	''' references taken earlier keep the old results.
	''' </summary>
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Value1 = mvarGannTurnPrice
		End Get
	End Property
	
	Public ReadOnly Property Turn() As Boolean()
		Get
			Turn = mvarGannTurn
		End Get
	End Property
	
	Public ReadOnly Property InUpSwing() As Boolean()
		Get
			InUpSwing = mvarGannInUpSwing
		End Get
	End Property
	
	Public ReadOnly Property InDownSwing() As Boolean()
		Get
			InDownSwing = mvarGannInDownSwing
		End Get
	End Property
	
	Public ReadOnly Property Low() As Double()
		Get
			Low = mvarGannLow
		End Get
	End Property
	
	Public ReadOnly Property High() As Double()
		Get
			High = mvarGannHigh
		End Get
	End Property
	
	Public ReadOnly Property TurnPrice() As Double()
		Get
			TurnPrice = mvarGannTurnPrice
		End Get
	End Property
End Class

' Measures each bar's upper and lower shadow from OHLC arrays and smooths each with an EMA of the
' given period. MATS and Value1 return the upper-shadow average, and MABS returns the lower-shadow
' average.
Imports LibLorbetoWin.Globals.modGlobals
Public Class clsCalcCandleShadow
	Implements Indicator

	Dim mvarMATS() As Double			'Moving average of true shadows
	Dim mvarMABS() As Double			'Moving average of body shadows

	Public Function Calc(ByVal Opens() As Double, _
						ByVal Highs() As Double, _
						ByVal Lows() As Double, _
						ByVal Closes() As Double, _
						ByVal Period As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Dim mvarTS() As Double			'True Shadow (Upper and Lower)
		Dim mvarBS() As Double			'Body Shadow (Upper and Lower) 
		Dim cEMA As clsCalcEMA
		Dim x, DataCt As Integer
		Dim vOpen, vClose, vHigh, vLow As Double

		Try
			FirstPrice = FirstPriceRequired(Period, FirstPrice)

			DataCt = Closes.Length

			ReDim mvarTS(DataCt)
			ReDim mvarBS(DataCt)

			cEMA = New clsCalcEMA

			For x = FirstPrice To LastPrice
				vOpen = Opens(x)
				vLow = Lows(x)
				vClose = Closes(x)
				vHigh = Highs(x)

				' mvarTS always gets the upper shadow and mvarBS the lower one. For example, open
				' 10, close 9, high 12 and low 8 give TS 2 and BS 1.
				If vOpen > vClose Then
					mvarTS(x) = (vHigh - vOpen)
					mvarBS(x) = (vClose - vLow)
				Else
					mvarTS(x) = (vHigh - vClose)
					mvarBS(x) = (vOpen - vLow)
				End If
			Next x

			'Calculate EMA of True Shadows
			If cEMA.CalcEma(mvarTS, Period, FirstPrice) Then
				' MATS is read before the same EMA object runs on the lower shadows. Calc is True
				' only when both EMA calls succeed.
				mvarMATS = cEMA.EMA

				'Calculate EMA of Body Shadows
				If cEMA.CalcEma(mvarBS, Period, FirstPrice) Then
					mvarMABS = cEMA.EMA
					Calc = True
				End If
			End If

		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

		End Try

	End Function
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarMATS
		End Get
	End Property
	Public ReadOnly Property MABS() As Double()
		Get
			Return mvarMABS
		End Get
	End Property
	Public ReadOnly Property MATS() As Double()
		Get
			Return mvarMATS
		End Get
	End Property
End Class

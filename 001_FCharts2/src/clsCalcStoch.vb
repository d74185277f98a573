Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' Fills the %K, %D and %D slow arrays, indexed like the price arrays. Value1 exposes %D.
''' </summary>
Public Class clsCalcStoch
	Implements Indicator

	''' <summary>
	''' Two-element arrays, so the properties return zeros rather than Nothing before the first
	''' Calc.
	''' </summary>
	Private mvarPercentK(1) As Double
	Private mvarPercentD(1) As Double
	Private mvarPercentDSlow(1) As Double

	Public Function Calc(ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Period As Integer, ByVal PercentDSmoothing As Integer, ByVal PercentDSlowSmoothing As Integer, _
						 ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
		' this calculates the %D and the %K
		' it also outputs the %D Slow.
		' set return value to false for the moment
		Calc = False
		' When not registered, Calc returns False and the arrays keep the previous call's results.
		If FCVar.Registered = False Then
			Exit Function
		End If
		Try
			FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {Period, PercentDSmoothing, PercentDSlowSmoothing})
			' calculate the sma's using a ring buffer.
			' so we have a sort of circular array in
			' which we put the period's values. This allows us
			' to ditch the earliest value (to allow a new
			' value to go there) without actually totally
			' reordering the array every time.
			Dim i As Integer
			Dim Count As Integer = Closes.Length
			Dim PCDCount As Integer
			Dim PCDSmoothArray(PercentDSmoothing - 1) As Double
			Dim SlowPCDCount As Integer
			Dim PCDSmoothSlowArray(PercentDSlowSmoothing - 1) As Double
			Dim RBCount As Integer
			Dim PCKLowArray(Period - 1) As Double
			Dim PCKHighArray(Period - 1) As Double
			Dim PCKNumberProcessed As Integer = 0
			PCDCount = 0
			RBCount = 0
			SlowPCDCount = 0
			' The output arrays span every price, so index i matches the input. Entries outside
			' FirstPrice..LastPrice stay zero.
			ReDim mvarPercentD(Count - 1)
			ReDim mvarPercentK(Count - 1)
			ReDim mvarPercentDSlow(Count - 1)
			For i = FirstPrice To LastPrice
				PCKNumberProcessed = PCKNumberProcessed + 1
				PCKLowArray(RBCount) = Lows(i)
				PCKHighArray(RBCount) = Highs(i)

				' increment directly into the ring buffer counter
				' this also records the counter in the RB counter
				' part of the class.
				If RBCount = Period - 1 Then
					RBCount = 0
				Else
					RBCount = RBCount + 1
				End If
				' Until Period bars are in the ring buffer there is no full window, so all three
				' outputs stay zero.
				If PCKNumberProcessed < Period Then
					mvarPercentK(i) = 0
					mvarPercentD(i) = 0
					mvarPercentDSlow(i) = 0
				Else
					mvarPercentK(i) = CalcPercentK(PCKLowArray, PCKHighArray, Closes(i), Period)

					' duplicate the RB idea for the 3, 5, 10 etc MAs
					PCDSmoothArray(PCDCount) = mvarPercentK(i)
					If PCDCount = PercentDSmoothing - 1 Then
						PCDCount = 0
					Else
						PCDCount = PCDCount + 1
					End If

					If PCKNumberProcessed >= Period + PercentDSmoothing - 1 Then
						mvarPercentD(i) = CalcPercentD(PCDSmoothArray, PercentDSmoothing)
					End If

					' duplicate the RB idea for the 3, 5, 10 etc MAs
					PCDSmoothSlowArray(SlowPCDCount) = mvarPercentD(i)
					If SlowPCDCount = PercentDSlowSmoothing - 1 Then
						SlowPCDCount = 0
					Else
						SlowPCDCount = SlowPCDCount + 1
					End If
					' and for the slow...
					If PCKNumberProcessed >= Period + PercentDSmoothing + PercentDSlowSmoothing - 2 Then
						mvarPercentDSlow(i) = CalcPercentDSlow(PCDSmoothSlowArray, PercentDSlowSmoothing)
					End If

				End If
			Next i
			Calc = True
		Catch ex As System.Exception

			' On an exception Calc returns False, and the arrays hold whatever was filled before
			' the failure.
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

		End Try
	End Function

	Public Function CalcPercentDSlow(ByVal PCDArray() As Double, ByVal Period As Integer) As Double

		' Percent D Slow is just a moving average
		' of Percent D.

		CalcPercentDSlow = CalcPercentD(PCDArray, Period)

	End Function

	''' <summary>
	''' Averages the first Period slots. Example: 20, 50 and 80 with Period 3 give 50.
	''' </summary>
	Public Function CalcPercentD(ByVal PCDArray() As Double, ByVal Period As Integer) As Double

		Dim PCDSum As Double
		Dim i As Integer

		' Percent D is just a moving average

		PCDSum = 0
		Try
			For i = 0 To Period - 1
				PCDSum = PCDSum + PCDArray(i)
			Next i
			PCDSum = PCDSum / Period
			CalcPercentD = PCDSum
		Catch ex As System.Exception
			CalcPercentD = 0
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

		End Try
	End Function

	''' <summary>
	''' Example: close 12, window low 10 and high 15 give (12 - 10) / (15 - 10) * 100 = 40.
	''' </summary>
	Public Function CalcPercentK(ByVal PercentKLow() As Double, ByVal PercentKHigh() As Double, ByVal Close As Double, ByVal Period As Integer) As Double
		' to acquire the %K for a day you acquire
		' the price of the conclusion of the trading
		' day and subtract from that the lowest low
		' for the period.
		' Divided into it, is the difference between the
		' highest high for the periods and the lowest low
		' for those periods.
		' The answer is then multiplied by 100.
		Dim Low As Double
		Dim High As Double
		Dim i As Integer

		Try

			' Seeding with the close keeps Low <= Close <= High, so the result stays between 0 and
			' 100.
			High = Close		' assume the close is the highest
			Low = Close		' and the lowest price

			For i = 0 To Period - 1
				If PercentKLow(i) < Low Then Low = PercentKLow(i)
				If PercentKHigh(i) > High Then High = PercentKHigh(i)
			Next i
			' A flat window would divide by zero, so it returns 0.
			If High - Low = 0 Then
				CalcPercentK = 0		' avoid div by 0
			Else
				CalcPercentK = (Close - Low) / (High - Low) * 100
			End If
		Catch ex As System.Exception
			CalcPercentK = 0
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

		End Try
	End Function

	''' <summary>
	''' Returns the same array as PercentD, not a copy.
	''' </summary>
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarPercentD
		End Get
	End Property

	Public ReadOnly Property PercentD() As Double()
		Get
			Return mvarPercentD
		End Get
	End Property
	Public ReadOnly Property PercentK() As Double()
		Get
			Return mvarPercentK
		End Get
	End Property
	Public ReadOnly Property PercentDSlow() As Double()
		Get
			Return mvarPercentDSlow
		End Get
	End Property

End Class

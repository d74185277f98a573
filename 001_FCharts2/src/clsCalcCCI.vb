' Computes two Commodity Channel Index lines from typical prices, each with its own deviation
' window and its own SMA window. CalcCCI walks the bars once, keeping running SMA sums and two
' ring buffers of recent typicals. At each bar, cCCI scales the gap between the typical and the
' SMA by the mean absolute deviation that MeanDev returns. The results stay in fields that Value1,
' CCI1 and CCI2 expose, so CalcCCI must run before they are read.
Imports System.Math
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoControls.Common

Public Class clsCalcCCI
	Implements Indicator

	Dim mvarCCI() As Double				'CCI values
	Dim mvarCCI2() As Double				'CCI2 values
	Private cSMA As New clsCalcSMA

	Public Function CalcCCI(ByVal Typicals() As Double, _
							ByVal CCIPeriod As Integer, _
							ByVal CCI2Period As Integer, _
							ByVal CCISMA1Period As Integer, _
							ByVal CCISMA2Period As Integer, _
							ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Dim x, x2, x5, DataCount As Integer
		Dim CCI2PeriodCnt, CCIPeriodCnt, CountCount As Integer
		Dim mvarSMA1(), mvarSMA2() As Double
		Dim TPSum, TPSum2 As Double
		Dim CCITempArr() As Double, CCI2TempArr() As Double

		' When the Registered check fails, nothing is computed, the function returns False and the
		' fields keep what an earlier call left.
		If FCVar.Registered Then
			Try
				' The start bar is adjusted by FirstPriceRequired, using each line's deviation
				' window plus SMA window as its warm-up length.
				FirstPrice = FirstPriceRequired(FirstPrice, CCIPeriod + CCISMA1Period, CCI2Period + CCISMA2Period)

				DataCount = Typicals.Length

				ReDim mvarCCI(DataCount)
				ReDim mvarCCI2(DataCount)

				ReDim mvarSMA1(DataCount)
				ReDim mvarSMA2(DataCount)

				' The rings have Period+1 slots, but only slots 0 to Period-1 are used, because
				' the counters wrap at Period.
				ReDim CCITempArr(CCIPeriod)
				ReDim CCI2TempArr(CCI2Period)

				'Calc
				CCIPeriodCnt = 0
				CCI2PeriodCnt = 0
				TPSum = 0

				For x = FirstPrice To LastPrice
					' Until CountCount, which starts at its default 0, reaches the SMA window,
					' typicals are only summed and the SMA is held at 0.
					If CountCount >= CCISMA1Period Then
						mvarSMA1(x) = cSMA.CalcSingleSMA(Typicals(x), Typicals(x - CCISMA1Period), TPSum, CCISMA1Period)
					Else
						TPSum += Typicals(x)
						mvarSMA1(x) = 0
					End If

					If CountCount >= CCISMA2Period Then
						mvarSMA2(x) = cSMA.CalcSingleSMA(Typicals(x), Typicals(x - CCISMA2Period), TPSum2, CCISMA2Period)
					Else
						TPSum2 += Typicals(x)
						mvarSMA2(x) = 0
					End If

					CCITempArr(CCIPeriodCnt) = Typicals(x)
					CCI2TempArr(CCI2PeriodCnt) = Typicals(x)

					CCIPeriodCnt += 1
					CCI2PeriodCnt += 1

					If CCIPeriodCnt >= CCIPeriod Then CCIPeriodCnt = 0
					If CCI2PeriodCnt >= CCI2Period Then CCI2PeriodCnt = 0

					' CCI starts once the ring is full and its SMA has a value. CCI2 below waits until
					' CountCount reaches CCI2Period, one bar after its ring is full, and for its SMA.
					If CountCount >= CCIPeriod - 1 AndAlso CountCount >= CCISMA1Period Then
						mvarCCI(x) = cCCI(CCITempArr, Typicals(x), mvarSMA1(x), CCIPeriod)
					Else
						If CountCount >= 1 Then mvarCCI(x) = 0
					End If

					If CountCount >= CCI2Period AndAlso CountCount >= CCISMA2Period Then
						mvarCCI2(x) = cCCI(CCI2TempArr, Typicals(x), mvarSMA2(x), CCI2Period)
					Else
						If CountCount >= 1 Then mvarCCI2(x) = 0
					End If
					CountCount += 1
				Next x

				CalcCCI = True

				'clear arrays
				mvarSMA1 = Nothing
				mvarSMA2 = Nothing
				CCITempArr = Nothing
				CCI2TempArr = Nothing

			Catch ex As Exception
				' On any exception, the error is logged and the function returns False.
				cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

			End Try
		End If

	End Function
	Private Function cCCI(ByRef mvarTempArr() As Double, _
							ByVal Typical As Double, _
							ByVal SMATPSum As Double, _
							ByVal Period As Double) As Double

		Dim RtnCCI As Double = 0
		Dim dMeanDev As Double = MeanDev(mvarTempArr, CInt(Period), SMATPSum)

		If dMeanDev = 0 Then
			RtnCCI = 0
		Else
			' For example, typical 105, SMA 100 and mean deviation 2 give 5 / 0.03 = 166.67. A
			' zero deviation returns 0 instead of dividing.
			RtnCCI = (Typical - SMATPSum) / (0.015 * (dMeanDev))
		End If

		cCCI = RtnCCI

	End Function
	Private Function MeanDev(ByVal MeanDevArray() As Double, _
							ByVal Period As Integer, _
							ByVal SMAValue As Double) As Double

		'Period = number of elements to use
		'SMAValue = SMA Value in Array
		'MeanDevArray() = Array containing TPs to the period specified

		Dim x As Integer
		Dim sValue As Double = 0

		' Ring order doesn't matter here. With a ring of 98, 100, 102 and an SMA of 100, the
		' result is (2+0+2)/3 = 1.33.
		For x = 0 To Period - 1
			'sum values from array
			sValue += (Abs(MeanDevArray(x) - SMAValue))
		Next x

		'return average
		MeanDev = sValue / Period

	End Function
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarCCI
		End Get
	End Property
	Public ReadOnly Property CCI1() As Double()
		Get
			Return mvarCCI
		End Get
	End Property
	Public ReadOnly Property CCI2() As Double()
		Get
			Return mvarCCI2
		End Get
	End Property
End Class

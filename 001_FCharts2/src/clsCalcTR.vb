Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' Derived classes read mvarTR after CalcTR fills it.
''' </summary>
Public MustInherit Class clsCalcTR

	' purpose of this is to calculate the true
	' range values and store them in an array.
	' note that this is called once only.

	Friend mvarTR() As Double
	''' <summary>
	''' True range is the largest of high - low, |high - previous close| and |low - previous close|.
	''' Example: previous close 10, high 12 and low 11 give max(1, 2, 1) = 2.
	''' </summary>
	Public Function CalcTR(ByRef Highs() As Double, ByRef Lows() As Double, ByRef Closes() As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
		Dim i As Integer
		Dim Count As Integer
		Dim Highest As Double
		Dim Lowest As Double
		Dim Yesterday As Double
		Dim Value1 As Double
		Dim Value2 As Double

		' set return value to false by default
		CalcTR = False

		If FCVar.Registered = False Then
			Exit Function
		End If

		Try
			' Cleared first, so an empty Closes leaves mvarTR as Nothing. An unregistered call
			' returns before this and keeps the old values.
			mvarTR = Nothing

			' establish whether we have enough data to
			' make a reasonable return
			Count = Closes.Length
			If Count <= 0 Then Exit Function

			ReDim mvarTR(Count - 1)
			' The first bar has no previous close, so its true range stays 0.
			mvarTR(FirstPrice) = 0

			' true range is determined by comparing
			' today's high with yesterday's close & 
			' then today's low with yesterday's close.
			' prime the variables with day one info.
			Lowest = Lows(FirstPrice)
			Highest = Highs(FirstPrice)
			Yesterday = Closes(FirstPrice)

			' now go through all the days, except the first...
			For i = FirstPrice + 1 To LastPrice
				' today's range is the
				' height of today's bar...
				Lowest = Lows(i)
				Highest = Highs(i)
				' yesterday's close
				Value1 = Yesterday
				Yesterday = Closes(i)

				mvarTR(i) = System.Math.Abs(Highest - Lowest)

				' compare the above to the range between
				' the current day's high and the previous
				' day's close.
				Value2 = System.Math.Abs(Highest - Value1)
				' compare the above to the range between
				' the current day's low and the previous
				' day's close.
				Value1 = System.Math.Abs(Lowest - Value1)

				' and these may now be greater than the first true range
				' now compare the three values
				'  to get the biggest
				If Value2 > mvarTR(i) Then
					mvarTR(i) = Value2
				End If
				If Value1 > mvarTR(i) Then
					mvarTR(i) = Value1
				End If

			Next i
			CalcTR = True
		Catch ex As System.Exception

			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

		End Try

	End Function

End Class

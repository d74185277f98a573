' Scans an index range of one, two or three Double arrays for the largest and smallest values and
' the indexes where they first occur. Every scan writes the shared fields read through the four
' read-only properties, so the properties describe only the latest call. The overloads without
' NoReset prime the stored amounts and then call the matching NoReset form. The three-array
' NoReset form can merge with amounts left by an earlier call, while the two-array form replaces
' them with the first record's values. Each returns True on success, or False for a missing array
' or an exception, which is logged.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsFindHighLow
	''' <summary>
	''' Indexes are array positions within FirstRecord..LastRecord; a missing array leaves them at
	''' their earlier values.
	''' </summary>
	Private mvarLowestAmt As Double
	Private mvarHighestAmt As Double
	Private mvarIndexOfLow As Integer
	Private mvarIndexOfHigh As Integer

	Public ReadOnly Property HighestHigh() As Double
		Get
			Return mvarHighestAmt
		End Get
	End Property

	Public ReadOnly Property LowestLow() As Double
		Get
			Return mvarLowestAmt
		End Get
	End Property

	Public ReadOnly Property IndexOfLow() As Integer
		Get
			Return mvarIndexOfLow
		End Get
	End Property

	Public ReadOnly Property IndexOfHigh() As Integer
		Get
			Return mvarIndexOfHigh
		End Get
	End Property

	''' <summary>
	''' Scans FirstRecord to LastRecord inclusive; e.g. {5,3,3,8} from 0 to 3 gives low 3 at index 1
	''' and high 8 at index 3, because a tie never moves an index and the earliest occurrence wins.
	''' </summary>
	Public Function FindHighLowBetween(ByVal DataArray() As Double, _
	 ByVal FirstRecord As Integer, ByVal LastRecord As Integer) As Boolean
		Dim H As Double
		Dim L As Double
		Dim I As Integer

		' Zeroed first so that a missing array or a failed first read leaves 0 in both amounts.
		mvarLowestAmt = 0
		mvarHighestAmt = 0

		FindHighLowBetween = False

		If DataArray Is Nothing Then
			Exit Function
		End If

		Try
			mvarLowestAmt = DataArray(FirstRecord)
			mvarHighestAmt = DataArray(FirstRecord)
			mvarIndexOfHigh = FirstRecord
			mvarIndexOfLow = FirstRecord

			' When LastRecord is not above FirstRecord the loop is skipped and the first record
			' alone is the result.
			For I = FirstRecord + 1 To LastRecord

				' H and L keep the previous extremes, so only a strict change marks a new high or
				' low index.
				H = mvarHighestAmt
				L = mvarLowestAmt

				mvarLowestAmt = Math.Min(mvarLowestAmt, DataArray(I))
				mvarHighestAmt = Math.Max(mvarHighestAmt, DataArray(I))

				' Find the Date of the Low:

				If (mvarLowestAmt <> L) Then
					mvarIndexOfLow = I
				End If

				' Find the Date of the High:

				If (mvarHighestAmt <> H) Then
					mvarIndexOfHigh = I
				End If

			Next I

			FindHighLowBetween = True

		Catch ex As Exception
			' An index outside the array lands here, returning False with whatever amounts and
			' indexes had been reached.
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function

	''' <summary>
	''' Zeroes the amounts so that a missing array leaves 0 in both, then runs the two-array scan.
	''' </summary>
	Public Function FindHighLowBetween(ByVal DataArray1() As Double, _
	 ByVal DataArray2() As Double, ByVal FirstRecord As Integer, _
	 ByVal LastRecord As Integer) As Boolean
		mvarLowestAmt = 0
		mvarHighestAmt = 0
		FindHighLowBetween = FindHighLowBetweenNoReset(DataArray1, _
			DataArray2, FirstRecord, LastRecord)
	End Function

	Public Function FindHighLowBetweenNoReset(ByVal DataArray1() As Double, _
	  ByVal DataArray2() As Double, ByVal FirstRecord As Integer, _
	  ByVal LastRecord As Integer) As Boolean
		Dim H As Double
		Dim L As Double
		Dim I As Integer

		FindHighLowBetweenNoReset = False

		If (DataArray1 Is Nothing OrElse DataArray2 Is Nothing) Then
			Exit Function
		End If

		Try
			' Seeds both amounts from the two arrays' values at FirstRecord, replacing anything
			' stored before.
			mvarLowestAmt = cMath.SetToMin(New Double() _
			 {DataArray1(FirstRecord), DataArray2(FirstRecord)})
			mvarHighestAmt = cMath.SetToMax(New Double() _
			 {DataArray1(FirstRecord), DataArray2(FirstRecord)})
			mvarIndexOfHigh = FirstRecord
			mvarIndexOfLow = FirstRecord

			For I = FirstRecord + 1 To LastRecord

				H = mvarHighestAmt
				L = mvarLowestAmt

				' Each record adds both arrays' values, so the range spans both series together.
				mvarHighestAmt = cMath.SetToMax(New Double() _
				 {mvarHighestAmt, DataArray1(I), _
				 DataArray2(I)})
				mvarLowestAmt = cMath.SetToMin(New Double() _
				 {mvarLowestAmt, DataArray1(I), _
				 DataArray2(I)})

				' Find the Date of the Low:

				If (mvarLowestAmt <> L) Then
					mvarIndexOfLow = I
				End If

				' Find the Date of the High:

				If (mvarHighestAmt <> H) Then
					mvarIndexOfHigh = I
				End If

			Next I

			FindHighLowBetweenNoReset = True

		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function

	''' <summary>
	''' Clears both amounts so the following scan starts fresh instead of merging with earlier
	''' results.
	''' </summary>
	Public Function FindHighLowBetween(ByVal DataArray1() As Double, _
	 ByVal DataArray2() As Double, ByVal DataArray3() As Double, _
	 ByVal FirstRecord As Integer, ByVal LastRecord As Integer) _
	 As Boolean
		' Negative infinity lets the first record's values win the high in the NoReset scan, and
		' the low is primed with 0 because that scan reads 0 as no earlier low.
		mvarLowestAmt = 0
		mvarHighestAmt = Double.NegativeInfinity
		FindHighLowBetween = FindHighLowBetweenNoReset(DataArray1, DataArray2, _
			DataArray3, FirstRecord, LastRecord)
		' If the scan never set a high, as with a missing array or a failed first read, the value
		' goes back to 0 so callers never see negative infinity.
		If Double.IsNegativeInfinity(mvarHighestAmt) Then mvarHighestAmt = 0
	End Function

	Public Function FindHighLowBetweenNoReset(ByVal DataArray1() As Double, _
	  ByVal DataArray2() As Double, ByVal DataArray3() As Double, _
	  ByVal FirstRecord As Integer, _
	  ByVal LastRecord As Integer) As Boolean
		Dim H As Double
		Dim L As Double
		Dim I As Integer

		FindHighLowBetweenNoReset = False

		If (DataArray1 Is Nothing OrElse DataArray2 Is Nothing _
		 OrElse DataArray3 Is Nothing) Then
			Exit Function
		End If

		Try
			' A stored low of 0 counts as no earlier low, so the first record's three values set
			' it; any other stored low is merged, so repeated calls widen one range. E.g. a stored
			' low of 4 with first values 6, 5, 7 keeps 4.
			If (mvarLowestAmt = 0) Then
				mvarLowestAmt = CDbl(cMath.SetToMin(New Double() _
				 {DataArray1(FirstRecord), DataArray2(FirstRecord), _
				 DataArray3(FirstRecord)}))
			Else
				mvarLowestAmt = cMath.SetToMin(New Double() _
				 {mvarLowestAmt, DataArray1(FirstRecord), _
				 DataArray2(FirstRecord), DataArray3(FirstRecord)})
			End If
			' The high is always merged with the stored one, so a fresh high needs the stored
			' value primed low first, as the three-array FindHighLowBetween does.
			mvarHighestAmt = cMath.SetToMax(New Double() _
			 {mvarHighestAmt, DataArray1(FirstRecord), _
			 DataArray2(FirstRecord), DataArray3(FirstRecord)})
			' Indexes restart at FirstRecord even when a merged amount came from an earlier call.
			mvarIndexOfHigh = FirstRecord
			mvarIndexOfLow = FirstRecord

			For I = FirstRecord + 1 To LastRecord

				H = mvarHighestAmt
				L = mvarLowestAmt

				mvarHighestAmt = cMath.SetToMax(New Double() _
				 {mvarHighestAmt, DataArray1(I), DataArray2(I), DataArray3(I)})
				mvarLowestAmt = cMath.SetToMin(New Double() _
				 {mvarLowestAmt, DataArray1(I), DataArray2(I), DataArray3(I)})

				' Find the Date of the Low:

				If (mvarLowestAmt <> L) Then
					mvarIndexOfLow = I
				End If

				' Find the Date of the High:

				If (mvarHighestAmt <> H) Then
					mvarIndexOfHigh = I
				End If
			Next I

			FindHighLowBetweenNoReset = True
		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function
End Class

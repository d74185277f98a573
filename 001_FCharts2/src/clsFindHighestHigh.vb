' Finds the largest value of one Double array between two inclusive indexes, and the first index
' holding it. FindHighestHigh stores both for the two properties and returns False for a missing
' array (high left at 0) or a logged exception such as an out-of-range index.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsFindHighestHigh
	Private mvarHighestHigh As Double
	Private mvarIndexOfHigh As Integer

	Public ReadOnly Property HighestHigh() As Double
		Get
			Return mvarHighestHigh
		End Get
	End Property

	Public ReadOnly Property IndexOfHigh() As Integer
		Get
			Return mvarIndexOfHigh
		End Get
	End Property

	Public Function FindHighestHigh(ByVal DataArray() As Double, _
	 ByVal FirstRecord As Integer, ByVal LastRecord As Integer) As Boolean
		Dim H As Double
		Dim I As Integer

		mvarHighestHigh = 0
		FindHighestHigh = False

		If DataArray Is Nothing Then
			Exit Function
		End If

		Try
			mvarHighestHigh = DataArray(FirstRecord)
			mvarIndexOfHigh = FirstRecord

			For I = FirstRecord + 1 To LastRecord
				H = mvarHighestHigh
				mvarHighestHigh = Math.Max(mvarHighestHigh, DataArray(I))

				' Find the Date of the High:

				If (mvarHighestHigh <> H) Then
					mvarIndexOfHigh = I
				End If
			Next I
			FindHighestHigh = True
		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function
End Class

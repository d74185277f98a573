' Finds the smallest value of one Double array between two inclusive indexes, and the first index
' holding it. FindLowestLow stores both for the two properties and returns False for a missing
' array (low left at 0) or a logged exception such as an out-of-range index.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsFindLowestLow
	Private mvarLowestLow As Double
	Private mvarIndexOfLow As Integer

	Public ReadOnly Property LowestLow() As Double
		Get
			Return mvarLowestLow
		End Get
	End Property

	Public ReadOnly Property IndexOfLow() As Integer
		Get
			Return mvarIndexOfLow
		End Get
	End Property

	Public Function FindLowestLow(ByVal DataArray() As Double, _
		 ByVal FirstRecord As Integer, _
		 ByVal LastRecord As Integer) As Boolean
		Dim L As Double
		Dim I As Integer

		mvarLowestLow = 0
		FindLowestLow = False

		If DataArray Is Nothing Then
			Exit Function
		End If

		Try
			mvarLowestLow = DataArray(FirstRecord)
			mvarIndexOfLow = FirstRecord

			For I = FirstRecord + 1 To LastRecord
				L = mvarLowestLow
				mvarLowestLow = Math.Min(mvarLowestLow, DataArray(I))

				' Find the Date of the Low:

				If (mvarLowestLow <> L) Then
					mvarIndexOfLow = I
				End If
			Next I

			FindLowestLow = True
		Catch ex As Exception
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Function
End Class

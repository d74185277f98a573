''' <summary>
''' Builds a force index series from closes and volumes, plus two exponential moving averages of it.
''' Calc fills the raw series, then smooths it twice with one shared clsCalcEMA, taking each result
''' before the next run. Value1 and FI return the same array. Calc returns False when either average
''' fails or the raw loop throws, and exceptions are never logged.
''' </summary>
Public Class clsForceIndex
	Implements Indicator

#Region "Public Properties"

	Public Function Calc(ByVal Closes() As Double, ByVal Volumes() As Double, _
	 ByVal Fima1Period As Integer, ByVal Fima2Period As Integer, _
	 ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Calc = False
		Try
			Dim I As Integer
			Dim Dif As Double, Vol As Double, LastC As Double, NowC As Double
			FirstPrice = FirstPriceRequired(FirstPrice, _
			 New Integer() {Fima1Period, Fima2Period})
			' Sized one past the last close index; entries up to FirstPrice stay 0.
			ReDim mvarFI(Closes.Length)
			LastC = Closes(FirstPrice)

			For I = FirstPrice + 1 To LastPrice
				Vol = Volumes(I)
				NowC = Closes(I)
				Dif = NowC - LastC
				' Volume is divided by 1000 before multiplying the close change; e.g. volume 20000
				' and a rise from 10.00 to 10.50 give 20 × 0.5 = 10.
				mvarFI(I) = (Vol / 1000) * Dif
				LastC = NowC
			Next

			Calc = True
			If (cEMA.CalcEma(mvarFI, Fima1Period, FirstPrice)) Then
				mvarFIMA1 = cEMA.EMA
			Else
				Calc = False
			End If

			If (cEMA.CalcEma(mvarFI, Fima2Period, FirstPrice)) Then
				mvarFIMA2 = cEMA.EMA
			Else
				Calc = False
			End If
		Catch ex As Exception

		End Try
	End Function

	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarFI
		End Get
	End Property
	Public ReadOnly Property FIMA1() As Double()
		Get
			Return mvarFIMA1
		End Get
	End Property

	Public ReadOnly Property FIMA2() As Double()
		Get
			Return mvarFIMA2
		End Get
	End Property

	Public ReadOnly Property FI() As Double()
		Get
			Return mvarFI
		End Get
	End Property

#End Region

#Region "Private Members"

	Private mvarFI() As Double
	Private mvarFIMA1() As Double
	Private mvarFIMA2() As Double

	Private cEMA As New clsCalcEMA

#End Region

End Class

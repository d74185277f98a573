Imports System.Math
''' <summary>
''' Classifies each candle from FirstPrice to LastPrice by shape and keeps a running count of rising
''' against falling candles.
''' </summary>
Public Class clsCalcCandleParts
	Implements Indicator

	Dim mvarCandleRange() As Double			'Candle Range
	Dim mvarGreenCandle() As Boolean		'Close>=Open=True
	Dim mvarRedCandle() As Boolean			'Close<Open=True
	Dim mVarUpperShadow() As Double			'Upper Shadow Size
	Dim mvarLowerShadow() As Double			'Lower Shadow Size
	Dim mVarBodyPercent() As Double			'Body as a percent of Range
	Dim mVarBody() As Double			'Body Size
	Dim mvarLongBody() As Boolean
	Dim mvarDojiBody() As Boolean
	Dim mvarDoji() As Boolean
	Dim mvarDragonflyDoji() As Boolean
	Dim mvarGravestoneDoji() As Boolean
	Dim mvarHammer() As Boolean
	Dim mvarInvertedHammer() As Boolean
	Dim mvarSpinningTop() As Boolean
	Dim mvarLongWhiteLine() As Boolean
	Dim mvarLongBlackLine() As Boolean
	Dim mvarBodyTop() As Double				'Top of candle body
	Dim mvarBodyBase() As Double				'Base of candle body
	Dim mvarRedVsGreen() As Double			'How many red versus green

	''' <summary>
	''' Opens, Highs and Lows must have at least LastPrice + 1 entries, and FirstPrice must not be
	''' below 0.
	''' </summary>
	Public Function Calc(ByVal Opens() As Double, _
							ByVal Highs() As Double, _
							ByVal Lows() As Double, _
							ByVal Closes() As Double, _
							ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Dim x, DataCount As Integer
		Dim vOpen, vHigh, vLow, vClose, vBodyBase, vBodyTop As Double
		Dim RVG As Double

		DataCount = Closes.Length

		' Every call discards earlier results. Entries outside FirstPrice to LastPrice stay 0 or
		' False.
		ReDim mvarCandleRange(DataCount - 1)
		ReDim mvarGreenCandle(DataCount - 1)
		ReDim mvarRedCandle(DataCount - 1)
		ReDim mVarUpperShadow(DataCount - 1)
		ReDim mvarLowerShadow(DataCount - 1)
		ReDim mVarBodyPercent(DataCount - 1)
		ReDim mVarBody(DataCount - 1)
		ReDim mvarLongBody(DataCount - 1)
		ReDim mvarDojiBody(DataCount - 1)
		ReDim mvarDoji(DataCount - 1)
		ReDim mvarDragonflyDoji(DataCount - 1)
		ReDim mvarGravestoneDoji(DataCount - 1)
		ReDim mvarHammer(DataCount - 1)
		ReDim mvarInvertedHammer(DataCount - 1)
		ReDim mvarSpinningTop(DataCount - 1)
		ReDim mvarLongWhiteLine(DataCount - 1)
		ReDim mvarLongBlackLine(DataCount - 1)
		ReDim mvarBodyTop(DataCount - 1)
		ReDim mvarBodyBase(DataCount - 1)
		ReDim mvarRedVsGreen(DataCount - 1)

		' The running count restarts at 0 on each call, so it is relative to FirstPrice.
		RVG = 0

		For x = FirstPrice To LastPrice
			vOpen = Opens(x)
			vLow = Lows(x)
			vHigh = Highs(x)
			vClose = Closes(x)

			'Candle Range
			mvarCandleRange(x) = vHigh - vLow
			'Determine if Green or Red
			If vClose >= vOpen Then
				'Green
				mvarGreenCandle(x) = True
				mvarRedCandle(x) = False
				'Upper Shadow
				mVarUpperShadow(x) = (vHigh - vClose)
				'Lower Shadow
				mvarLowerShadow(x) = (vOpen - vLow)
				' A green candle adds 1 and a red one takes 1 away. Green, green, red gives 1, 2,
				' 1. Close = Open counts as green.
				RVG += 1
				mvarRedVsGreen(x) = RVG
			Else
				'Red
				mvarGreenCandle(x) = False
				mvarRedCandle(x) = True
				'Upper Shadow
				mVarUpperShadow(x) = (vHigh - vOpen)
				'Lower Shadow
				mvarLowerShadow(x) = (vClose - vLow)
				RVG -= 1
				mvarRedVsGreen(x) = RVG
			End If

			'Body
			mVarBody(x) = mvarCandleRange(x) - (mVarUpperShadow(x) + mvarLowerShadow(x))

			'Body Percent
			If mvarCandleRange(x) = 0 Then
				' A flat candle (High = Low) gets 100 to avoid dividing by zero. That keeps it out
				' of doji, hammer and spinning top.
				mVarBodyPercent(x) = 100
			Else
				' With the numbers above, 1 / 3 * 100 = 33.3.
				mVarBodyPercent(x) = Abs((vOpen - vClose) / mvarCandleRange(x)) * 100
			End If

			'Long Body
			'body > 5% of closing price, body > 5 x upper shadow & body >= 5 x lower shadow
			mvarLongBody(x) = False
			' All three tests must pass. Note the upper shadow test is strict but the lower one
			' allows equality.
			If mVarBody(x) > (vClose * 0.05) Then
				If mVarBody(x) > (mVarUpperShadow(x) * 5) Then
					If mVarBody(x) >= (mvarLowerShadow(x) * 5) Then
						mvarLongBody(x) = True
					End If
				End If
			End If

			'Doji
			'Open and Close very close and near the middle of the range
			mvarDoji(x) = False
			mvarDojiBody(x) = False
			If mVarBodyPercent(x) < 10 Then
				mvarDojiBody(x) = True
				' Only the open is checked against the midpoint. Range 2 with Open 1 below High
				' gives 0, which is under 0.1, so it is a doji.
				If Abs(((mvarCandleRange(x) / 2) - (vHigh - vOpen))) < mvarCandleRange(x) * 0.05 Then
					mvarDoji(x) = True
				End If
			End If

			'Dragonfly Doji
			'Doji with little or no upper shadow
			mvarDragonflyDoji(x) = False
			mvarGravestoneDoji(x) = False
			If mvarDojiBody(x) Then
				' These are exact Double comparisons, so a shadow of any size at all fails them.
				' Dragonfly is tested first, so the two flags never both hold.
				If vHigh = vOpen Or vHigh = vClose Then
					mvarDragonflyDoji(x) = True
				Else
					If vLow = vOpen Or vLow = vClose Then
						'Gravestone Doji
						'Doji with little or no lower shadow
						mvarGravestoneDoji(x) = True
					End If
				End If
			End If

			'Hammer
			'Shadow greater than or equal to two times the body
			mvarHammer(x) = False
			' A body of 10 to 33 percent can never also be a doji body (under 10).
			If vHigh = vOpen Or vHigh = vClose Then
				If (mVarBodyPercent(x) >= 10 And mVarBodyPercent(x) <= 33) Then
					mvarHammer(x) = True
				End If
			End If

			'Inverted Hammer
			mvarInvertedHammer(x) = False
			If vLow = vOpen Or vLow = vClose Then
				If (mVarBodyPercent(x) >= 10 And mVarBodyPercent(x) <= 33) Then
					mvarInvertedHammer(x) = True
				End If
			End If

			'Spinning Top
			'Body smaller than the upper or lower shadow, at least the body size of the lower shadow
			mvarSpinningTop(x) = False
			' A doji is excluded, but a doji body that is off centre can still qualify.
			If mvarDoji(x) = False Then
				If mvarLowerShadow(x) <> 0 And mVarUpperShadow(x) <> 0 Then
					If mVarBodyPercent(x) <= 15 Then
						'Candle Range must be at least 2.5% of the closing price
						If mvarCandleRange(x) >= (vClose * 0.025) Then
							mvarSpinningTop(x) = True
						End If
					End If
				End If
			End If

			'A long white line is both a green candle and a long body and the body
			'being the color.
			mvarLongWhiteLine(x) = False
			mvarLongBlackLine(x) = False
			If mvarGreenCandle(x) Then
				If mvarLongBody(x) Then
					mvarLongWhiteLine(x) = True
				End If
			Else
				If mvarLongBody(x) Then
					mvarLongBlackLine(x) = True
				End If
			End If

			'Candle Parts
			If mvarGreenCandle(x) Then
				vBodyTop = vClose
				vBodyBase = vOpen
			Else
				vBodyTop = vOpen
				vBodyBase = vClose
			End If

			mvarBodyTop(x) = vBodyTop
			mvarBodyBase(x) = vBodyBase
		Next x

		Return True

	End Function
	''' <summary>
	''' The Indicator value is the candle range, the same array as CandleRange.
	''' </summary>
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarCandleRange
		End Get
	End Property
	''' <summary>
	''' These properties return the stored arrays themselves. A caller that writes into them changes
	''' the results.
	''' </summary>
	Public ReadOnly Property CandleRange() As Double()
		Get
			Return mvarCandleRange
		End Get
	End Property
	Public ReadOnly Property GreenCandle() As Boolean()
		Get
			Return mvarGreenCandle
		End Get
	End Property
	Public ReadOnly Property RedCandle() As Boolean()
		Get
			Return mvarRedCandle
		End Get
	End Property
	Public ReadOnly Property UpperShadow() As Double()
		Get
			Return mVarUpperShadow
		End Get
	End Property
	Public ReadOnly Property LowerShadow() As Double()
		Get
			Return mvarLowerShadow
		End Get
	End Property
	Public ReadOnly Property BodyPercent() As Double()
		Get
			Return mVarBodyPercent
		End Get
	End Property
	Public ReadOnly Property Body() As Double()
		Get
			Return mVarBody
		End Get
	End Property
	Public ReadOnly Property LongBody() As Boolean()
		Get
			Return mvarLongBody
		End Get
	End Property
	Public ReadOnly Property DojiBody() As Boolean()
		Get
			Return mvarDojiBody
		End Get
	End Property
	Public ReadOnly Property Doji() As Boolean()
		Get
			Return mvarDoji
		End Get
	End Property
	Public ReadOnly Property DragonflyDoji() As Boolean()
		Get
			Return mvarDragonflyDoji
		End Get
	End Property
	Public ReadOnly Property GravestoneDoji() As Boolean()
		Get
			Return mvarGravestoneDoji
		End Get
	End Property
	Public ReadOnly Property Hammer() As Boolean()
		Get
			Return mvarHammer
		End Get
	End Property
	Public ReadOnly Property InvertedHammer() As Boolean()
		Get
			Return mvarInvertedHammer
		End Get
	End Property
	Public ReadOnly Property SpinningTop() As Boolean()
		Get
			Return mvarSpinningTop
		End Get
	End Property
	Public ReadOnly Property LongWhiteLine() As Boolean()
		Get
			Return mvarLongWhiteLine
		End Get
	End Property
	Public ReadOnly Property LongBlackLine() As Boolean()
		Get
			Return mvarLongBlackLine
		End Get
	End Property
	Public ReadOnly Property BodyTop() As Double()
		Get
			Return mvarBodyTop
		End Get
	End Property
	Public ReadOnly Property BodyBase() As Double()
		Get
			Return mvarBodyBase
		End Get
	End Property
	Public ReadOnly Property RedVsGreen() As Double()
		Get
			Return mvarRedVsGreen
		End Get
	End Property
End Class
